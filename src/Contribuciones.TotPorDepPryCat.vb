Imports System.Data.SqlClient
Imports System.Data.SqlServerCe

Partial Public Class Contribuciones
    Inherits System.Windows.Forms.Form

    Private Sub ProcesarTotPorDepPryCat()

        ' Runs before any field is assigned from the reader, so if the reader gives no row the
        ' totals keep whatever these calls left in them.
        Call ClearTotales()
        Call ClearRetencion()

        ' Only rows whose tTipo equals this exact text are summed; the value is placed inside
        ' single quotes in the SQL built below.
        valor6 = "&TOTAL"

        ' Takes the first six characters of valor8, four of year and two of month, as the
        ' inclusive lower bound: valor8 "201901" gives "201901", which Val turns into 201901 in
        ' the WHERE clause.
        valor1 = Mid(valor8, 1, 4) + Mid(valor8, 5, 2)

        Dim mes1 As Integer
        ' The upper bound is exclusive, so the month of valor9 is moved up by one instead of being
        ' used as is. Val reads characters five and six as a number, and month 12 becomes 13
        ' rather than rolling into the next year. This still works because tAnoMes is compared as
        ' a plain yyyyMM number: 201913 is above every month of 2019.
        mes1 = Val(Mid(valor9, 5, 2)) + 1

        ' Pads to two digits so the joined text stays six characters long. Month 8 in valor9 gives
        ' mes1 9 and then "09"; without the pad "20199" would compare as 20199, far below 201901.
        If mes1 < 10 Then
            ' Str puts a leading space before positive numbers, and Trim removes it before the
            ' zero is added.
            c = "0" + Trim(Str(mes1))
        Else
            c = mes1.ToString
        End If

        ' For example, valor8 "201901" and valor9 "201912" give valor1 "201901" and valor2
        ' "201913", so the query covers tAnoMes 201901 through 201912.
        valor2 = Mid(valor9, 1, 4) + c

        ' An aggregate with no GROUP BY returns exactly one row even when no row matches, and then
        ' every SUM is NULL. The aliases are the keys read back below, so renaming one needs the
        ' matching reader.Item change. Both bounds pass through Val, so only numbers reach the
        ' query text.
        sql = "SELECT SUM(tServPres) As TSPrest, SUM(tSPreCorp) AS TSPrestC, SUM(tComision) AS TComision, " &
              "SUM(tRenta) AS TRenta, SUM(tDividendos) As TDivi, SUM(TDistrSoc) As TDistSoci, SUM(tOtrosPagos) As TOtrPag, " &
              "SUM(tRedBruto) As TRedBruto, SUM(tPagosIndem) As TPagInd, SUM(TVentProp) As TVenProp, SUM(tRegalias) As TRegal, " &
              "SUM(tSalarJorn) As TSalJor, SUM(tEspectaculos) As TEspec, SUM(tRegalias135) As TRegal135, SUM(tInt102305) As TInt102305, " &
              "SUM(tInt102304) As TInt102304, SUM(tDivFoLey8) As TDivL8, SUM(tDPlanPen) As TDPlanPe, SUM(tRemEqDep) As TRemEqDep, " &
              "SUM(tPrimaSeg) As TPrimaSeg, SUM(tTelecomu) As TTelecomu, SUM(TAnuncios) As TAnuncios, " &
              "SUM(tServPresR) As TSPrestR, SUM(tSPreCorpR) As TSPrestCR, SUM(tComisionR) As TComisionR, " &
              "SUM(tRentaR) As TRentaR, SUM(tDividendosR) As TDiviR, SUM(TDistrSocR) As TDistSociR, SUM(tOtrosPagosR) As TOtrPagR, " &
              "SUM(tRedBrutoR) As TRedBrutoR, SUM(tPagosIndemR) As TPagIndR, SUM(TVentPropR) As TVenPropR, SUM(tRegaliasR) As TRegalR, " &
              "SUM(tSalarJornR) As TSalJorR, SUM(tEspectaculosR) As TEspecR, " &
              "SUM(tRegalias135R) As TRegal135R, SUM(tInt102305R) As TInt102305R, SUM(tInt102304R) As TInt102304R, SUM(tDivFoLey8R) As TDivL8R, " &
              "SUM(tDPlanPenR) As TDPlanPeR, SUM(tRemEqDepR) As TRemEqDepR, " &
              "SUM(tTotPagAd1) As TPagoAdic1, SUM(tTotPagAd2) As TPagoAdic2, SUM(tTotPagAd3) As TPagoAdic3, SUM(tTotPagAd4) As TPagoAdic4, " &
              "SUM(tTotDFija1) As TDF1, SUM(tTotDFija2) As TDF2, SUM(tTotDFija3) As TDF3, SUM(tTotDFija4) As TDF4, " &
              "SUM(TDiv102325) As TDiv102325, SUM(TDiv106211) As TDiv106211, SUM(TDiv106208) As TDiv106208, " &
              "SUM(TDiv102325R) As TDiv102325R, SUM(TDiv106211R) As TDiv106211R, SUM(TDiv106208R) As TDiv106208R, " &
              "SUM(tEnergiaEle) As TEnergiaEle, SUM(tAguaAlcant) As TAguaAlcant, SUM(tCuotasCole) As TCuotasCole, " &
              "SUM(tEducProfOf) As TEducProfOf, SUM(tMantAsocCo) As TMantAsocCo, " &
              "SUM(tDivPrefe6B) As TDivPrefe6B, SUM(tDivPrefe6C) As TDivPrefe6C, SUM(tDivLey1417) As TDivLey1417, " &
              "SUM(tDiviSuj15p) As TDiviSuj15p, SUM(tContrIndep) As TContrIndep, SUM(tNoSujaReta) As TNoSujaReta, SUM(tNoSujaRetb) As TNoSujaRetb, " &
              "SUM(tDiviSuj15pR) As TDiviSuj15pR, SUM(tDivPrefe6BR) As TDivPrefe6BR, SUM(tDivLey1417R) As TDivLey1417R, SUM(tContrIndepR) As TContrIndepR, " &
              "SUM(tDivPrefe6CR) As TDivPrefe6CR, " &
              "SUM(tOtrosInter) As tOtrosInter, SUM(THerramient) As tHerramient " &
              "FROM totales " &
              "WHERE tTipo='" & valor6 & "' AND tAnoMes >=" & Val(valor1) & " AND tAnoMes< " & Val(valor2)
        Dim constr As String
        ' The connection text comes from Database.GetMariaConString. Both Using blocks dispose the
        ' command and the connection even if the query or a read throws.
        constr = Database.GetMariaConString()
        Using conn As MySqlConnector.MySqlConnection = New MySqlConnector.MySqlConnection(constr)
            conn.Open()
            Using cmd As MySqlConnector.MySqlCommand = New MySqlConnector.MySqlCommand(sql, conn)
                ' reader is a form-level field, not a local, which is why it is closed explicitly
                ' before the Using blocks end.
                reader = cmd.ExecuteReader
                ' Read returns True for the single aggregate row. When no totales row matches,
                ' its sums are NULL and every total keeps the zero the clear calls above left.
                If reader.Read AndAlso Not IsDBNull(reader.Item("TSPrest")) Then

                    ' Every sum, with or without the R suffix, goes through Val, which yields a
                    ' Double.
                    TSPrest = Val(reader.Item("TSPrest"))
                    TSPrestR = Val(reader.Item("TSPrestR"))
                    TSPrestC = Val(reader.Item("TSPrestC"))
                    TSPrestCR = Val(reader.Item("TSPrestCR"))
                    TComision = Val(reader.Item("TComision"))
                    TComisionR = Val(reader.Item("TComisionR"))
                    TRenta = Val(reader.Item("TRenta"))
                    TRentaR = Val(reader.Item("TRentaR"))
                    TDiv = Val(reader.Item("TDivi"))
                    TDivR = Val(reader.Item("TDiviR"))
                    TDistSoci = Val(reader.Item("TDistSoci"))
                    TDistSociR = Val(reader.Item("TDistSociR"))
                    TOtrPag = Val(reader.Item("TOtrPag"))
                    TOtrPagR = Val(reader.Item("TOtrPagR"))
                    TRedBruto = Val(reader.Item("TRedBruto"))
                    TRedBrutoR = Val(reader.Item("TRedBrutoR"))
                    TPagInd = Val(reader.Item("TPagInd"))
                    TPagIndR = Val(reader.Item("TPagIndR"))
                    TVenProp = Val(reader.Item("TVenProp"))
                    TVenPropR = Val(reader.Item("TVenPropR"))
                    TRegal = Val(reader.Item("TRegal"))
                    TRegalR = Val(reader.Item("TRegalR"))
                    TSalJor = Val(reader.Item("TSalJor"))
                    TSalJorR = Val(reader.Item("TSalJorR"))
                    TEspec = Val(reader.Item("TEspec"))
                    TEspecR = Val(reader.Item("TEspecR"))
                    TRegal135 = Val(reader.Item("TRegal135"))
                    TRegal135R = Val(reader.Item("TRegal135R"))
                    TInt102305 = Val(reader.Item("TInt102305"))
                    TInt102305R = Val(reader.Item("TInt102305R"))
                    TInt102304 = Val(reader.Item("TInt102304"))
                    TInt102304R = Val(reader.Item("TInt102304R"))
                    TDivL8 = Val(reader.Item("TDivL8"))
                    TDivL8R = Val(reader.Item("TDivL8R"))
                    TDPlanPen = Val(reader.Item("TDPlanPe"))
                    TDPlanPenR = Val(reader.Item("TDPlanPeR"))
                    TRemEqDep = Val(reader.Item("TRemEqDep"))
                    TRemEqDepR = Val(reader.Item("TRemEqDepR"))
                    ' The four additional-payment sums feed valCal2 and rows 41 to 44; the four
                    ' TDF sums below feed valCal3 and rows 47 to 50.
                    TPagoAdic1 = Val(reader.Item("TPagoAdic1"))
                    TPagoAdic2 = Val(reader.Item("TPagoAdic2"))
                    TPagoAdic3 = Val(reader.Item("TPagoAdic3"))
                    TPagoAdic4 = Val(reader.Item("TPagoAdic4"))
                    TDF1 = Val(reader.Item("TDF1"))
                    TDF2 = Val(reader.Item("TDF2"))
                    TDF3 = Val(reader.Item("TDF3"))
                    TDF4 = Val(reader.Item("TDF4"))
                    TDiv102325 = Val(reader.Item("TDiv102325"))
                    TDiv102325R = Val(reader.Item("TDiv102325R"))
                    TDiv106211 = Val(reader.Item("TDiv106211"))
                    TDiv106211R = Val(reader.Item("TDiv106211R"))
                    TDiv106208 = Val(reader.Item("TDiv106208"))
                    TDiv106208R = Val(reader.Item("TDiv106208R"))
                    TPrimaSeg = Val(reader.Item("TPrimaSeg"))
                    TTelecomu = Val(reader.Item("TTelecomu"))
                    TAnuncios = Val(reader.Item("TAnuncios"))
                    TEnergiaEle = Val(reader.Item("tEnergiaEle"))
                    TAguaAlcant = Val(reader.Item("tAguaAlcant"))
                    TCuotasCole = Val(reader.Item("tCuotasCole"))
                    TEducProfOf = Val(reader.Item("tEducProfOf"))
                    TMantAsocCo = Val(reader.Item("tMantAsocCo"))
                    TDivLey1417 = Val(reader.Item("tDivLey1417"))
                    TDiviSuj15p = Val(reader.Item("tDiviSuj15p"))
                    TContrIndep = Val(reader.Item("tContrIndep"))
                    TDivPrefe6B = Val(reader.Item("tDivPrefe6B"))
                    TDivPrefe6C = Val(reader.Item("tDivPrefe6C"))
                    TNoSujaReta = Val(reader.Item("tNoSujaReta"))
                    TNoSujaRetb = Val(reader.Item("tNoSujaRetb"))
                    TOtrosInter = Val(reader.Item("tOtrosInter"))
                    THerramient = Val(reader.Item("tHerramient"))


                    'en retención para  el 7%
                    TDivLey1417R = Val(reader.Item("tDivLey1417R"))
                    ' These withholding sums are read after the other values, but they are still
                    ' added into valCal1 and shown in rows 31 to 35 of whichever withholding
                    ' column is written.
                    TDiviSuj15pR = Val(reader.Item("tDiviSuj15pR"))
                    TContrIndepR = Val(reader.Item("tContrIndepR"))
                    TDivPrefe6BR = Val(reader.Item("tDivPrefe6BR"))
                    TDivPrefe6CR = Val(reader.Item("tDivPrefe6CR"))


                End If
                ' Closed here, before the End Using lines dispose the command and connection it
                ' reads from.
                reader.Close()
            End Using
        End Using

        ' valcal is the category total shown in row 40 of the value column.
        valcal = TSPrest + TSPrestC + TComision + TRenta + TDiv +
                 TDistSoci + TOtrPag + TRedBruto + TPagInd + TVenProp + TRegal + TSalJor + TEspec + TRegal135 + TInt102305 +
                 TInt102304 + TDivL8 + TDPlanPen + TRemEqDep + TDiv102325 + TDiv106211 + TDiv106208 + TPrimaSeg + TTelecomu + TAnuncios +
                 TEnergiaEle + TAguaAlcant + TCuotasCole + TEducProfOf + TMantAsocCo + TDivPrefe6B + TDivPrefe6C + TDivLey1417 + TDiviSuj15p +
                 TContrIndep + TNoSujaReta + TNoSujaRetb + TOtrosInter + THerramient

        ' valCal1 adds up every withholding sum, including the five read last, and is the figure
        ' used for the withholding total and for the net after withholding.
        valCal1 = TSPrestR + TSPrestCR + TComisionR + TRentaR + TDivR +
                  TDistSociR + TOtrPagR + TRedBrutoR + TPagIndR + TVenPropR + TRegalR + TSalJorR + TEspecR + TRegal135R + TInt102305R +
                  TInt102304R + TDivL8R + TDPlanPenR + TRemEqDepR + TDiviSuj15pR + TDivPrefe6BR + TDivLey1417R + TContrIndepR + TDivPrefe6CR

        ' Additional payments (valCal2) are added to the category total, and fixed deductions
        ' (valCal3) are subtracted after that.
        valCal2 = TPagoAdic1 + TPagoAdic2 + TPagoAdic3 + TPagoAdic4
        valCal3 = TDF1 + TDF2 + TDF3 + TDF4

        valCal4 = valcal + valCal2
        ' Example: valcal 10,000, valCal2 500 and valCal3 300 give valCal4 10,500 in row 46 and
        ' valCal5 10,200 in row 52.
        valCal5 = valCal4 - valCal3


        ' Moves valor12 one step: 1 to A, A to B, B to C, C to D. The tests run from the highest
        ' letter down so each value moves only once. Checking "1" first would make it "A", and the
        ' next test would push it on to "B" and then further to "D". Any other value is left as it
        ' is and used as the column key unchanged.
        If valor12 = "C" Then valor12 = "D"
        If valor12 = "B" Then valor12 = "C"
        If valor12 = "A" Then valor12 = "B"
        If valor12 = "1" Then valor12 = "A"


        ' Row 0 takes TTemp unformatted. Rows 1 to 39 each hold one category, and rows 40 to 52
        ' hold the totals. valor12 must match a column key of band 0, and the withholding columns
        ' below are keyed by the same letter with a prefix.
        ug1.Rows(0).Cells(valor12).Value = TTemp
        ' FormatNumber uses two decimals, and TriState.True keeps the leading digit, so 0.5 shows
        ' as "0.50"; the group separators follow the regional settings.
        ug1.Rows(1).Cells(valor12).Value = FormatNumber(TSPrest, 2, TriState.True)
        ug1.Rows(2).Cells(valor12).Value = FormatNumber(TSPrestC, 2, TriState.True)
        ug1.Rows(3).Cells(valor12).Value = FormatNumber(TComision, 2, TriState.True)
        ug1.Rows(4).Cells(valor12).Value = FormatNumber(TRenta, 2, TriState.True)
        ug1.Rows(5).Cells(valor12).Value = FormatNumber(TDiv, 2, TriState.True)
        ug1.Rows(6).Cells(valor12).Value = FormatNumber(TDistSoci, 2, TriState.True)
        ug1.Rows(7).Cells(valor12).Value = FormatNumber(TOtrPag, 2, TriState.True)
        ug1.Rows(8).Cells(valor12).Value = FormatNumber(TRedBruto, 2, TriState.True)
        ug1.Rows(9).Cells(valor12).Value = FormatNumber(TPagInd, 2, TriState.True)
        ug1.Rows(10).Cells(valor12).Value = FormatNumber(TVenProp, 2, TriState.True)
        ug1.Rows(11).Cells(valor12).Value = FormatNumber(TRegal, 2, TriState.True)
        ug1.Rows(12).Cells(valor12).Value = FormatNumber(TSalJor, 2, TriState.True)
        ug1.Rows(13).Cells(valor12).Value = FormatNumber(TEspec, 2, TriState.True)
        ug1.Rows(14).Cells(valor12).Value = FormatNumber(TRegal135, 2, TriState.True)
        ug1.Rows(15).Cells(valor12).Value = FormatNumber(TInt102305, 2, TriState.True)
        ug1.Rows(16).Cells(valor12).Value = FormatNumber(TInt102304, 2, TriState.True)
        ug1.Rows(17).Cells(valor12).Value = FormatNumber(TDivL8, 2, TriState.True)
        ug1.Rows(18).Cells(valor12).Value = FormatNumber(TDPlanPen, 2, TriState.True)
        ug1.Rows(19).Cells(valor12).Value = FormatNumber(TRemEqDep, 2, TriState.True)
        ug1.Rows(20).Cells(valor12).Value = FormatNumber(TDiv102325, 2, TriState.True)
        ug1.Rows(21).Cells(valor12).Value = FormatNumber(TDiv106211, 2, TriState.True)
        ug1.Rows(22).Cells(valor12).Value = FormatNumber(TDiv106208, 2, TriState.True)
        ug1.Rows(23).Cells(valor12).Value = FormatNumber(TPrimaSeg, 2, TriState.True)
        ug1.Rows(24).Cells(valor12).Value = FormatNumber(TTelecomu, 2, TriState.True)
        ug1.Rows(25).Cells(valor12).Value = FormatNumber(TAnuncios, 2, TriState.True)
        ug1.Rows(26).Cells(valor12).Value = FormatNumber(TEnergiaEle, 2, TriState.True)
        ug1.Rows(27).Cells(valor12).Value = FormatNumber(TAguaAlcant, 2, TriState.True)
        ug1.Rows(28).Cells(valor12).Value = FormatNumber(TCuotasCole, 2, TriState.True)
        ug1.Rows(29).Cells(valor12).Value = FormatNumber(TEducProfOf, 2, TriState.True)
        ug1.Rows(30).Cells(valor12).Value = FormatNumber(TMantAsocCo, 2, TriState.True)
        ug1.Rows(31).Cells(valor12).Value = FormatNumber(TDivLey1417, 2, TriState.True)
        ug1.Rows(32).Cells(valor12).Value = FormatNumber(TDiviSuj15p, 2, TriState.True)
        ug1.Rows(33).Cells(valor12).Value = FormatNumber(TContrIndep, 2, TriState.True)
        ug1.Rows(34).Cells(valor12).Value = FormatNumber(TDivPrefe6B, 2, TriState.True)
        ug1.Rows(35).Cells(valor12).Value = FormatNumber(TDivPrefe6C, 2, TriState.True)
        ug1.Rows(36).Cells(valor12).Value = FormatNumber(TNoSujaReta, 2, TriState.True)
        ug1.Rows(37).Cells(valor12).Value = FormatNumber(TNoSujaRetb, 2, TriState.True)
        ug1.Rows(38).Cells(valor12).Value = FormatNumber(TOtrosInter, 2, TriState.True)
        ug1.Rows(39).Cells(valor12).Value = FormatNumber(THerramient, 2, TriState.True)

        ' Row 40 is valcal, the sum of the category amounts.
        ug1.Rows(40).Cells(valor12).Value = FormatNumber(valcal, 2, TriState.True)

        ' Rows 41 to 44 hold the four additional payments, and row 45 holds their sum, valCal2.
        ug1.Rows(41).Cells(valor12).Value = FormatNumber(TPagoAdic1, 2, TriState.True)
        ug1.Rows(42).Cells(valor12).Value = FormatNumber(TPagoAdic2, 2, TriState.True)
        ug1.Rows(43).Cells(valor12).Value = FormatNumber(TPagoAdic3, 2, TriState.True)
        ug1.Rows(44).Cells(valor12).Value = FormatNumber(TPagoAdic4, 2, TriState.True)
        ug1.Rows(45).Cells(valor12).Value = FormatNumber(valCal2, 2, TriState.True)

        ' Row 46 is the category total plus the additional payments, before any fixed deduction is
        ' taken off.
        ug1.Rows(46).Cells(valor12).Value = FormatNumber(valCal4, 2, TriState.True)

        ' Rows 47 to 50 hold the four fixed deductions, and row 51 holds their sum, valCal3.
        ug1.Rows(47).Cells(valor12).Value = FormatNumber(TDF1, 2, TriState.True)
        ug1.Rows(48).Cells(valor12).Value = FormatNumber(TDF2, 2, TriState.True)
        ug1.Rows(49).Cells(valor12).Value = FormatNumber(TDF3, 2, TriState.True)
        ug1.Rows(50).Cells(valor12).Value = FormatNumber(TDF4, 2, TriState.True)
        ug1.Rows(51).Cells(valor12).Value = FormatNumber(valCal3, 2, TriState.True)

        ' Row 52 is the final net: category total plus additional payments minus fixed deductions.
        ug1.Rows(52).Cells(valor12).Value = FormatNumber(valCal5, 2, TriState.True)

        ' Column positions here are counted from i9 and are not derived from valor12. The caption
        ' goes on column i9+2, and column i9+3 gets its caption at the end of the method.
        ug1.DisplayLayout.Bands(0).Columns(i9 + 2).Header.Caption = "TOTAL FINAL"

        ' The two year tests do not overlap and together cover every year, so exactly one
        ' withholding column is filled for any AnoInUse: "10% de " or "7% de " followed by
        ' valor12.
        If AnoInUse >= 2019 Then
            '10% de
            ug1.Rows(0).Cells("10% de " & valor12).Value = ""
            ' Rows 1 to 19 carry the withholding sum for the category in the same row of the value
            ' column.
            ug1.Rows(1).Cells("10% de " & valor12).Value = FormatNumber(TSPrestR, 2, TriState.True)
            ug1.Rows(2).Cells("10% de " & valor12).Value = FormatNumber(TSPrestCR, 2, TriState.True)
            ug1.Rows(3).Cells("10% de " & valor12).Value = FormatNumber(TComisionR, 2, TriState.True)
            ug1.Rows(4).Cells("10% de " & valor12).Value = FormatNumber(TRentaR, 2, TriState.True)
            ug1.Rows(5).Cells("10% de " & valor12).Value = FormatNumber(TDivR, 2, TriState.True)
            ug1.Rows(6).Cells("10% de " & valor12).Value = FormatNumber(TDistSociR, 2, TriState.True)
            ug1.Rows(7).Cells("10% de " & valor12).Value = FormatNumber(TOtrPagR, 2, TriState.True)
            ug1.Rows(8).Cells("10% de " & valor12).Value = FormatNumber(TRedBrutoR, 2, TriState.True)
            ug1.Rows(9).Cells("10% de " & valor12).Value = FormatNumber(TPagIndR, 2, TriState.True)
            ug1.Rows(10).Cells("10% de " & valor12).Value = FormatNumber(TVenPropR, 2, TriState.True)
            ug1.Rows(11).Cells("10% de " & valor12).Value = FormatNumber(TRegalR, 2, TriState.True)
            ug1.Rows(12).Cells("10% de " & valor12).Value = FormatNumber(TSalJorR, 2, TriState.True)
            ug1.Rows(13).Cells("10% de " & valor12).Value = FormatNumber(TEspecR, 2, TriState.True)
            ug1.Rows(14).Cells("10% de " & valor12).Value = FormatNumber(TRegal135R, 2, TriState.True)
            ug1.Rows(15).Cells("10% de " & valor12).Value = FormatNumber(TInt102305R, 2, TriState.True)
            ug1.Rows(16).Cells("10% de " & valor12).Value = FormatNumber(TInt102304R, 2, TriState.True)
            ug1.Rows(17).Cells("10% de " & valor12).Value = FormatNumber(TDivL8R, 2, TriState.True)
            ug1.Rows(18).Cells("10% de " & valor12).Value = FormatNumber(TDPlanPenR, 2, TriState.True)
            ug1.Rows(19).Cells("10% de " & valor12).Value = FormatNumber(TRemEqDepR, 2, TriState.True)
            ' Rows 20 to 30 and 36 to 39 get the fixed text "0.00" rather than a value from a
            ' field, even where a withholding sum such as TDiv102325R was read.
            ug1.Rows(20).Cells("10% de " & valor12).Value = "0.00"
            ug1.Rows(21).Cells("10% de " & valor12).Value = "0.00"
            ug1.Rows(22).Cells("10% de " & valor12).Value = "0.00"
            ug1.Rows(23).Cells("10% de " & valor12).Value = "0.00"
            ug1.Rows(24).Cells("10% de " & valor12).Value = "0.00"
            ug1.Rows(25).Cells("10% de " & valor12).Value = "0.00"
            ug1.Rows(26).Cells("10% de " & valor12).Value = "0.00"
            ug1.Rows(27).Cells("10% de " & valor12).Value = "0.00"
            ug1.Rows(28).Cells("10% de " & valor12).Value = "0.00"
            ug1.Rows(29).Cells("10% de " & valor12).Value = "0.00"
            ug1.Rows(30).Cells("10% de " & valor12).Value = "0.00"
            ' Rows 31 to 35 take the withholding sums read last from the reader.
            ug1.Rows(31).Cells("10% de " & valor12).Value = FormatNumber(TDivLey1417R, 2, TriState.True)
            ug1.Rows(32).Cells("10% de " & valor12).Value = FormatNumber(TDiviSuj15pR, 2, TriState.True)
            ug1.Rows(33).Cells("10% de " & valor12).Value = FormatNumber(TContrIndepR, 2, TriState.True)
            ug1.Rows(34).Cells("10% de " & valor12).Value = FormatNumber(TDivPrefe6BR, 2, TriState.True)
            ug1.Rows(35).Cells("10% de " & valor12).Value = FormatNumber(TDivPrefe6CR, 2, TriState.True)
            ug1.Rows(36).Cells("10% de " & valor12).Value = "0.00"
            ug1.Rows(37).Cells("10% de " & valor12).Value = "0.00"
            ug1.Rows(38).Cells("10% de " & valor12).Value = "0.00"
            ug1.Rows(39).Cells("10% de " & valor12).Value = "0.00"
            ' From 2019 on, row 40 of the withholding column shows the total withholding valCal1,
            ' and this branch computes no net after withholding.
            ug1.Rows(40).Cells("10% de " & valor12).Value = FormatNumber(valCal1, 2, TriState.True)
        End If

        ' Up to 2018 the same withholding rows go to the "7% de " column, and row 40 gets the net
        ' after withholding instead of the withholding total.
        If AnoInUse <= 2018 Then
            ug1.Rows(0).Cells("7% de " & valor12).Value = ""
            ug1.Rows(1).Cells("7% de " & valor12).Value = FormatNumber(TSPrestR, 2, TriState.True)
            ug1.Rows(2).Cells("7% de " & valor12).Value = FormatNumber(TSPrestCR, 2, TriState.True)
            ug1.Rows(3).Cells("7% de " & valor12).Value = FormatNumber(TComisionR, 2, TriState.True)
            ug1.Rows(4).Cells("7% de " & valor12).Value = FormatNumber(TRentaR, 2, TriState.True)
            ug1.Rows(5).Cells("7% de " & valor12).Value = FormatNumber(TDivR, 2, TriState.True)
            ug1.Rows(6).Cells("7% de " & valor12).Value = FormatNumber(TDistSociR, 2, TriState.True)
            ug1.Rows(7).Cells("7% de " & valor12).Value = FormatNumber(TOtrPagR, 2, TriState.True)
            ug1.Rows(8).Cells("7% de " & valor12).Value = FormatNumber(TRedBrutoR, 2, TriState.True)
            ug1.Rows(9).Cells("7% de " & valor12).Value = FormatNumber(TPagIndR, 2, TriState.True)
            ug1.Rows(10).Cells("7% de " & valor12).Value = FormatNumber(TVenPropR, 2, TriState.True)
            ug1.Rows(11).Cells("7% de " & valor12).Value = FormatNumber(TRegalR, 2, TriState.True)
            ug1.Rows(12).Cells("7% de " & valor12).Value = FormatNumber(TSalJorR, 2, TriState.True)
            ug1.Rows(13).Cells("7% de " & valor12).Value = FormatNumber(TEspecR, 2, TriState.True)
            ug1.Rows(14).Cells("7% de " & valor12).Value = FormatNumber(TRegal135R, 2, TriState.True)
            ug1.Rows(15).Cells("7% de " & valor12).Value = FormatNumber(TInt102305R, 2, TriState.True)
            ug1.Rows(16).Cells("7% de " & valor12).Value = FormatNumber(TInt102304R, 2, TriState.True)
            ug1.Rows(17).Cells("7% de " & valor12).Value = FormatNumber(TDivL8R, 2, TriState.True)
            ug1.Rows(18).Cells("7% de " & valor12).Value = FormatNumber(TDPlanPenR, 2, TriState.True)
            ug1.Rows(19).Cells("7% de " & valor12).Value = FormatNumber(TRemEqDepR, 2, TriState.True)
            ug1.Rows(20).Cells("7% de " & valor12).Value = "0.00"
            ug1.Rows(21).Cells("7% de " & valor12).Value = "0.00"
            ug1.Rows(22).Cells("7% de " & valor12).Value = "0.00"
            ug1.Rows(23).Cells("7% de " & valor12).Value = "0.00"
            ug1.Rows(24).Cells("7% de " & valor12).Value = "0.00"
            ug1.Rows(25).Cells("7% de " & valor12).Value = "0.00"
            ug1.Rows(26).Cells("7% de " & valor12).Value = "0.00"
            ug1.Rows(27).Cells("7% de " & valor12).Value = "0.00"
            ug1.Rows(28).Cells("7% de " & valor12).Value = "0.00"
            ug1.Rows(29).Cells("7% de " & valor12).Value = "0.00"
            ug1.Rows(30).Cells("7% de " & valor12).Value = "0.00"
            ug1.Rows(31).Cells("7% de " & valor12).Value = FormatNumber(TDivLey1417R, 2, TriState.True)
            ug1.Rows(32).Cells("7% de " & valor12).Value = FormatNumber(TDiviSuj15pR, 2, TriState.True)
            ug1.Rows(33).Cells("7% de " & valor12).Value = FormatNumber(TContrIndepR, 2, TriState.True)
            ug1.Rows(34).Cells("7% de " & valor12).Value = FormatNumber(TDivPrefe6BR, 2, TriState.True)
            ug1.Rows(35).Cells("7% de " & valor12).Value = FormatNumber(TDivPrefe6CR, 2, TriState.True)
            ug1.Rows(36).Cells("7% de " & valor12).Value = "0.00"
            ug1.Rows(37).Cells("7% de " & valor12).Value = "0.00"
            ug1.Rows(38).Cells("7% de " & valor12).Value = "0.00"
            ug1.Rows(39).Cells("7% de " & valor12).Value = "0.00"
            ug1.Rows(40).Cells("7% de " & valor12).Value = FormatNumber(valCal1, 2, TriState.True)
            ' valCal8 is the final net minus the total withholding: with valCal5 10,200 and
            ' valCal1 700, row 40 of this column shows 9,500.00.
            valCal8 = valCal5 - valCal1
            ug1.Rows(40).Cells("7% de " & valor12).Value = FormatNumber(valCal8, 2, TriState.True)
        End If


        ' This column sits right after the one captioned "TOTAL FINAL" above.
        ug1.DisplayLayout.Bands(0).Columns(i9 + 3).Header.Caption = "Retención"

        ' Set only after every grid cell has been written; if anything earlier in the method
        ' throws, Flg1 is not set here.
        Flg1 = True

    End Sub


End Class
