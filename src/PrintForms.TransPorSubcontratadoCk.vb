Partial Module PrintForms

    '********************IMPRESION DE CHEQUES*******************

    Public Sub getTransPorSubcontratadoCk()
        ' Every field lookup below reads from the current payment row. When there is no row, the
        ' call returns before any state changes, so nothing is printed and the cached totals stay
        ' as they were.
        Dim Pagos As DataRow = RowPagoActual
        If Pagos Is Nothing Then Exit Sub

        ' The totals block runs only on the first call while Yai is False. It sets Yai to True and
        ' does nothing else with it, so the values cached in valCal1, valCal6 and valor5 are
        ' reused by every later field call until Yai is cleared somewhere else. If Yai is not
        ' cleared between payments, the stubs show the previous payment's totals.
        If Yai = False Then
            Yai = True
            ' Clears the accumulators before summing, so a total left over from an earlier payment
            ' cannot leak into this one.
            valcal = Nothing : valCal6 = Nothing : valor5 = ""
            ' Each income category is added only when it is greater than zero, so zero and
            ' negative amounts are skipped. For example, pTServPres 500, pComision -20 and pRenta
            ' 100 give a valCal1 of 600, not 580.
            If DBNum(Pagos, "pTServPres") > 0 Then valcal = CDec(valcal + DBNum(Pagos, "pTServPres"))
            If DBNum(Pagos, "pSPresCorp") > 0 Then valcal = CDec(valcal + DBNum(Pagos, "pSPresCorp"))
            If DBNum(Pagos, "pComision") > 0 Then valcal = CDec(valcal + DBNum(Pagos, "pComision"))
            If DBNum(Pagos, "pRenta") > 0 Then valcal = CDec(valcal + DBNum(Pagos, "pRenta"))
            If DBNum(Pagos, "pDistSocie") > 0 Then valcal = CDec(valcal + DBNum(Pagos, "pDistSocie"))
            If DBNum(Pagos, "pDividendos") > 0 Then valcal = CDec(valcal + DBNum(Pagos, "pDividendos"))
            If DBNum(Pagos, "pOtrosPagos") > 0 Then valcal = CDec(valcal + DBNum(Pagos, "pOtrosPagos"))
            If DBNum(Pagos, "pReditoBruto") > 0 Then valcal = CDec(valcal + DBNum(Pagos, "pReditoBruto"))
            If DBNum(Pagos, "pEspectaculos") > 0 Then valcal = CDec(valcal + DBNum(Pagos, "pEspectaculos"))
            If DBNum(Pagos, "pVentaPropi") > 0 Then valcal = CDec(valcal + DBNum(Pagos, "pVentaPropi"))
            If DBNum(Pagos, "pRegalias") > 0 Then valcal = CDec(valcal + DBNum(Pagos, "pRegalias"))
            If DBNum(Pagos, "pRegalias135") > 0 Then valcal = CDec(valcal + DBNum(Pagos, "pRegalias135"))
            If DBNum(Pagos, "pPagIndem") > 0 Then valcal = CDec(valcal + DBNum(Pagos, "pPagIndem"))
            If DBNum(Pagos, "pDivFoLey8") > 0 Then valcal = CDec(valcal + DBNum(Pagos, "pDivFoLey8"))
            If DBNum(Pagos, "pInt102305") > 0 Then valcal = CDec(valcal + DBNum(Pagos, "pInt102305"))
            If DBNum(Pagos, "pInt102304") > 0 Then valcal = CDec(valcal + DBNum(Pagos, "pInt102304"))
            If DBNum(Pagos, "pRemEqDep") > 0 Then valcal = CDec(valcal + DBNum(Pagos, "pRemEqDep"))
            If DBNum(Pagos, "pDistPlnPen") > 0 Then valcal = CDec(valcal + DBNum(Pagos, "pDistPlnPen"))
            If DBNum(Pagos, "pSalarJorn") > 0 Then valcal = CDec(valcal + DBNum(Pagos, "pSalarJorn"))
            If DBNum(Pagos, "pDiv106211") > 0 Then valcal = CDec(valcal + DBNum(Pagos, "pDiv106211"))
            If DBNum(Pagos, "pDiv106208") > 0 Then valcal = CDec(valcal + DBNum(Pagos, "pDiv106208"))
            If DBNum(Pagos, "pDiv1112") > 0 Then valcal = CDec(valcal + DBNum(Pagos, "pDiv1112"))
            If DBNum(Pagos, "pConDeuda") > 0 Then valcal = CDec(valcal + DBNum(Pagos, "pConDeuda"))
            If DBNum(Pagos, "pEnergiaEle") > 0 Then valcal = CDec(valcal + DBNum(Pagos, "pEnergiaEle"))
            If DBNum(Pagos, "pAguaAlcant") > 0 Then valcal = CDec(valcal + DBNum(Pagos, "pAguaAlcant"))
            If DBNum(Pagos, "pCuotasCole") > 0 Then valcal = CDec(valcal + DBNum(Pagos, "pCuotasCole"))
            If DBNum(Pagos, "pEducProfOf") > 0 Then valcal = CDec(valcal + DBNum(Pagos, "pEducProfOf"))
            If DBNum(Pagos, "pMantAsocCo") > 0 Then valcal = CDec(valcal + DBNum(Pagos, "pMantAsocCo"))
            If DBNum(Pagos, "pDivPrefe6B") > 0 Then valcal = CDec(valcal + DBNum(Pagos, "pDivPrefe6B"))
            If DBNum(Pagos, "pDivPrefe6C") > 0 Then valcal = CDec(valcal + DBNum(Pagos, "pDivPrefe6C"))
            If DBNum(Pagos, "pDiviSuj15p") > 0 Then valcal = CDec(valcal + DBNum(Pagos, "pDiviSuj15p"))
            If DBNum(Pagos, "pDivLey1417") > 0 Then valcal = CDec(valcal + DBNum(Pagos, "pDivLey1417"))
            If DBNum(Pagos, "pContrIndep") > 0 Then valcal = CDec(valcal + DBNum(Pagos, "pContrIndep"))
            If DBNum(Pagos, "pNoSujaReta") > 0 Then valcal = CDec(valcal + DBNum(Pagos, "pNoSujaReta"))
            If DBNum(Pagos, "pNoSujaRetb") > 0 Then valcal = CDec(valcal + DBNum(Pagos, "pNoSujaRetb"))
            If DBNum(Pagos, "pOtrosInter") > 0 Then valcal = CDec(valcal + DBNum(Pagos, "pOtrosInter"))
            If DBNum(Pagos, "pHerramient") > 0 Then valcal = CDec(valcal + DBNum(Pagos, "pHerramient"))
            ' valCal1 keeps the gross total of the positive income categories, which the "Total de
            ' Pagos" and "Pag antes Ded" fields use. valcal is emptied right away so it carries
            ' nothing into the next payment.
            valCal1 = valcal : valcal = Nothing

            ' Unlike the income sum, the withheld amounts (the columns ending in R) are added
            ' without any sign test, so a negative withholding lowers valCal6. The percentage
            ' fields print this sum as the amount retained.
            valCal6 = CDec(DBNum(Pagos, "pServPresR") + DBNum(Pagos, "pSPresCorpR") + DBNum(Pagos, "pComisionR") + DBNum(Pagos, "pRentaR") + DBNum(Pagos, "pDividendosR") + DBNum(Pagos, "pDistSocieR") + DBNum(Pagos, "pOtrosPagosR") + DBNum(Pagos, "pReditoBrutoR") + DBNum(Pagos, "pPagIndemR") + DBNum(Pagos, "pVentaPropiR") + DBNum(Pagos, "pRegaliasR") + DBNum(Pagos, "pSalarJornR") + DBNum(Pagos, "pEspectaculosR") + DBNum(Pagos, "pRegalias135R") + DBNum(Pagos, "pInt102305R") + DBNum(Pagos, "pDivFoLey8R") + DBNum(Pagos, "pDistPlnPenR") + DBNum(Pagos, "pRemEqDepR") + DBNum(Pagos, "pInt102304R") + DBNum(Pagos, "pDiv102325R") + DBNum(Pagos, "pDiv106211R") + DBNum(Pagos, "pDiv106208R") + DBNum(Pagos, "pDiviSuj15pR") + DBNum(Pagos, "pDivLey1417R") + DBNum(Pagos, "pContrIndepR") + DBNum(Pagos, "pDivPrefe6BR") + DBNum(Pagos, "pDivPrefe6CR"))
            ' An empty retention-percentage text becomes "0", so Val on it later yields 0 and the
            ' percentage field prints "0%" instead of failing.
            valor5 = DBText(Pagos, "pPorcRet") : If valor5 = "" Then valor5 = "0"
        End If

        ' c is the text for the template field named by f. The Select matches f exactly, dashes
        ' and spaces included, so a Case string changed by even one character stops that field
        ' from printing. Any label not listed leaves c empty, and the empty check after the Select
        ' skips it.
        c = ""
        Select Case f
            ' The code is printed exactly as stored. An empty code leaves c empty, so the field is
            ' skipped.
            Case "Código Subcontratado - - - - - -" : c = DBText(Pagos, "codigo")
            ' Builds the name as first name, optional initial, paternal surname and optional
            ' maternal surname, each followed by a space, then trims the result. For example,
            ' "Ana", "", "Ruiz", "Soto" prints "Ana Ruiz Soto", and an empty maternal surname
            ' leaves only the trailing space, which the final Trim removes.
            Case "Nombre Subcontratado- - - - - -" : c = DBText(Pagos, "pNombre") + " "
                If DBText(Pagos, "pInicial") <> "" Then c = c + Trim(DBText(Pagos, "pInicial")) + " "
                c = c + DBText(Pagos, "pApePat") + " "
                If DBText(Pagos, "pApeMat") <> "" Then c += Trim(DBText(Pagos, "pApeMat"))
                c = Trim(c)
            ' Val takes the leading digits of valor14 (it ignores spaces), and the number is laid
            ' out in three groups. For example, "581204377" prints "581-20-4377".
            Case "Seg Soc Subcontratado" : If SafeText(valor14) <> "" Then c = Format(Val(SafeText(valor14)), "###-##-####")
            ' c takes the marker text itself rather than a value. The print step below recognises
            ' this marker and prints the multi-line address from valor9 to valor13 instead of c.
            Case "DireccionToda" : c = f
            Case "Departamento--------" : c = DBText(Pagos, "PDepartamento")
            Case "Proyecto------------" : c = DBText(Pagos, "pProyecto")
            Case "Categoría-----------" : c = DBText(Pagos, "pCategoria")
            ' The total amount is spelled out in words by CantToPalabra. An "#Error#" result is
            ' blanked, so the empty check skips the field and no error text reaches the cheque.
            Case "Cantidad Alfabética" : b = DBText(Pagos, "pPagTotal") : c = CantToPalabra(b) : If c = "#Error#" Then c = ""
            Case "Porciento-----------" : c = DBText(Pagos, "pCanPorApl")
            ' Prints the payment total with two decimals, using the current culture's grouping. An
            ' amount of 0 prints "0.00", which the zero check further down suppresses because this
            ' label starts with a digit.
            Case "100,000.cn" : c = FormatNumber(DBNum(Pagos, "pPagTotal"), 2)
            Case "FechaNom"
                ' Removes slashes and dashes from the date typed on ImprimirCkComp so that both
                ' separators are accepted. ParseExact then needs exactly eight digits in month,
                ' day, year order: an unpadded month or day leaves fewer digits and throws a
                ' FormatException out of this method.
                Dim fechaTexto As String = Replace(Replace(Trim(ImprimirCkComp.mbFecha.Text), "/", ""), "-", "")
                c = Date.ParseExact(fechaTexto, "MMddyyyy", System.Globalization.CultureInfo.InvariantCulture).ToString("MM/dd/yyyy")
            ' FormatFecha reformats the stored payment date. The literal caption is put in front
            ' because the template label itself is replaced.
            Case "Período Termina en mm/dd/yy" : c = "Período Termina en " & FormatFecha(DBText(Pagos, "pFechaPag"))
            ' The cheque date is always the day of printing, not the payment date stored in the
            ' row.
            Case "Fecha Ck" : c = Format(Today, "MM/dd/yyyy")
            ' Each pair of hour-type labels reads the same column. The short numeric label prints
            ' the raw stored text, and the long label prints its caption plus that text, with no
            ' number formatting in either case.
            Case "001.00000" : c = DBText(Pagos, "pTipoHra1")
            Case "Tipo p/Hora 1--: 001.00000" : c = "Tipo p/Hora 1--: " & DBText(Pagos, "pTipoHra1")
            Case "001.0000a" : c = DBText(Pagos, "pTipoHra2")
            Case "Tipo p/Hora 1--: 001.0000a" : c = "Tipo p/Hora 1--: " & DBText(Pagos, "pTipoHra2")
            Case "002.00000" : c = DBText(Pagos, "pTipoHra3")
            Case "Tipo p/Hora 2--: 002.00000" : c = "Tipo p/Hora 2--: " & DBText(Pagos, "pTipoHra3")
            Case "002.0000a" : c = DBText(Pagos, "pTipoHra4")
            Case "Tipo p/Hora 2--: 002.0000a" : c = "Tipo p/Hora 2--: " & DBText(Pagos, "pTipoHra4")
            Case "003.0000" : c = DBText(Pagos, "pTipoHra5")
            Case "Tipo p/Hora 3--: 003.00000" : c = "Tipo p/Hora 3--:" & DBText(Pagos, "pTipoHra5")
            Case "003.0000a" : c = DBText(Pagos, "pTipoHra6")
            Case "Tipo p/Hora 3--: 003.00000a" : c = "Tipo p/Hora 3--:" & DBText(Pagos, "pTipoHra6")
            ' The stored cheque number is kept in b as well as in c. The print step below tests b
            ' to choose between printing the stored number and assigning a new one.
            Case "Num Ck" : b = DBText(Pagos, "pNumeroCk") : c = b
            ' The hour counts and the per-hour totals are copied as text without reformatting, so
            ' they print exactly as stored. A stored "0" is still suppressed on the numeric
            ' labels.
            Case "120.00hs" : c = DBText(Pagos, "pHrsSencA")
            Case "Horas Sencillas----: 120.00" : c = "Horas Sencillas----: " & DBText(Pagos, "pHrsSencA")
            Case "120.0hs1" : c = DBText(Pagos, "pHrsSencB")
            Case "Horas Sencillas1---: 120.00" : c = "Horas Sencillas1---: " & DBText(Pagos, "pHrsSencB")
            Case "240.00hd" : c = DBText(Pagos, "pHrsDoblA")
            Case "Horas Dobles------: 130.00" : c = "Horas Dobles------: " & DBText(Pagos, "pHrsDoblA")
            Case "240.0hd1" : c = DBText(Pagos, "pHrsDoblB")
            Case "Horas Dobles1-----: 130.00" : c = "Horas Dobles1-----: " & DBText(Pagos, "pHrsDoblB")
            Case "140.00t½" : c = DBText(Pagos, "pHrsTMeA")
            Case "Horas Tiempo ½--: 140.00" : c = "Horas Tiempo ½--: " & DBText(Pagos, "pHrsTMeA")
            Case "140.0t½1" : c = DBText(Pagos, "pHrsTMeB")
            Case "Horas Tiempo ½-1: 140.00" : c = "Horas Tiempo ½-1: " & DBText(Pagos, "pHrsTMeB")
            Case "100,000.ts" : c = DBText(Pagos, "pTotSenA")
            Case "Total Sencillo----$100,000.00" : c = "Total Sencillo----$" & DBText(Pagos, "pTotSenA")
            Case "100,00.ts1" : c = DBText(Pagos, "pTotSenB")
            Case "Total Sencillo1---$100,000.00" : c = "Total Sencillo1---$" & DBText(Pagos, "pTotSenB")
            Case "100,000.td" : c = DBText(Pagos, "pTotDobA")
            Case "Total Doble-------$200,000.00" : c = "Total Doble-------$" & DBText(Pagos, "pTotDobA")
            Case "100,00.td1" : c = DBText(Pagos, "pTotDobB")
            Case "Total Doble1------$200,000.00" : c = "Total Doble1------$" & DBText(Pagos, "pTotDobB")
            Case "100,000.t½" : c = DBText(Pagos, "pTotTMeA")
            Case "Total Tiempo ½--$150,000.00" : c = "Total Tiempo ½--$" & DBText(Pagos, "pTotTMeA")
            Case "100,00.t½1" : c = DBText(Pagos, "pTotTMeB")
            Case "Total Tiempo ½-1$150,000.00" : c = "Total Tiempo ½-1$" & DBText(Pagos, "pTotTMeB")
            Case "100,000.tph" : c = DBText(Pagos, "pTotPHora")
            Case "Total Por Hora--$150,000.00" : c = "Total Por Hora--$" & DBText(Pagos, "pTotPHora")

            ' For each income category, the short numeric label prints only the amount with two
            ' decimals, and the long label prints a caption plus the amount. Because a long label
            ' starts with a letter, it prints even when the amount is 0.00.
            Case "100,000.sp" : c = FormatNumber(DBNum(Pagos, "pTServPres"), 2)
            Case "Serv Prestados ----$100,000.00" : c = "Serv Prestados ---- " & FormatNumber(DBNum(Pagos, "pTServPres"), 2)
            Case "100,000.spc" : c = FormatNumber(DBNum(Pagos, "pSPresCorp"), 2)
            Case "Serv Prest Corp---$100,000.00" : c = "Serv Prest Corp----" & " " & FormatNumber(DBNum(Pagos, "pSPresCorp"), 2)
            Case "100,000.co" : c = FormatNumber(DBNum(Pagos, "pComision"), 2)
            Case "Comisiones--------$100,000.00" : c = "Comisiones---------- " & FormatNumber(DBNum(Pagos, "pComision"), 2)
            Case "100,000.ren" : c = FormatNumber(DBNum(Pagos, "pRenta"), 2)
            Case "Rentas--------------$100,000.00" : c = "Rentas-------------- " & FormatNumber(DBNum(Pagos, "pRenta"), 2)
            Case "100,000Dso" : c = FormatNumber(DBNum(Pagos, "pDistSocie"), 2)
            Case "Distr Sociedades-$100,000.00" : c = "Distr Sociedades- " & FormatNumber(DBNum(Pagos, "pDistSocie"), 2)
            Case "100,000.dv" : c = FormatNumber(DBNum(Pagos, "pDividendos"), 2)
            Case "Dividendos---------$100,000.00" : c = "Dividendos--------- " & FormatNumber(DBNum(Pagos, "pDividendos"), 2)
            Case "100,000Opa" : c = FormatNumber(DBNum(Pagos, "pOtrosPagos"), 2)
            Case "Otros Pagos-------$100,000.00" : c = "Otros Pagos------- " & FormatNumber(DBNum(Pagos, "pOtrosPagos"), 2)
            Case "100,000.rbr" : c = FormatNumber(DBNum(Pagos, "pReditoBruto"), 2)
            Case "Redito Bruto------$100,000.00" : c = "Redito Bruto-------" & FormatNumber(DBNum(Pagos, "pReditoBruto"), 2)
            Case "100,000Epe" : c = FormatNumber(DBNum(Pagos, "pEspectaculos"), 2)
            Case "Espectáculos------$100,000.00" : c = "Espectáculos------ " & FormatNumber(DBNum(Pagos, "pEspectaculos"), 2)
            Case "100,000Vpr" : c = FormatNumber(DBNum(Pagos, "pVentaPropi"), 2)
            Case "Venta Propiedad---$100,000.00" : c = "Venta Propiedad--- " & FormatNumber(DBNum(Pagos, "pVentaPropi"), 2)
            Case "100,000reg" : c = FormatNumber(DBNum(Pagos, "pRegalias"), 2)
            Case "Regalías----------$100,000.00" : c = "Regalías---------- " & FormatNumber(DBNum(Pagos, "pRegalias"), 2)
            Case "100,000135" : c = FormatNumber(DBNum(Pagos, "pRegalias135"), 2)
            Case "Regalías Ley 135--$100,000.00" : c = "Regalías Ley 135-- " & FormatNumber(DBNum(Pagos, "pRegalias135"), 2)
            Case "100,000.pin" : c = FormatNumber(DBNum(Pagos, "pPagIndem"), 2)
            Case "Pag Indemnización-$100,000.00" : c = "Pag Indemnización- " & FormatNumber(DBNum(Pagos, "pPagIndem"), 2)
            Case "100,000F08" : c = FormatNumber(DBNum(Pagos, "pDivFoLey8"), 2)
            Case "Div Fomento Ley 8--$100,000.00" : c = "Div Fomento Ley 8-- " & FormatNumber(DBNum(Pagos, "pDivFoLey8"), 2)
            Case "100,000305" : c = FormatNumber(DBNum(Pagos, "pInt102305"), 2)
            Case "Inter Sec 1023.05-$100,000.00" : c = "Inter Sec 1023.05- " & FormatNumber(DBNum(Pagos, "pInt102305"), 2)
            Case "100,000230" : c = FormatNumber(DBNum(Pagos, "pInt102304"), 2)
            Case "Inter Sec 1023.04-$100,000.00" : c = "Inter Sec 1023.04- " & FormatNumber(DBNum(Pagos, "pInt102304"), 2)
            Case "100,000Rqd" : c = FormatNumber(DBNum(Pagos, "pRemEqDep"), 2)
            Case "Remun Eq. Deports-$100,000.00" : c = "Remun Eq. Deports- " & FormatNumber(DBNum(Pagos, "pRemEqDep"), 2)
            Case "100,000Dpp" : c = FormatNumber(DBNum(Pagos, "pDistPlnPen"), 2)
            Case "Dt Plan Pensiones-$100,000.00" : c = "Dt Plan Pensiones- " & FormatNumber(DBNum(Pagos, "pDistPlnPen"), 2)
            Case "100,000Sjo" : c = FormatNumber(DBNum(Pagos, "pSalarJorn"), 2)
            Case "Salarios Jornales---$100,000.00" : c = "Salarios Jornales--- " & FormatNumber(DBNum(Pagos, "pSalarJorn"), 2)
            ' Premiums, telecommunications and advertising are printed here but are not part of
            ' the valCal1 total computed above.
            Case "100,000Pse" : c = FormatNumber(DBNum(Pagos, "pPrimaSeg"), 2)
            Case "Prima Seg Pag----$100,000.00" : c = "Prima Seg Pagados--- " & FormatNumber(DBNum(Pagos, "pPrimaSeg"), 2)
            Case "100,000Ste" : c = FormatNumber(DBNum(Pagos, "pTelecomu"), 2)
            Case "Telecomunica-----$100,000.00" : c = "Telecomunicaciones-- " & FormatNumber(DBNum(Pagos, "pTelecomu"), 2)
            Case "100,000Anu" : c = FormatNumber(DBNum(Pagos, "pAnuncios"), 2)
            Case "Anuncios Pag-----$100,000.00" : c = "Anuncios------------ " & FormatNumber(DBNum(Pagos, "pAnuncios"), 2)
            Case "100,000D21" : c = FormatNumber(DBNum(Pagos, "pDiv106211"), 2)
            Case "Div Ley 1062.11--$100,000.00" : c = "Div Ley 1062.11-- " & FormatNumber(DBNum(Pagos, "pDiv106211"), 2)
            Case "100,000D08" : c = FormatNumber(DBNum(Pagos, "pDiv106208"), 2)
            Case "Div Ley 1062.08--$100,000.00" : c = "Div Ley 1062.08-- " & FormatNumber(DBNum(Pagos, "pDiv106208"), 2)
            Case "100,000D25" : c = FormatNumber(DBNum(Pagos, "pDiv102325"), 2)
            Case "Div Ley 1023.25--$100,000.00" : c = "Div Ley 1023.25-- " & FormatNumber(DBNum(Pagos, "pDiv102325"), 2)
            Case "100,000D01" : c = FormatNumber(DBNum(Pagos, "pDiv1112"), 2)
            Case "Div Ley 1112.01--$100,000.00" : c = "Div Ley 1112.01-- " & FormatNumber(DBNum(Pagos, "pDiv1112"), 2)
            Case "100,000CDe" : c = FormatNumber(DBNum(Pagos, "pConDeuda"), 2)
            Case "Condonación Deuda--$100,000.00" : c = "Cdonación Deuda-- " & FormatNumber(DBNum(Pagos, "pConDeuda"), 2)
            ' Shows the retention percentage with no decimals next to the retained total. For
            ' example, valor5 "10" and valCal6 150 print "Porc 10% --- 150.00".
            Case "100,000Cpa" : c = "Porc " & FormatNumber(Val(SafeText(valor5)), 0) & "% --- " & FormatNumber(valCal6, 2)
            Case "Cant Porc Aplcdo-$100,000.00" : c = "Porc Retenido (10% o S/Pago): " & FormatNumber(valCal6, 2)
            Case "100,00.Df1" : c = FormatNumber(DBNum(Pagos, "pDedFij1"), 2)
            Case "Deducción Fija 1--$100,000.00" : c = "Deducción Fija 1-- " & FormatNumber(DBNum(Pagos, "pDedFij1"), 2)
            Case "100,00.Df2" : c = FormatNumber(DBNum(Pagos, "pDedFij2"), 2)
            Case "Deducción Fija 2--$100,000.00" : c = "Deducción Fija 2-- " & FormatNumber(DBNum(Pagos, "pDedFij2"), 2)
            Case "100,00.Df3" : c = FormatNumber(DBNum(Pagos, "pDedFij3"), 2)
            Case "Deducción Fija 3--$100,000.00" : c = "Deducción Fija 3-- " & FormatNumber(DBNum(Pagos, "pDedFij3"), 2)
            Case "100,00.Df4" : c = FormatNumber(DBNum(Pagos, "pDedFij4"), 2)
            Case "Deducción Fija 4--$100,000.00" : c = "Deducción Fija 4-- " & FormatNumber(DBNum(Pagos, "pDedFij4"), 2)
            Case "100,00.PA1" : c = FormatNumber(DBNum(Pagos, "pPagAdic1"), 2)
            Case "Pago Adicional 1--$100,000.00" : c = "Pago Adicional 1-- " & FormatNumber(DBNum(Pagos, "pPagAdic1"), 2)
            Case "100,00.PA2" : c = FormatNumber(DBNum(Pagos, "pPagAdic2"), 2)
            Case "Pago Adicional 2--$100,000.00" : c = "Pago Adicional 2-- " & FormatNumber(DBNum(Pagos, "pPagAdic2"), 2)
            Case "100,00.PA3" : c = FormatNumber(DBNum(Pagos, "pPagAdic3"), 2)
            Case "Pago Adicional 3--$100,000.00" : c = "Pago Adicional 3-- " & FormatNumber(DBNum(Pagos, "pPagAdic3"), 2)
            Case "100,00.PA4" : c = FormatNumber(DBNum(Pagos, "pPagAdic4"), 2)
            Case "Pago Adicional 4--$100,000.00" : c = "Pago Adicional 4-- " & FormatNumber(DBNum(Pagos, "pPagAdic4"), 2)
            ' Adds the four fixed deductions and prints the sum with two decimals. Columns that
            ' are empty add nothing.
            Case "100,00.tdf" : c = FormatNumber(DBNum(Pagos, "pDedFij1") + DBNum(Pagos, "pDedFij2") + DBNum(Pagos, "pDedFij3") + DBNum(Pagos, "pDedFij4"), 2)
            ' Same four-way sum for the additional payments. Like the deductions, this amount is
            ' not taken out of valCal1.
            Case "100,00.tpa" : c = FormatNumber(DBNum(Pagos, "pPagAdic1") + DBNum(Pagos, "pPagAdic2") + DBNum(Pagos, "pPagAdic3") + DBNum(Pagos, "pPagAdic4"), 2)
            Case "Comentario Adicional" : c = DBText(Pagos, "pComAdic")
            Case "Comentario Ded Fija 1" : c = DBText(Pagos, "pDFiCom1")
            Case "Comentario Ded Fija 2" : c = DBText(Pagos, "pDFiCom2")
            Case "Comentario Ded Fija 3" : c = DBText(Pagos, "pDFiCom3")
            Case "Comentario Ded Fija 4" : c = DBText(Pagos, "pDFiCom4")
            Case "Comentario Pago Adic 1" : c = DBText(Pagos, "pComPAdi1")
            Case "Comentario Pago Adic 2" : c = DBText(Pagos, "pComPAdi2")
            Case "Comentario Pago Adic 3" : c = DBText(Pagos, "pComPAdi3")
            Case "Comentario Pago Adic 4" : c = DBText(Pagos, "pComPAdi4")

            ' Prints the gross total cached during the first call for this payment. It is stale if
            ' Yai was not cleared before this payment.
            Case "100,000.Tp" : c = FormatNumber(valCal1, 2)
            Case "Total de Pagos----$100,000.00" : c = "Total de Pagos---- " & FormatNumber(valCal1, 2)
            ' Subtracts the applied amount pCanPorApl from the gross total. For example, 1000
            ' minus 100 prints 900. No digit count is passed here, so FormatNumber uses the
            ' regional default for decimals.
            Case "100,000Pad" : c = FormatNumber(CDbl(valCal1) - DBNum(Pagos, "pCanPorApl"))
            ' The long label also stores the result in valCal5. That value is set only when this
            ' label is printed, so any use of valCal5 depends on this field being on the template
            ' and being reached first.
            Case "Pag antes Ded-----$100,000.00" : valCal5 = CDec(CDbl(valCal1) - DBNum(Pagos, "pCanPorApl")) : c = "Pag antes Ded----- " & FormatNumber(valCal5, 2)

                '* Retenidos *
            Case "100,00.eel" : c = FormatNumber(DBNum(Pagos, "pEnergiaEle"))
            Case "Energía Eléctrica-$100,000.00" : c = "Energía Eléctrica- " & FormatNumber(DBNum(Pagos, "pEnergiaEle"), 2)
            ' These short numeric labels call FormatNumber with no digit count, so their decimals
            ' follow the regional default, while their long-label partners force two decimals.
            Case "100,00.aal" : c = FormatNumber(DBNum(Pagos, "pAguaAlcant"))
            Case "Agua y Alcantari--$100,000.00" : c = "Agua y Alctarilla- " & FormatNumber(DBNum(Pagos, "pAguaAlcant"), 2)
            Case "100,00.cdc" : c = FormatNumber(DBNum(Pagos, "pCuotasCole"))
            Case "Cuota Colgiación--$100,000.00" : c = "Cuota Colegiación- " & FormatNumber(DBNum(Pagos, "pCuotasCole"), 2)
            Case "100,00.ecp" : c = FormatNumber(DBNum(Pagos, "pEducProfOf"))
            Case "Ed Cont Prof Ofi--$100,000.00" : c = "Ed Conti Prof Ofi- " & FormatNumber(DBNum(Pagos, "pEducProfOf"), 2)
            Case "100,00.cma" : c = FormatNumber(DBNum(Pagos, "pMantAsocCo"))
            Case "Cuota Mant Condo--$100,000.00" : c = "Cuota Mant Condom- " & FormatNumber(DBNum(Pagos, "pMantAsocCo"), 2)
            Case "100,00.dsb" : c = FormatNumber(DBNum(Pagos, "pDivPrefe6B"))
            Case "Div Su Tsa Pref B-$100,000.00" : c = "Div Suj Tas Prf B- " & FormatNumber(DBNum(Pagos, "pDivPrefe6B"), 2)
            Case "100,00.dsc" : c = FormatNumber(DBNum(Pagos, "pDivPrefe6C"))
            Case "Div Su Tsa Pref C-$100,000.00" : c = "Div Suj Tas Prf C- " & FormatNumber(DBNum(Pagos, "pDivPrefe6C"), 2)
            Case "100,00.d15" : c = FormatNumber(DBNum(Pagos, "pDiviSuj15p"))
            Case "Div Sujetos 15%---$100,000.00" : c = "Div Sujetos a 15%- " & FormatNumber(DBNum(Pagos, "pDiviSuj15p"), 2)
            Case "100,00.ds1" : c = FormatNumber(DBNum(Pagos, "pDivLey1417"))
            Case "Div Ley 14-2017---$100,000.00" : c = "Div Ley 14-2017--- " & FormatNumber(DBNum(Pagos, "pDivLey1417"), 2)
            Case "100,00.sci" : c = FormatNumber(DBNum(Pagos, "pContrIndep"))
            Case "S.Pres C Indepen--$100,000.00" : c = "S.Pres Cont Indep- " & FormatNumber(DBNum(Pagos, "pContrIndep"), 2)
            Case "100,00.nsr" : c = FormatNumber(DBNum(Pagos, "pNoSujaReta"))
            Case "Pag No Suj Reten--$100,000.00" : c = "Pago No Suj Reten- " & FormatNumber(DBNum(Pagos, "pNoSujaReta"), 2)
            Case "100,00.nfp" : c = FormatNumber(DBNum(Pagos, "pNoSujaRetb"))
            Case "Pag NoSuj Fra PR-$100,000.00" : c = "Pag No Suj Fra PR- " & FormatNumber(DBNum(Pagos, "pNoSujaRetb"), 2)
            Case "100,00.noi" : c = FormatNumber(DBNum(Pagos, "pOtrosInter"))
            Case "Otros Intereses--$100,000.00" : c = "Otros Intereses--- " & FormatNumber(DBNum(Pagos, "pOtrosInter"), 2)
            Case "100,00.hvt" : c = FormatNumber(DBNum(Pagos, "pHerramient"))
            Case "Herramientas Vir-$100,000.00" : c = "Herramientas Virt- " & FormatNumber(DBNum(Pagos, "pHerramient"), 2)

                '****************************************************
            Case "Compañía" : c = SafeText(FilesDef.UC(0))
            ' v receives the subcontractor code just before GetAndPrintTotales is called. c stays
            ' empty, so the method leaves at the empty check once that call returns.
            Case "Totales Fecha (YTD)" : v = DBText(Pagos, "codigo") : GetAndPrintTotales()
        End Select
        ' Nothing is printed for an unmatched label, an empty value or a blanked word conversion,
        ' and Pas is left unchanged; a check number field with no stored number goes on to get one.
        If SafeText(c) = "" AndAlso f <> "Num Ck" Then Exit Sub
        ' Suppresses zero amounts only on labels that start with a digit. For example,
        ' "100,000.sp" with 0 gives "0.00", whose Val is 0, so it is skipped. "1,234.00" passes
        ' because Val stops at the comma and reads 1, and "0.50" passes with a Val of 0.5.
        If SafeText(f).Length > 0 AndAlso Char.IsDigit(SafeText(f)(0)) AndAlso IsNumeric(c) AndAlso Val(SafeText(c)) = 0 Then Exit Sub

        ' Pas is set only after a field has passed both skip checks, so it shows that this call
        ' reached the printing step.
        Pas = True
        With Imprimir
            ' The address marker prints up to three lines. The first line, from valor9, is printed
            ' at the current cuy even when empty. Each later line moves cuy down 12 only when it
            ' has text, so blank lines leave no gap, and cuy stays advanced after the field.
            If c = "DireccionToda" Then
                b = SafeText(valor9) : .PrintText() : x = 12
                b = SafeText(valor10) : If b <> "" Then cuy += x : .PrintText()
                ' City, state and postal parts are joined with spaces and trimmed. When all three
                ' are empty, the third line is skipped entirely.
                b = Trim(SafeText(valor11) & " " & SafeText(valor12) & " " & SafeText(valor13))
                If b <> "" Then cuy += x : .PrintText()
            Else
                ' For the cheque-number field, the number stored in the row is printed when one
                ' exists, from the b saved in the Select. Otherwise the next number is taken from
                ' valor7.
                If f = "Num Ck" Then
                    If Trim(SafeText(b)) <> "" Then
                        .PrintText()
                    Else
                        ' The new number comes from valor7 and is printed. valx must hold this
                        ' payment's pID before saveNumCkAlContratado runs, so the number is stored
                        ' against the right record. valor7 is then incremented, so for example
                        ' 1045 is printed and the next cheque gets 1046.
                        b = SafeText(valor7) : .PrintText() : valx = DBNum(Pagos, "pID") : saveNumCkAlContratado() : Pagos("pNumeroCk") = b : valor7 = Val(SafeText(valor7)) + 1
                    End If
                End If
                ' Every non-address field ends here: c is moved into b, which is the text handed
                ' to PrintText.
                b = SafeText(c) : .PrintText()
            End If
        End With
    End Sub

End Module
