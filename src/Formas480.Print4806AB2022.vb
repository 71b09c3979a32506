Partial Public Class Formas480
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prints the fixed category captions for an A listing in two columns: eight at cu3 and seven
    ''' at cu5. PrintText takes no arguments, so each caption travels through Variables.b, with its
    ''' position in Variables.cux and Variables.cuy, which must all be set before the call.
    ''' </summary>
    Private Sub F480Ano2022PrintTitulosCuentas4806A()
        With Imprimir
            ' Each column starts at cy2 and steps down by cy1. The caption rows therefore match
            ' the amount rows that F480Ano2022PrintCantidades4806A prints at the same heights.
            Variables.cuy = cy2 : Variables.cux = Variables.cu3 : Variables.b = "Comisiones............................ " : .PrintText()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu3 : Variables.b = "Rentas.................................... " : .PrintText()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu3 : Variables.b = "Intereses Sección 1023.04.... " : .PrintText()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu3 : Variables.b = "Intereses Sección 1023.05.... " : .PrintText()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu3 : Variables.b = "Dividendos............................. " : .PrintText()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu3 : Variables.b = "Dividendos Sección 1112..... " : .PrintText()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu3 : Variables.b = "Condonación Deuda............. " : .PrintText()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu3 : Variables.b = "Regalias................................. " : .PrintText()
            ' The second caption column resets cuy to cy2, so it sits beside the first column
            ' rather than below it.
            Variables.cuy = cy2 : Variables.cux = Variables.cu5 : Variables.b = "Energía Eléctrica.................. " : .PrintText()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu5 : Variables.b = "Agua y Alcantarillado.......... " : .PrintText()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu5 : Variables.b = "Cuotas de Colegiación........ " : .PrintText()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu5 : Variables.b = "Educ Prof y Oficios.............. " : .PrintText()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu5 : Variables.b = "Mant Asoc Condómines..... " : .PrintText()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu5 : Variables.b = "Otros Pagos......................... " : .PrintText()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu5 : Variables.b = "Redito Bruto......................... " : .PrintText()
        End With
    End Sub
    ''' <summary>
    ''' Prints one recipient's identity block at cu1 and the A-category amounts in two right-aligned
    ''' columns. The amount rows use the same cy2 and cy1 steps as the captions, so each amount
    ''' lines up with its caption. The last value left in Variables.cuy is the bottom of the right
    ''' amount column, cy2 + 6*cy1, and the listing routines use it to place the next block.
    ''' </summary>
    Private Sub F480Ano2022PrintCantidades4806A()
        With Imprimir
            ' The first identity line, Variables.Nn, is printed at full length here, with no
            ' 26-character cut.
            Variables.cuy = cy2 : Variables.cux = Variables.cu1 : Variables.b = Variables.Nn : .PrintText()
            ' Values longer than 26 characters keep only their first 26. A 30-character address
            ' line prints characters 1 to 26.
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu1 : Variables.b = Variables.valor1 : If Len(Variables.b) > 26 Then Variables.b = Mid$(Variables.b, 1, 26)
            .PrintText()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu1 : Variables.b = Variables.valor2 : If Len(Variables.b) > 26 Then Variables.b = Mid$(Variables.b, 1, 26)
            .PrintText()
            ' valor3 and the formatted valor6 share one row. cuy is not advanced before the cu2
            ' print, so only the column changes.
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu1 : Variables.b = Variables.valor3 : .PrintText()
            ' The text printed is whatever DratavioFunctions.SSFormatE returns for valor6. Nothing here
            ' checks or trims it.
            Variables.cux = Variables.cu2 : Variables.b = DratavioFunctions.SSFormatE(Variables.valor6) : .PrintText()
            ' valor4 and valor5 are joined with one space on a single line.
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu1 : Variables.b = Variables.valor4 + " " + Variables.valor5 : .PrintText()

            ' Variables.b is set before SaveNumConf runs and is printed after it, on the next
            ' line. Whatever Variables.b holds when SaveNumConf returns is what appears on the
            ' page.
            Variables.b = "Número Conf. Electrónica: " & tbNumConf19.Text : SaveNumConf()
            ' The confirmation line is the sixth identity row, at cy2 + 5*cy1.
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu1 : .PrintText()

            ' The amounts go back up to cy2 so that each value sits on the row of its caption at
            ' cu3. The eight values here follow the same order as the eight captions.
            Variables.cuy = cy2 : Variables.cux = Variables.cu4 : Variables.b = Variables.TComision : .PrintAlignRight()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu4 : Variables.b = Variables.TRenta : .PrintAlignRight()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu4 : Variables.b = Variables.TInt102304 : .PrintAlignRight()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu4 : Variables.b = Variables.TInt102305 : .PrintAlignRight()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu4 : Variables.b = Variables.TDiv : .PrintAlignRight()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu4 : Variables.b = Variables.TDiv1112 : .PrintAlignRight()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu4 : Variables.b = Variables.TConDeuda : .PrintAlignRight()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu4 : Variables.b = Variables.TRegal : .PrintAlignRight()
            ' The right amount column pairs with the seven cu5 captions. Its last row, cy2 +
            ' 6*cy1, is the final cuy this routine leaves behind.
            Variables.cuy = cy2 : Variables.cux = Variables.cu6 : Variables.b = Variables.TEnergiaEle : .PrintAlignRight()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu6 : Variables.b = Variables.TAguaAlcant : .PrintAlignRight()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu6 : Variables.b = Variables.TCuotasCole : .PrintAlignRight()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu6 : Variables.b = Variables.TEducProfOf : .PrintAlignRight()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu6 : Variables.b = Variables.TMantAsocCo : .PrintAlignRight()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu6 : Variables.b = Variables.TOtrPag : .PrintAlignRight()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu6 : Variables.b = Variables.TRedBruto : .PrintAlignRight()
        End With
    End Sub
    ''' <summary>
    ''' Prints the closing totals block for A listings. It reprints the captions at the current cy2,
    ''' then prints the accumulated TT* totals where a recipient's amounts would go. It does not
    ''' move cy2, count a copy or advance the progress bar.
    ''' </summary>
    Private Sub F480PrintListado4806ATotal22()
        F480Ano2022PrintTitulosCuentas4806A()
        With Imprimir
            ' The end-of-listing marker occupies the first identity row, where a recipient's name
            ' would be printed.
            Variables.cuy = cy2 : Variables.cux = Variables.cu1 : Variables.b = "------------- FIN DEL LISTADO (Totales)" : .PrintText()
            ' cuy is not advanced here, so the first total shares the marker's row, at cy2, in the
            ' cu4 column.
            Variables.cux = Variables.cu4 : Variables.b = Variables.TTComision : .PrintAlignRight()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu4 : Variables.b = Variables.TTRenta : .PrintAlignRight()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu4 : Variables.b = Variables.TTInt102304 : .PrintAlignRight()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu4 : Variables.b = Variables.TTInt102305 : .PrintAlignRight()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu4 : Variables.b = Variables.TTDiv : .PrintAlignRight()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu4 : Variables.b = Variables.TTDiv1112 : .PrintAlignRight()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu4 : Variables.b = Variables.TTConDeuda : .PrintAlignRight()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu4 : Variables.b = Variables.TTRegal : .PrintAlignRight()
            Variables.cuy = cy2 : Variables.cux = Variables.cu6 : Variables.b = Variables.TTEnergiaEle : .PrintAlignRight()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu6 : Variables.b = Variables.TTAguaAlcant : .PrintAlignRight()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu6 : Variables.b = Variables.TTCuotasCole : .PrintAlignRight()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu6 : Variables.b = Variables.TTEducProfOf : .PrintAlignRight()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu6 : Variables.b = Variables.TTMantAsocCo : .PrintAlignRight()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu6 : Variables.b = Variables.TTOtrPag : .PrintAlignRight()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu6 : Variables.b = Variables.TTRedBruto : .PrintAlignRight()
        End With
    End Sub
    ''' <summary>
    ''' Prints one B listing: captions first, then amounts. It then moves cy2 down for the next
    ''' recipient, counts the copy and advances the progress bar.
    ''' </summary>
    Private Sub F480Ano2022PrintListado4806B()
        F480Ano2022PrintTitulosCuentas4806B()
        F480Ano2022PrintCantidades4806B()
        ' The next block starts three row steps below the last row printed. With cy2 = 100 and cy1
        ' = 15, the amounts routine leaves cuy at 100 + 8*15 = 220, so the next block begins at
        ' 220 + 45 = 265.
        cy2 = Variables.cuy + cy1 + cy1 + cy1
        ' One increment for each recipient listing printed. The totals block does not increment
        ' it.
        CCopias += 1

        ' Each listing adds valx to the shared progress bar. valx times the number of listings
        ' must stay within the bar's Maximum, because setting Value above Maximum throws an
        ' ArgumentOutOfRangeException.
        Imprimir.ProgressBar1.Value += Variables.valx
    End Sub
    ''' <summary>
    ''' Captions for B listings: nine payment categories at cu3 and, beside them at cu5, the nine
    ''' matching withholding categories in the same order.
    ''' </summary>
    Private Sub F480Ano2022PrintTitulosCuentas4806B()
        With Imprimir
            Variables.cuy = cy2 : Variables.cux = Variables.cu3 : Variables.b = "Pago Indenminzacion Judic... " : .PrintText()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu3 : Variables.b = "Div Sujetos al 15%................... " : .PrintText()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu3 : Variables.b = "Div Suj Tasa Pref Ley Esp....... " : .PrintText()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu3 : Variables.b = "Rem Eq Dep y Asoc................. " : .PrintText()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu3 : Variables.b = "Intereses (1023.04)................. " : .PrintText()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu3 : Variables.b = "Intereses (1023.05)................. " : .PrintText()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu3 : Variables.b = "Div Ing Fomento Ley 8............ " : .PrintText()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu3 : Variables.b = "Div Elegibles Ley 14-2017...... " : .PrintText()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu3 : Variables.b = "Otros Pagos............................ " : .PrintText()

            ' The withholding captions restart at cy2, so each one is on the same row as its
            ' payment caption.
            Variables.cuy = cy2 : Variables.cux = Variables.cu5 : Variables.b = "Ret. Indemni. Judicial.......... " : .PrintText()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu5 : Variables.b = "Ret. Div Suj al 15%............... " : .PrintText()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu5 : Variables.b = "Ret. Div Suj Tasa Pref.......... " : .PrintText()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu5 : Variables.b = "Ret. Rem Eq Dep y Asoc..... " : .PrintText()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu5 : Variables.b = "Ret. Intereses(1023.04)......... " : .PrintText()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu5 : Variables.b = "Ret. Intereses(1023.05)......... " : .PrintText()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu5 : Variables.b = "Ret. Fomento Ley 8............... " : .PrintText()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu5 : Variables.b = "Ret. Div Eleg Ley 14-17........ " : .PrintText()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu5 : Variables.b = "Ret. Otros Pagos.................. " : .PrintText()
        End With
    End Sub
    ''' <summary>
    ''' Prints a B recipient's identity block and then its paid and withheld amounts. Unlike the A
    ''' routine, the first identity line, Nn, is also cut to 26 characters. Its final cuy is the
    ''' bottom of the nine-row withholding column, cy2 + 8*cy1.
    ''' </summary>
    Private Sub F480Ano2022PrintCantidades4806B()
        With Imprimir
            ' A name longer than 26 characters is cut to its first 26 before printing. Shorter
            ' names print unchanged.
            Variables.cuy = cy2 : Variables.cux = Variables.cu1 : Variables.b = Variables.Nn : If Len(Variables.b) > 26 Then Variables.b = Mid$(Variables.b, 1, 26)
            .PrintText()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu1 : Variables.b = Variables.valor1 : If Len(Variables.b) > 26 Then Variables.b = Mid$(Variables.b, 1, 26)
            .PrintText()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu1 : Variables.b = Variables.valor2 : If Len(Variables.b) > 26 Then Variables.b = Mid$(Variables.b, 1, 26)
            .PrintText()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu1 : Variables.b = Variables.valor3 : .PrintText()
            Variables.cux = Variables.cu2 : Variables.b = DratavioFunctions.SSFormatE(Variables.valor6) : .PrintText()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu1 : Variables.b = Variables.valor4 + " " + Variables.valor5 : .PrintText()

            ' As in the A routine, SaveNumConf runs between building the confirmation text and
            ' printing it, so Variables.b as it stands after that call is what prints.
            Variables.b = "Número Conf. Electrónica: " & tbNumConf19.Text : SaveNumConf()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu1 : .PrintText()

            ' The nine paid amounts, right-aligned at cu4, follow the caption order at cu3.
            ' Reordering either list would put values against the wrong captions.
            Variables.cuy = cy2 : Variables.cux = Variables.cu4 : Variables.b = Variables.TPagInd : .PrintAlignRight()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu4 : Variables.b = Variables.TDiviSuj15p : .PrintAlignRight()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu4 : Variables.b = Variables.TDivPrefe6B : .PrintAlignRight()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu4 : Variables.b = Variables.TRemEqDep : .PrintAlignRight()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu4 : Variables.b = Variables.TInt102304 : .PrintAlignRight()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu4 : Variables.b = Variables.TInt102305 : .PrintAlignRight()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu4 : Variables.b = Variables.TDivL8 : .PrintAlignRight()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu4 : Variables.b = Variables.TDivLey1417 : .PrintAlignRight()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu4 : Variables.b = Variables.TOtrPag : .PrintAlignRight()

            ' The R-suffixed withheld amounts fill the cu6 column, row for row with the
            ' withholding captions at cu5.
            Variables.cuy = cy2 : Variables.cux = Variables.cu6 : Variables.b = Variables.TPagIndR : .PrintAlignRight()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu6 : Variables.b = Variables.TDiviSuj15pR : .PrintAlignRight()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu6 : Variables.b = Variables.TDivPrefe6BR : .PrintAlignRight()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu6 : Variables.b = Variables.TRemEqDepR : .PrintAlignRight()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu6 : Variables.b = Variables.TInt102304R : .PrintAlignRight()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu6 : Variables.b = Variables.TInt102305R : .PrintAlignRight()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu6 : Variables.b = Variables.TDivL8R : .PrintAlignRight()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu6 : Variables.b = Variables.TDivLey1417R : .PrintAlignRight()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu6 : Variables.b = Variables.TOtrPagR : .PrintAlignRight()
        End With
    End Sub
    ''' <summary>
    ''' Prints the closing totals for B listings using the same caption layout. The marker line and
    ''' the first total share row cy2. Like the A totals routine, it leaves cy2, CCopias and the
    ''' progress bar unchanged.
    ''' </summary>
    Private Sub F480PrintListado4806BTotal22()
        F480Ano2022PrintTitulosCuentas4806B()
        With Imprimir
            ' The marker sits on the first row at cu1, and cuy is not advanced before the first
            ' total is printed beside it.
            Variables.cuy = cy2 : Variables.cux = Variables.cu1 : Variables.b = "------------- FIN DEL LISTADO (Totales)" : .PrintText()
            ' The TT* values are printed as they stand, with no summing or formatting here.
            Variables.cux = Variables.cu4 : Variables.b = Variables.TTPagInd : .PrintAlignRight()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu4 : Variables.b = Variables.TTDiviSuj15p : .PrintAlignRight()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu4 : Variables.b = Variables.TTDivPrefe6B : .PrintAlignRight()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu4 : Variables.b = Variables.TTRemEqDep : .PrintAlignRight()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu4 : Variables.b = Variables.TTInt102304 : .PrintAlignRight()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu4 : Variables.b = Variables.TTInt102305 : .PrintAlignRight()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu4 : Variables.b = Variables.TTDivL8 : .PrintAlignRight()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu4 : Variables.b = Variables.TTDivLey1417 : .PrintAlignRight()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu4 : Variables.b = Variables.TTOtrPag : .PrintAlignRight()

            ' This column goes back to cy2, so the totals on the withholding side line up with the
            ' withholding captions.
            Variables.cuy = cy2 : Variables.cux = Variables.cu6 : Variables.b = Variables.TTPagIndR : .PrintAlignRight()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu6 : Variables.b = Variables.TTDiviSuj15pR : .PrintAlignRight()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu6 : Variables.b = Variables.TTDivPrefe6BR : .PrintAlignRight()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu6 : Variables.b = Variables.TTRemEqDepR : .PrintAlignRight()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu6 : Variables.b = Variables.TTInt102304R : .PrintAlignRight()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu6 : Variables.b = Variables.TTInt102305R : .PrintAlignRight()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu6 : Variables.b = Variables.TTDivL8R : .PrintAlignRight()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu6 : Variables.b = Variables.TTDivLey1417R : .PrintAlignRight()
            Variables.cuy = Variables.cuy + cy1 : Variables.cux = Variables.cu6 : Variables.b = Variables.TTOtrPagR : .PrintAlignRight()
        End With
    End Sub
    ''' <summary>
    ''' Prints one C listing in the same order as the B listing: captions, then amounts, then the
    ''' cy2 step, the copy count and the progress update.
    ''' </summary>
    Private Sub F480Ano2022PrintListado4806C()
        F480Ano2022PrintTitulosCuentas4806C()
        F480Ano2022PrintCantidades4806C()
        ' The C block's final cuy sets where the next recipient starts, three rows of spacing
        ' below it.
        cy2 = Variables.cuy + cy1 + cy1 + cy1
        CCopias += 1

        ' The same progress step as the other listings, so every printed recipient advances the
        ' bar by valx.
        Imprimir.ProgressBar1.Value += Variables.valx
    End Sub
End Class
