Partial Module PrintForms
    ''' <summary>
    ''' Prints one field of a subcontractor's payment voucher, chosen by the text in f, from the
    ''' first row that the query in sqlx returns. When Yai is False, it first computes the voucher
    ''' totals and keeps them in module-level variables: valcal/valCal1 for gross pay, valCal2 for
    ''' withholding, valCal8 for fixed deductions, valCal9 for additional payments, valCal3 for net
    ''' pay and valor5 for the withholding percent. It then sets Yai so that later calls reuse those
    ''' totals. The Select Case builds the printed text in c, puts it in b and calls
    ''' Imprimir.PrintText. Every path ends at CerrarConexion, which releases the reader, command
    ''' and connection.
    ''' </summary>
    Public Sub getTransPorSubcontratadoComp()
        ' valCal1 is cleared only when the Yai block is about to set it again, so later calls
        ' keep the stored gross total.
        If Yai = False Then valCal1 = 0
        Dim dtConexion As MySqlConnector.MySqlConnection
        ' A new connection is opened on each call, once for every field printed, and closed at
        ' CerrarConexion.
        dtConexion = New MySqlConnector.MySqlConnection(GetMariaConString)
        dtConexion.Open()

        Dim dtComando As MySqlConnector.MySqlCommand
        ' sqlx must already hold the voucher query when this method is called; it is used as
        ' given.
        dtComando = New MySqlConnector.MySqlCommand(sqlx, dtConexion)
        Dim Datai As MySqlConnector.MySqlDataReader
        Datai = dtComando.ExecuteReader

        ' Only the first row is read; if the query returns no rows, nothing is printed and control
        ' drops to the cleanup.
        If Datai.Read Then
            ' The totals block runs once per voucher: after Yai is set True, later fields skip it
            ' and use the stored valCal2, valCal3 and valor5.
            If Yai = False Then
                Yai = True
                valcal = 0
                valor5 = ""

                ' Gross pay adds only the positive income fields, so zero or negative amounts are
                ' skipped; for example pTServPres 500, pComision -20 and pRenta 100 give valcal
                ' 600. Each field is read twice, once for the test and once for the add.
                If DBNum(Datai, "pTServPres") > 0 Then valcal += DBNum(Datai, "pTServPres")
                If DBNum(Datai, "pSPresCorp") > 0 Then valcal += DBNum(Datai, "pSPresCorp")
                If DBNum(Datai, "pComision") > 0 Then valcal += DBNum(Datai, "pComision")
                If DBNum(Datai, "pRenta") > 0 Then valcal += DBNum(Datai, "pRenta")
                If DBNum(Datai, "pDistSocie") > 0 Then valcal += DBNum(Datai, "pDistSocie")
                If DBNum(Datai, "pDividendos") > 0 Then valcal += DBNum(Datai, "pDividendos")
                If DBNum(Datai, "pOtrosPagos") > 0 Then valcal += DBNum(Datai, "pOtrosPagos")
                If DBNum(Datai, "pReditoBruto") > 0 Then valcal += DBNum(Datai, "pReditoBruto")
                If DBNum(Datai, "pEspectaculos") > 0 Then valcal += DBNum(Datai, "pEspectaculos")
                If DBNum(Datai, "pVentaPropi") > 0 Then valcal += DBNum(Datai, "pVentaPropi")
                If DBNum(Datai, "pRegalias") > 0 Then valcal += DBNum(Datai, "pRegalias")
                If DBNum(Datai, "pRegalias135") > 0 Then valcal += DBNum(Datai, "pRegalias135")
                If DBNum(Datai, "pPagIndem") > 0 Then valcal += DBNum(Datai, "pPagIndem")
                If DBNum(Datai, "pDivFoLey8") > 0 Then valcal += DBNum(Datai, "pDivFoLey8")
                If DBNum(Datai, "pInt102305") > 0 Then valcal += DBNum(Datai, "pInt102305")
                If DBNum(Datai, "pInt102304") > 0 Then valcal += DBNum(Datai, "pInt102304")
                If DBNum(Datai, "pRemEqDep") > 0 Then valcal += DBNum(Datai, "pRemEqDep")
                If DBNum(Datai, "pDistPlnPen") > 0 Then valcal += DBNum(Datai, "pDistPlnPen")
                If DBNum(Datai, "pSalarJorn") > 0 Then valcal += DBNum(Datai, "pSalarJorn")
                If DBNum(Datai, "pDiv102325") > 0 Then valcal += DBNum(Datai, "pDiv102325")
                If DBNum(Datai, "pDiv106211") > 0 Then valcal += DBNum(Datai, "pDiv106211")
                If DBNum(Datai, "pDiv106208") > 0 Then valcal += DBNum(Datai, "pDiv106208")
                If DBNum(Datai, "pDiv1112") > 0 Then valcal += DBNum(Datai, "pDiv1112")
                If DBNum(Datai, "pConDeuda") > 0 Then valcal += DBNum(Datai, "pConDeuda")
                If DBNum(Datai, "pOtrosInter") > 0 Then valcal += DBNum(Datai, "pOtrosInter")
                If DBNum(Datai, "pHerramient") > 0 Then valcal += DBNum(Datai, "pHerramient")
                valCal1 = valcal

                ' The withholding total adds the R columns as they are, with no sign test, so a
                ' negative withholding lowers valCal2.
                valCal2 = DBNum(Datai, "pServPresR") + DBNum(Datai, "pSPresCorpR") + DBNum(Datai, "pComisionR") _
                + DBNum(Datai, "pRentaR") + DBNum(Datai, "pDividendosR") + DBNum(Datai, "pDistSocieR") _
                + DBNum(Datai, "pOtrosPagosR") + DBNum(Datai, "pReditoBrutoR") + DBNum(Datai, "pPagIndemR") _
                + DBNum(Datai, "pVentaPropiR") + DBNum(Datai, "pRegaliasR") + DBNum(Datai, "pSalarJornR") _
                + DBNum(Datai, "pEspectaculosR") + DBNum(Datai, "pRegalias135R") + DBNum(Datai, "pInt102305R") _
                + DBNum(Datai, "pDivFoLey8R") + DBNum(Datai, "pDistPlnPenR") + DBNum(Datai, "pRemEqDepR") + DBNum(Datai, "pInt102304R") _
                + DBNum(Datai, "pDiv102325R") + DBNum(Datai, "pDiv106211R") + DBNum(Datai, "pDiv106208R")

                ' The fixed deductions pDedFij1 to pDedFij4 and the additional payments pPagAdic1
                ' to pPagAdic4 are each summed as they are, with no sign test.
                valCal8 = DBNum(Datai, "pDedFij1") + DBNum(Datai, "pDedFij2") + DBNum(Datai, "pDedFij3") + DBNum(Datai, "pDedFij4")
                valCal9 = DBNum(Datai, "pPagAdic1") + DBNum(Datai, "pPagAdic2") + DBNum(Datai, "pPagAdic3") + DBNum(Datai, "pPagAdic4")

                ' Net pay is gross plus additional payments, minus withholding and fixed
                ' deductions; for example valcal 1000, valCal9 50, valCal2 100 and valCal8 30 give
                ' valCal3 920.
                valCal3 = (valcal + valCal9) - (valCal2 + valCal8)

                ' An empty percent becomes "0", so that the Val/FormatNumber in the Porciento
                ' Retener case prints 0 rather than a blank.
                valor5 = DBText(Datai, "pPorcRet")
                If valor5 = "" Then valor5 = "0"

            End If

            ' c starts empty so that a field name with no matching Case, or a case that adds
            ' nothing, ends at the empty-text check and prints nothing.
            c = ""
            Select Case f
                Case "Código" : c = f & ": " & DBText(Datai, "codigo")
                ' The name is built as first name, initial, paternal and maternal surname, each
                ' followed by a space. The final Trim drops the trailing space left when pApeMat
                ' is empty.
                Case "Nombre"
                    c = DBText(Datai, "pNombre") & " "
                    If DBText(Datai, "pInicial") <> "" Then c = c & Trim(DBText(Datai, "pInicial")) & " "
                    c = c & DBText(Datai, "pApePat") & " "
                    If DBText(Datai, "pApeMat") <> "" Then c = c & Trim(DBText(Datai, "pApeMat"))
                    c = f & ": " & Trim(c)

                ' valor14 is not read from this record; its text is turned into a number with Val
                ' and given the ###-##-#### mask, so 123456789 prints as 123-45-6789. If valor14
                ' is empty, only the label is printed.
                Case "Seg Soc Subcontratado" : c = "Seguro Social: " : If SafeText(valor14) <> "" Then c = c & Format(Val(SafeText(valor14)), "###-##-####")
                Case "DireccionToda" : c = f
                Case "Departamento" : c = f & ": " & DBText(Datai, "PDepartamento")
                Case "Proyecto" : c = f & ": " & DBText(Datai, "pProyecto")
                Case "Categoría" : c = f & ": " & DBText(Datai, "pCategoría")
                ' The percent is rounded to a whole number, and the total withholding valCal2
                ' follows it with two decimals.
                Case "Porciento Retener" : c = "Porc Retenido: " & FormatNumber(Val(SafeText(valor5)), 0) & "% --- " & FormatNumber(valCal2, 2)
                Case "Fecha Nómina" : c = "Período de: " & FormatFecha(DBText(Datai, "pFechaPag"))
                ' The check date comes from the mbFecha box on the ImprimirCkComp form, not from
                ' the database row.
                Case "Fecha Cheque" : c = "Fecha del Comprobante: " & FormatFecha(ImprimirCkComp.mbFecha.Text)
                ' b keeps the bare check number; the Num. Ck test in the With block sends it to
                ' the printer without a label.
                Case "Num. Ck" : b = DBText(Datai, "pNumeroCk") : c = b

                Case "Tipo Hora 1" : c = f & ": " & DBText(Datai, "pTipoHra1")
                Case "Tipo Hora 1a" : c = f & ": " & DBText(Datai, "pTipoHra2")
                Case "Tipo Hora 2" : c = f & ": " & DBText(Datai, "pTipoHra3")
                Case "Tipo Hora 2a" : c = f & ": " & DBText(Datai, "pTipoHra4")
                Case "Tipo Hora 3" : c = f & ": " & DBText(Datai, "pTipoHra5")
                Case "Tipo Hora 3a" : c = f & ": " & DBText(Datai, "pTipoHra6")

                Case "Horas Sencillas" : c = "Hrs Senc: " & DBText(Datai, "pHrsSencA")
                Case "Horas Sencillas1" : c = "Hrs Senc1: " & DBText(Datai, "pHrsSencB")
                Case "Horas Dobles" : c = "Hrs Dbl: " & DBText(Datai, "pHrsDoblA")
                Case "Horas Dobles1" : c = "Hrs Dbl1: " & DBText(Datai, "pHrsDoblB")
                Case "Horas Tiempo y ½" : c = "Hrs TMed : " & DBText(Datai, "pHrsTMeA")
                Case "Horas Tiempo y ½1" : c = "Hrs TMed1: " & DBText(Datai, "pHrsTMeB")

                Case "Total Sencillo" : c = f & ": " & DBText(Datai, "pTotSenA")
                Case "Total Sencillo1" : c = f & ": " & DBText(Datai, "pTotSenB")
                Case "Total Doble" : c = f & ": " & DBText(Datai, "pTotDobA")
                Case "Total Doble1" : c = f & ": " & DBText(Datai, "pTotDobB")
                Case "Total Tiempo ½" : c = f & ": " & DBText(Datai, "pTotTMeA")
                Case "Total Tiempo ½1" : c = f & ": " & DBText(Datai, "pTotTMeB")

                Case "Total Por Hora" : c = "Total P/Hra: " & DBText(Datai, "pTotPHora")

                Case "Serv Prestados" : c = f & ": " & FormatNumber(DBNum(Datai, "pTServPres"), 2)
                Case "Serv Prestados Corp" : c = f & ": " & FormatNumber(DBNum(Datai, "pSPresCorp"), 2)
                Case "Comisiones" : c = f & ": " & FormatNumber(DBNum(Datai, "pComision"), 2)
                Case "Rentas" : c = f & ": " & FormatNumber(DBNum(Datai, "pRenta"), 2)
                Case "Distr Sociedades" : c = f & ": " & FormatNumber(DBNum(Datai, "pDistSocie"), 2)
                Case "Dividendos" : c = f & ": " & FormatNumber(DBNum(Datai, "pDividendos"), 2)
                Case "Otros Pagos" : c = f & ": " & FormatNumber(DBNum(Datai, "pOtrosPagos"), 2)
                Case "Redito Bruto" : c = f & ": " & FormatNumber(DBNum(Datai, "pReditoBruto"), 2)
                Case "Espectáculos" : c = f & ": " & FormatNumber(DBNum(Datai, "pEspectaculos"), 2)
                Case "Venta Propiedad" : c = f & ": " & FormatNumber(DBNum(Datai, "pVentaPropi"), 2)
                Case "Regalías" : c = f & ": " & FormatNumber(DBNum(Datai, "pRegalias"), 2)
                Case "Regalías135" : c = f & ": " & FormatNumber(DBNum(Datai, "pRegalias135"), 2)
                Case "Pagos Indemnización" : c = f & ": " & FormatNumber(DBNum(Datai, "pPagIndem"), 2)
                Case "Div Fomento Ley 8" : c = f & ": " & FormatNumber(DBNum(Datai, "pDivFoLey8"), 2)
                Case "Intereses10305R" : c = f & ": " & FormatNumber(DBNum(Datai, "pInt102305"), 2)
                Case "Intereses10230R" : c = f & ": " & FormatNumber(DBNum(Datai, "pInt102304"), 2)
                Case "Pagos Remuneracion EQ" : c = f & ": " & FormatNumber(DBNum(Datai, "pRemEqDep"), 2)
                Case "Dist Plan Pensiones" : c = f & ": " & FormatNumber(DBNum(Datai, "pDistPlnPen"), 2)
                Case "Salarios Jornales" : c = f & ": " & FormatNumber(DBNum(Datai, "pSalarJorn"), 2)
                Case "Prima Seg Pagada" : c = f & ": " & FormatNumber(DBNum(Datai, "pPrimaSeg"), 2)

                Case "Serv Telecom" : c = f & ": " & FormatNumber(DBNum(Datai, "pTelecomu"), 2)
                Case "Anuncios Pagados" : c = f & ": " & FormatNumber(DBNum(Datai, "pAnuncios"), 2)
                Case "Div 1162.11" : c = f & ": " & FormatNumber(DBNum(Datai, "pDiv106211"), 2)
                Case "Div 1162.18" : c = f & ": " & FormatNumber(DBNum(Datai, "pDiv106218"), 2)
                Case "Div 1123.25" : c = f & ": " & FormatNumber(DBNum(Datai, "pDiv102325"), 2)
                Case "Div 1112.01" : c = f & ": " & FormatNumber(DBNum(Datai, "pDiv1112"), 2)

                Case "Condonacion Deuda" : c = f & ": " & FormatNumber(DBNum(Datai, "pConDeuda"), 2)

                Case "Deducción Fija 1" : c = f & ": " & FormatNumber(DBNum(Datai, "pDedFij1"), 2)
                Case "Deducción Fija 2" : c = f & ": " & FormatNumber(DBNum(Datai, "pDedFij2"), 2)
                Case "Deducción Fija 3" : c = f & ": " & FormatNumber(DBNum(Datai, "pDedFij3"), 2)
                Case "Deducción Fija 4" : c = f & ": " & FormatNumber(DBNum(Datai, "pDedFij4"), 2)

                Case "Pago Adicional 1" : c = f & ": " & FormatNumber(DBNum(Datai, "pPagAdic1"), 2)
                Case "Pago Adicional 2" : c = f & ": " & FormatNumber(DBNum(Datai, "pPagAdic2"), 2)
                Case "Pago Adicional 3" : c = f & ": " & FormatNumber(DBNum(Datai, "pPagAdic3"), 2)
                Case "Pago Adicional 4" : c = f & ": " & FormatNumber(DBNum(Datai, "pPagAdic4"), 2)

                ' These totals are recomputed from the row here; they add up the same fields as
                ' valCal8 and valCal9.
                Case "Total Ded Fija" : c = f & ": " & FormatNumber(DBNum(Datai, "pDedFij1") + DBNum(Datai, "pDedFij2") + DBNum(Datai, "pDedFij3") + DBNum(Datai, "pDedFij4"), 2)
                Case "Total Pag Adic" : c = f & ": " & FormatNumber(DBNum(Datai, "pPagAdic1") + DBNum(Datai, "pPagAdic2") + DBNum(Datai, "pPagAdic3") + DBNum(Datai, "pPagAdic4"), 2)

                Case "Comentario Adicional" : c = "Comentario: " & DBText(Datai, "pComAdic")

                Case "Comentario Pago Adic 1" : c = "Comentario Pag Ad1: " & DBText(Datai, "pComPAdi1")
                Case "Comentario Pago Adic 2" : c = "Comentario Pag Ad2: " & DBText(Datai, "pComPAdi2")
                Case "Comentario Pago Adic 3" : c = "Comentario Pag Ad3: " & DBText(Datai, "pComPAdi3")
                Case "Comentario Pago Adic 4" : c = "Comentario Pag Ad4: " & DBText(Datai, "pComPAdi4")

                Case "Comentario Ded Fija 1" : c = "Comentario Ded Fij1: " & DBText(Datai, "pDFiCom1")
                Case "Comentario Ded Fija 2" : c = "Comentario Ded Fij2: " & DBText(Datai, "pDFiCom2")
                Case "Comentario Ded Fija 3" : c = "Comentario Ded Fij3: " & DBText(Datai, "pDFiCom3")
                Case "Comentario Ded Fija 4" : c = "Comentario Ded Fij4: " & DBText(Datai, "pDFiCom4")

                ' Net pay and the two gross-total cases print the stored totals, not values read
                ' again from the current row.
                Case "Pago Neto" : c = "Pago Neto: " & FormatNumber(valCal3, 2)

                Case "Total de Pagos" : c = f & ": " & FormatNumber(valCal1, 2)
                Case "Pag antes Ded" : c = f & ": " & FormatNumber(valCal1, 2)
                ' The company name comes from the first entry of UC, not from the row; if that
                ' entry is empty, nothing is printed.
                Case "Compañía" : c = SafeText(UC(0))

                Case "Energía Eléctrica" : c = f & ": " & FormatNumber(DBNum(Datai, "pEnergiaEle"), 2)
                Case "Agua y Alcantarillado" : c = f & ": " & FormatNumber(DBNum(Datai, "pAguaAlcant"), 2)
                Case "Cuotas de Colegiación" : c = f & ": " & FormatNumber(DBNum(Datai, "pCuotasCole"), 2)
                Case "Educ Cont Prof y Ofcios" : c = f & ": " & FormatNumber(DBNum(Datai, "pEducProfOf"), 2)
                Case "Cuota Mant Asoc Cond" : c = f & ": " & FormatNumber(DBNum(Datai, "pMantAsocCo"), 2)

                Case "Div Suj Pref Esp-480.6B" : c = f & ": " & FormatNumber(DBNum(Datai, "pDivPrefe6B"), 2)
                Case "Div Suj Pref Esp-480.6C" : c = f & ": " & FormatNumber(DBNum(Datai, "pDivPrefe6C"), 2)
                Case "Div bajo ley 14-2017" : c = f & ": " & FormatNumber(DBNum(Datai, "pDivLey1417"), 2)
                Case "Div Sujetos al 15%" : c = f & ": " & FormatNumber(DBNum(Datai, "pDiviSuj15p"), 2)
                Case "S.Prest. Contr Ind" : c = f & ": " & FormatNumber(DBNum(Datai, "pContrIndep"), 2)

                Case "P. No Sujetos Retención" : c = f & ": " & FormatNumber(DBNum(Datai, "pNoSujaReta"), 2)
                Case "P. No Suj Ret. Fuera PR" : c = f & ": " & FormatNumber(DBNum(Datai, "pNoSujaRetb"), 2)

                Case "Otros Intereses" : c = f & ": " & FormatNumber(DBNum(Datai, "pOtrosInter"), 2)
                Case "Herramientas Virtuales y Technolog" : c = f & ": " & FormatNumber(DBNum(Datai, "pHerramient"), 2)
                ' The totals case sets v to the record code, calls GetAndPrintTotales and leaves c
                ' empty, so this method prints nothing more for it.
                Case "Totales Fecha (YTD)" : v = DBText(Datai, "codigo") : GetAndPrintTotales()

            End Select

            ' An empty result jumps straight to the cleanup and skips the flag and the print; this
            ' happens for an unknown field name, for the totals case, or when the case added
            ' nothing.
            If SafeText(c) = "" Then GoTo CerrarConexion
            ' Pas is set True only when there is text to print.
            Pas = True

            ' b is set just before each PrintText call.
            With Imprimir
                ' For the check number, b already holds the unlabeled number from its case. It is
                ' printed as it is, and the jump skips the copy of c into b below.
                If f = "Num. Ck" Then
                    If Trim(SafeText(b)) <> "" Then
                        .PrintText()
                        GoTo CerrarConexion
                    End If
                End If

                ' Every other field copies its formatted text into b, then prints it.
                b = SafeText(c)
                .PrintText()

            End With

        End If

' Every path reaches this label: no row, empty text, check number or normal print. The reader is
' closed first, then the command is disposed and the connection closed.
CerrarConexion:
        Datai.Close()
        dtComando.Dispose()
        dtConexion.Close()

    End Sub

End Module
