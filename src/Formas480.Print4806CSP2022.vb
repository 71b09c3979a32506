Imports GarnoLix.DratavioFunctions
Imports Infragistics.Win

Partial Public Class Formas480
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prints the fixed labels of the income-type layout: fourteen payment labels down column cu3
    ''' and thirteen withholding labels down column cu5, both starting at cy2 and one cy1 apart, so
    ''' row n of each column matches row n of the amounts printed by
    ''' F480Ano2022PrintCantidades4806C.
    ''' </summary>
    Private Sub F480Ano2022PrintTitulosCuentas4806C()

        With Imprimir
            cuy = cy2
            cux = cu3
            b = "Salarios, Jornales, Comp...... "
            ' PrintText takes no arguments, so the position and text it prints come from the
            ' shared cuy, cux and b set just before each call.
            .PrintText()

            cuy = cuy + cy1
            cux = cu3
            b = "Pago Contratistas Indep........ "
            .PrintText()

            cuy = cuy + cy1
            cux = cu3
            b = "Rem. Equipos Dep y Asoc.... "
            .PrintText()

            cuy = cuy + cy1
            cux = cu3
            b = "Venta de Propiedad............... "
            .PrintText()

            cuy = cuy + cy1
            cux = cu3
            b = "Dividendos 1062.11............... "
            .PrintText()

            cuy = cuy + cy1
            cux = cu3
            b = "Dividendos 1062.08............... "
            .PrintText()

            cuy = cuy + cy1
            cux = cu3
            b = "Dividendos Suj Tasa Esp...... "
            .PrintText()

            cuy = cuy + cy1
            cux = cu3
            b = "Regalías.................................. "
            .PrintText()

            cuy = cuy + cy1
            cux = cu3
            b = "Regalías Ley Incen 135......... "
            .PrintText()

            cuy = cuy + cy1
            cux = cu3
            b = "Intereses(1023.04)................. "
            .PrintText()

            cuy = cuy + cy1
            cux = cu3
            b = "Rentas.................................... "
            .PrintText()

            cuy = cuy + cy1
            cux = cu3
            b = "Espectáculos Públicos......... "
            .PrintText()

            cuy = cuy + cy1
            cux = cu3
            b = "Pagos Suj a Retención......... "
            .PrintText()

            cuy = cuy + cy1
            cux = cu3
            b = "Pagos No Suj a Ret Fra PR... "
            .PrintText()

            ' The withholding labels restart at the section top rather than continuing below the
            ' payment labels, giving two side-by-side columns.
            cuy = cy2
            cux = cu5
            b = "Ret. Salarios Jornales......... "
            .PrintText()

            cuy = cuy + cy1
            cux = cu5
            b = "Ret. Pago Contratistas........ "
            .PrintText()

            cuy = cuy + cy1
            cux = cu5
            b = "Ret. Rem Eq Dep y Asoc..... "
            .PrintText()

            cuy = cuy + cy1
            cux = cu5
            b = "Ret. Venta Propiedad.......... "
            .PrintText()

            cuy = cuy + cy1
            cux = cu5
            b = "Ret. Div 1062.11................... "
            .PrintText()

            cuy = cuy + cy1
            cux = cu5
            b = "Ret. Div 1062.08................... "
            .PrintText()

            cuy = cuy + cy1
            cux = cu5
            b = "Ret. Div Suj Tasa Esp.......... "
            .PrintText()

            cuy = cuy + cy1
            cux = cu5
            b = "Ret. Regalías........................ "
            .PrintText()

            cuy = cuy + cy1
            cux = cu5
            b = "Ret. Regalías Ley Ince......... "
            .PrintText()

            cuy = cuy + cy1
            cux = cu5
            b = "Ret. Intereses(1023.04)........ "
            .PrintText()

            cuy = cuy + cy1
            cux = cu5
            b = "Ret. Rentas .......................... "
            .PrintText()

            cuy = cuy + cy1
            cux = cu5
            b = "Ret. Espectáculos Púb........ "
            .PrintText()

            cuy = cuy + cy1
            cux = cu5
            b = "Ret. Otros Pag Suj Ret........ "
            .PrintText()

        End With

    End Sub

    ''' <summary>
    ''' Prints one payee's data in column cu1 and that payee's amounts in columns cu4 and cu6, each
    ''' amount on the same row as its label from F480Ano2022PrintTitulosCuentas4806C; it must use
    ''' the same cy2 and cy1 as that call for the rows to line up.
    ''' </summary>
    Private Sub F480Ano2022PrintCantidades4806C()

        With Imprimir
            cuy = cy2
            cux = cu1
            b = Nn
            .PrintText()

            cuy = cuy + cy1
            cux = cu1
            b = valor1
            ' Names longer than 26 characters are cut to their first 26, so a 30-character value
            ' prints only characters 1 to 26 and cannot run into the label column.
            If Len(b) > 26 Then
                b = Mid(b, 1, 26)
            End If
            .PrintText()

            cuy = cuy + cy1
            cux = cu1
            b = valor2
            If Len(b) > 26 Then
                b = Mid(b, 1, 26)
            End If
            .PrintText()

            cuy = cuy + cy1
            cux = cu1
            b = valor3
            .PrintText()
            ' cuy is not advanced here, so the formatted valor6 prints at cu2 on the same row as
            ' valor3.
            cux = cu2
            b = SSFormatE(valor6)
            .PrintText()

            cuy = cuy + cy1
            cux = cu1
            ' valor4 and valor5 are joined with one space and, unlike valor1 and valor2, are not
            ' truncated.
            b = valor4 & " " & valor5
            .PrintText()
            'Longitud 19

            b = "Número Conf. Electrónica " & tbNumConf19.Text
            ' The confirmation text is put in b before SaveNumConf runs and printed after it, so
            ' the line printed is whatever b holds once that call returns.
            SaveNumConf()
            cuy = cuy + cy1
            cux = cu1
            .PrintText()

            ' Amounts restart at the section top so each lines up with its label; for example
            ' TVenProp, the fourth amount, lands at cy2 + 3 × cy1, the row of the fourth label.
            cuy = cy2
            cux = cu4
            b = TSalJor
            ' Right alignment at cu4 makes the amounts of different widths end at the same edge.
            .PrintAlignRight()
            cuy = cuy + cy1
            cux = cu4
            b = TContrIndep
            .PrintAlignRight()
            cuy = cuy + cy1
            cux = cu4
            b = TRemEqDep
            .PrintAlignRight()

            cuy = cuy + cy1
            cux = cu4
            b = TVenProp
            .PrintAlignRight()

            cuy = cuy + cy1
            cux = cu4
            b = TDiv106211
            .PrintAlignRight()

            cuy = cuy + cy1
            cux = cu4
            b = TDiv106208
            .PrintAlignRight()

            cuy = cuy + cy1
            cux = cu4
            b = TDivPrefe6C
            .PrintAlignRight()

            cuy = cuy + cy1
            cux = cu4
            b = TRegal
            .PrintAlignRight()

            cuy = cuy + cy1
            cux = cu4
            b = TRegal135
            .PrintAlignRight()

            cuy = cuy + cy1
            cux = cu4
            b = TInt102304
            .PrintAlignRight()

            cuy = cuy + cy1
            cux = cu4
            b = TRenta
            .PrintAlignRight()

            cuy = cuy + cy1
            cux = cu4
            b = TEspec
            .PrintAlignRight()

            cuy = cuy + cy1
            cux = cu4
            b = TOtrPag
            .PrintAlignRight()

            cuy = cuy + cy1
            ' The last payment row shows TNoSujaRetb when it is above zero; when it is zero or
            ' negative TNoSujaReta is printed instead, so only one of the two ever appears.
            If TNoSujaRetb > 0 Then
                cux = cu4
                b = TNoSujaRetb
                .PrintAlignRight()
            Else
                cux = cu4
                b = TNoSujaReta
                .PrintAlignRight()

            End If

            ' Withholding amounts restart at cy2 in column cu6, matching the withholding labels
            ' printed at cu5.
            cuy = cy2
            cux = cu6
            b = TSalJorR
            .PrintAlignRight()
            cuy = cuy + cy1
            cux = cu6
            b = TContrIndepR
            .PrintAlignRight()
            cuy = cuy + cy1
            cux = cu6
            b = TRemEqDepR
            .PrintAlignRight()

            cuy = cuy + cy1
            cux = cu6
            b = TVenPropR
            .PrintAlignRight()

            cuy = cuy + cy1
            cux = cu6
            b = TDiv106211R
            .PrintAlignRight()

            cuy = cuy + cy1
            cux = cu6
            b = TDiv106208R
            .PrintAlignRight()

            cuy = cuy + cy1
            cux = cu6
            b = TDivPrefe6CR
            .PrintAlignRight()

            cuy = cuy + cy1
            cux = cu6
            b = TRegalR
            .PrintAlignRight()

            cuy = cuy + cy1
            cux = cu6
            b = TRegal135R
            .PrintAlignRight()

            cuy = cuy + cy1
            cux = cu6
            b = TInt102304R
            .PrintAlignRight()

            cuy = cuy + cy1
            cux = cu6
            b = TRentaR
            .PrintAlignRight()

            cuy = cuy + cy1
            cux = cu6
            b = TEspecR
            .PrintAlignRight()

            cuy = cuy + cy1
            cux = cu6
            b = TOtrPagR
            .PrintAlignRight()

        End With

    End Sub

    ''' <summary>
    ''' Prints the closing totals section: it redraws the income-type labels at cy2, writes the
    ''' end-of-listing banner in the payee column and then prints the accumulated TT amounts; it
    ''' does not move cy2, count a copy or advance the progress bar.
    ''' </summary>
    Private Sub F480PrintListado4806CTotal22()

        F480Ano2022PrintTitulosCuentas4806C()


        With Imprimir

            cuy = cy2
            cux = cu1
            b = "------------- FIN DEL LISTADO (Totales)"
            .PrintText()

            ' cuy is left at cy2, so the first total prints on the same row as the banner.
            cux = cu4
            b = TTSalJor
            .PrintAlignRight()
            cuy = cuy + cy1
            cux = cu4
            b = TTContrIndep
            .PrintAlignRight()
            cuy = cuy + cy1
            cux = cu4
            b = TTRemEqDep
            .PrintAlignRight()

            cuy = cuy + cy1
            cux = cu4
            b = TTVenProp
            .PrintAlignRight()

            cuy = cuy + cy1
            cux = cu4
            b = TTDiv106211
            .PrintAlignRight()

            cuy = cuy + cy1
            cux = cu4
            b = TTDiv106208
            .PrintAlignRight()

            cuy = cuy + cy1
            cux = cu4
            b = TTDivPrefe6C
            .PrintAlignRight()

            cuy = cuy + cy1
            cux = cu4
            b = TTRegal
            .PrintAlignRight()

            cuy = cuy + cy1
            cux = cu4
            b = TTRegal135
            .PrintAlignRight()

            cuy = cuy + cy1
            cux = cu4
            b = TTInt102304
            .PrintAlignRight()

            cuy = cuy + cy1
            cux = cu4
            b = TTRenta
            .PrintAlignRight()

            cuy = cuy + cy1
            cux = cu4
            b = TTEspec
            .PrintAlignRight()

            cuy = cuy + cy1
            cux = cu4
            b = TTOtrPag
            .PrintAlignRight()

            cuy = cuy + cy1
            ' Same choice as for each payee: the b total is printed when above zero, otherwise the
            ' a total.
            If TTNoSujaRetb > 0 Then
                cux = cu4
                b = TTNoSujaRetb
                .PrintAlignRight()
            Else
                cux = cu4
                b = TTNoSujaReta
                .PrintAlignRight()
            End If

            cuy = cy2
            cux = cu6
            b = TTSalJorR
            .PrintAlignRight()
            cuy = cuy + cy1
            cux = cu6
            b = TTContrIndepR
            .PrintAlignRight()
            cuy = cuy + cy1
            cux = cu6
            b = TTRemEqDepR
            .PrintAlignRight()

            cuy = cuy + cy1
            cux = cu6
            b = TTVenPropR
            .PrintAlignRight()

            cuy = cuy + cy1
            cux = cu6
            b = TTDiv106211R
            .PrintAlignRight()

            cuy = cuy + cy1
            cux = cu6
            b = TTDiv106208R
            .PrintAlignRight()

            cuy = cuy + cy1
            cux = cu6
            b = TTDivPrefe6CR
            .PrintAlignRight()

            cuy = cuy + cy1
            cux = cu6
            b = TTRegalR
            .PrintAlignRight()

            cuy = cuy + cy1
            cux = cu6
            b = TTRegal135R
            .PrintAlignRight()

            cuy = cuy + cy1
            cux = cu6
            b = TTInt102304R
            .PrintAlignRight()

            cuy = cuy + cy1
            cux = cu6
            b = TTRentaR
            .PrintAlignRight()

            cuy = cuy + cy1
            cux = cu6
            b = TTEspecR
            .PrintAlignRight()

            cuy = cuy + cy1
            cux = cu6
            b = TTOtrPagR
            .PrintAlignRight()

        End With

    End Sub

    ''' <summary>
    ''' Prints one payee of the services layout and then prepares for the next: labels and amounts
    ''' must both be printed before cy2 changes, since each reads cy2 as its top row.
    ''' </summary>
    Private Sub F480Ano2022PrintListado4806SP()

        F480Ano2022PrintTitulosCuentas4806Sp()
        F480Ano2022PrintCantidades4806SP()

        ' The amounts method leaves cuy at cy2 + 5 × cy1; for example with cy2 = 100 and cy1 = 10,
        ' cuy is 150 and the next section starts at 180, leaving the row at 170 blank below the
        ' last printed row at 160.
        cy2 = cuy + cy1 + cy1 + cy1
        CCopias += 1
        ' ProgressBar.Value must stay within the bar's Minimum and Maximum, so the valx steps
        ' added across all sections have to fit that range.
        Imprimir.ProgressBar1.Value = Imprimir.ProgressBar1.Value + valx

    End Sub

    ''' <summary>
    ''' Prints the seven services payment labels down column cu3 and the two withholding labels in
    ''' column cu5.
    ''' </summary>
    Private Sub F480Ano2022PrintTitulosCuentas4806Sp()

        With Imprimir
            cuy = cy2
            cux = cu3
            b = "Serv Prest Ind Exentos........ "
            .PrintText()

            cuy = cuy + cy1
            cux = cu3
            b = "Serv Prest Corp Exentos..... "
            .PrintText()

            cuy = cuy + cy1
            cux = cu3
            b = "Serv Prest Ind ...................... "
            .PrintText()

            cuy = cuy + cy1
            cux = cu3
            b = "Serv Prest Corp ................... "
            .PrintText()

            cuy = cuy + cy1
            cux = cu3
            b = "Aportación  Ley 48-2013...... "
            .PrintText()

            cuy = cuy + cy1
            cux = cu3
            b = "Gastos Reembolsados ....... "
            .PrintText()

            cuy = cuy + cy1
            cux = cu3
            b = "Pago Proveedores Salud..... "
            .PrintText()

            ' The withholding labels start on the third row so they sit beside the non-exempt
            ' individual and corporate service rows.
            cuy = cy2 + cy1 + cy1
            cux = cu5
            b = "Ret. Serv Prest Ind ............. "
            .PrintText()

            cuy = cuy + cy1
            cux = cu5
            b = "Ret. Serv Prest Corp .......... "
            .PrintText()

        End With

    End Sub

    ''' <summary>
    ''' Prints one payee's data and services amounts; the first four amount rows depend on valor13,
    ''' TSPrest and TSPrestC, and every branch ends on the fifth row so the rows after it stay
    ''' aligned with their labels.
    ''' </summary>
    Private Sub F480Ano2022PrintCantidades4806SP()

        With Imprimir
            cuy = cy2
            cux = cu1
            b = Nn
            .PrintText()

            cuy = cuy + cy1
            cux = cu1
            b = valor1
            If Len(b) > 26 Then
                b = Mid(b, 1, 26)
            End If
            .PrintText()

            cuy = cuy + cy1
            cux = cu1
            b = valor2
            If Len(b) > 26 Then
                b = Mid(b, 1, 26)
            End If
            .PrintText()

            cuy = cuy + cy1
            cux = cu1
            b = valor3
            .PrintText()

            cux = cu2
            b = SSFormatE(valor6)
            .PrintText()

            cuy = cuy + cy1
            cux = cu1
            b = valor4 & " " & valor5
            .PrintText()
            'Longitud 19

            b = "Número Conf. Electrónica: " & tbNumConf19.Text
            SaveNumConf()
            cuy = cuy + cy1
            cux = cu1
            .PrintText()

            ' The services amounts restart at the section top, lining up with the labels printed
            ' at cu3.
            cuy = cy2
            ' With valor13 non-empty and TSPrest above zero, the whole TSPrest goes on the exempt
            ' individual row and the other three service rows print 0; this case is checked first,
            ' so if valor13 = "X", TSPrest = 500 and TSPrestC = 300, only 500 prints and 300 does
            ' not appear.
            If valor13 <> "" And TSPrest > 0 Then
                cux = cu4
                b = TSPrest
                .PrintAlignRight()
                ' TSerIExen is set only on this branch; ClearTotales sets it back to 0 for the next payee.
                TSerIExen = TSPrest

                cuy = cuy + cy1
                cux = cu4
                b = 0
                .PrintAlignRight()

                cuy = cuy + cy1
                cux = cu4
                b = 0
                .PrintAlignRight()

                cuy = cuy + cy1
                cux = cu4
                b = 0
                .PrintAlignRight()

                cuy = cuy + cy1
            Else
                ' Reached only when the first case fails; with valor13 non-empty and TSPrestC
                ' above zero the corporate amount moves to the exempt corporate row and is copied
                ' to TSerCExen.
                If valor13 <> "" And TSPrestC > 0 Then
                    cux = cu4
                    b = 0
                    .PrintAlignRight()

                    cuy = cuy + cy1
                    cux = cu4
                    b = TSPrestC
                    .PrintAlignRight()

                    TSerCExen = TSPrestC
                    cuy = cuy + cy1
                    cux = cu4
                    b = 0
                    .PrintAlignRight()

                    cuy = cuy + cy1
                    cux = cu4
                    b = 0
                    .PrintAlignRight()

                    cuy = cuy + cy1
                Else
                    cux = cu4
                    b = 0
                    .PrintAlignRight()

                    cuy = cuy + cy1
                    cux = cu4
                    b = 0
                    .PrintAlignRight()

                    cuy = cuy + cy1
                    cux = cu4
                    b = TSPrest
                    .PrintAlignRight()

                    cuy = cuy + cy1
                    cux = cu4
                    b = TSPrestC
                    .PrintAlignRight()

                    cuy = cuy + cy1
                End If
            End If
            ' Every branch above leaves cuy at cy2 + 4 × cy1, so the Ley 48-2013 amount always
            ' lands on the fifth row.
            cux = cu4
            b = TAportL48
            .PrintAlignRight()
            cuy = cuy + cy1
            cux = cu4
            ' The two reimbursed-expense amounts are added and printed as one figure on the single
            ' Gastos Reembolsados row.
            b = (TGasRem1 + TGasRem2)
            .PrintAlignRight()
            cuy = cuy + cy1
            cux = cu4
            b = TResProvS
            .PrintAlignRight()

            ' Withholdings start on the third row, beside the non-exempt service rows, matching
            ' the withholding labels.
            cuy = cy2 + cy1 + cy1
            cux = cu6
            b = TSPrestR
            .PrintAlignRight()
            cuy = cuy + cy1
            cux = cu6
            b = TSPrestCR
            .PrintAlignRight()

            ' Moves cuy to cy2 + 5 × cy1; F480Ano2022PrintListado4806SP computes the next cy2 from
            ' this value, so changing the step shifts every following section.
            cuy = cuy + cy1 + cy1

        End With

    End Sub

End Class
