Partial Module PrintForms
    ''' <summary>
    ''' Lays out a monthly summary page in which each department fills one of three column slots,
    ''' and prints grand totals once every department has been placed. For each non-empty key in
    ''' DepListForRep, it clears the per-department values and calls SearchDepPryCat. It then prints
    ''' the department name and a count, followed by 37 category amounts and the derived income,
    ''' additional-payment, deduction, gross and net rows in the slot's left column. Withholdings go
    ''' in the slot's right column. Every amount printed is also added into a TT-prefixed grand
    ''' total or into valCal7 to valCal10. Output goes through Imprimir, which prints whatever b
    ''' holds at the position held in cux and cuy, so each print is preceded by setting those three
    ''' shared values.
    ''' </summary>
    Public Sub PrintTotalesMensualesPorDep()
        ' ReDim without Preserve throws away any earlier contents and leaves indexes 0 through
        ' 100.
        ReDim vlr(100)
        PagNum = 1
        ' Pan stays False while everything fits on the first page and is set True the first time a
        ' fourth department forces a new page.
        Pan = False
        ' Called once before the loop, unlike ClearTotales and ClearRetencion, which run per
        ' department, so the TT-prefixed sums (withholdings too) can build up across every department.
        ClearGTotal()
        ClearGRetencion()
        valCal7 = 0 ' Total Ingresos
        valCal8 = 0 ' total Otros Ingresos
        valCal9 = 0 ' total Desc Fiscales
        ' Collects the withholding total valCal1 of every department.
        valCal10 = 0
        valcal11 = 0
        valcal12 = 0

        ' The first page heading is printed here before the loop; later headings are printed
        ' inside the loop only when the slot counter wraps.
        PrintMensualesPorDepHeading()

        With Imprimir

            ' Each slot uses a pair of x positions: the left one for income, payments and
            ' deductions, the right one for withholdings. Slot 1 uses cu1 and cu2, slot 2 uses cu3
            ' and cu4, slot 3 uses cu5 and cu6.
            cu1 = 150
            cu2 = 200
            cu3 = 290
            cu4 = 340
            cu5 = 430
            cu6 = 490
            ' Starts at 0 so the first department that gets printed increments it to slot 1.
            y = 0

            For i2 = 0 To DepListForRep.Count - 1

                ' Per-department values must be zeroed before the lookup, or amounts from the
                ' previous department would carry into this one's column and be added to the grand
                ' totals a second time.
                ClearTotales()
                ClearRetencion()
                valcal = 0
                valCal2 = 0
                valCal3 = 0

                ' The shared b holds the raw department key here, before it is reused below as the
                ' printable text.
                b = DepListForRep(i2)

                ' Empty keys are skipped before y is incremented, so they use no column slot and
                ' cause no page break.
                If b = "" Then
                    Continue For
                End If

                ' Runs after the clears and while b still holds the raw key, before b is
                ' overwritten with the display name.
                SearchDepPryCat()

                ' f keeps the raw key so the special keys can be recognised after b is reassigned.
                f = b
                y += 1

                ' The fourth department wraps to slot 1 on a new page. For example, with five
                ' departments, departments 1 to 3 fill page 1 and departments 4 and 5 land in
                ' slots 1 and 2 of page 2, with PagNum going to 2 and the heading printed again.
                If y > 3 Then
                    y = 1
                    Pan = True
                    PagNum += 1
                    PrintMensualesPorDepHeading()
                End If

                If Len(f) > 12 Then
                    b = f.Substring(0, 12) + ".."
                End If

                b = f

                ' Both special keys are shown under the same label, so their columns look alike
                ' even though their amounts stay separate.
                If f = "&SNP" Then
                    b = "Sin Nombre"
                End If
                If f = "&SNC" Then
                    b = "Sin Nombre"
                End If

                ' The department name goes on a fixed row near the top of its slot, and its x is
                ' offset from the slot's left column (+60, +48 or +52 depending on the slot).
                cuy = 80

                ' After the name is printed, cux is reset to the slot's left column, which every
                ' amount row below uses as its x.
                If y = 1 Then
                    cux = cu1 + 60
                    .PrintText()
                    cux = cu1
                End If

                If y = 2 Then
                    cux = cu3 + 48
                    .PrintText()
                    cux = cu3
                End If

                If y = 3 Then
                    cux = cu5 + 52
                    .PrintText()
                    cux = cu5
                End If

                ' Base row for the amounts column. Each row below adds cy1 before printing, so row
                ' n of the slot sits at 82 plus n times cy1.
                cuy = 82

                ' f, no longer needed for the name, now keeps the slot's left x so it can be
                ' restored after the count is printed further right.
                f = cux

                ' With the "###" pattern a zero value produces no digits, so a count of 0 prints
                ' as blanks rather than "0".
                b = Format(temp, "###  ")

                ' The count is shifted 66 units right of the column and printed with PrintText,
                ' unlike the amounts, which use PrintAlignRightWithCero.
                cux = cux + 66

                cuy = cuy + cy1
                .PrintText()

                ' 1
                TTemp = TTemp + temp

                ' 2
                cux = f
                ' cux has been restored to the slot's left x saved in f. From here on, each
                ' category follows the same steps: format to two decimals, move down one row,
                ' print, then add the department value into its TT-prefixed grand total.
                b = FormatNumber(TSPrest, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()
                TTSPrest = TTSPrest + TSPrest

                ' 3
                b = FormatNumber(TSPrestC, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()
                TTSPrestC = TTSPrestC + TSPrestC

                ' 4
                b = FormatNumber(TComision, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()
                TTComision = TTComision + TComision

                ' 5
                b = FormatNumber(TRenta, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()
                TTRenta = TTRenta + TRenta

                '6
                b = FormatNumber(TDiv, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()
                TTDiv = TTDiv + TDiv

                '7
                b = FormatNumber(TDistSoci, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()
                TTDistSoci = TTDistSoci + TDistSoci

                '8
                b = FormatNumber(TOtrPag, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()
                TTOtrPag = TTOtrPag + TOtrPag

                ' 9
                b = FormatNumber(TRedBruto, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()
                TTRedBruto = TTRedBruto + TRedBruto

                '10
                b = FormatNumber(TPagInd, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()
                TTPagInd = TTPagInd + TPagInd

                '11
                b = FormatNumber(TVenProp, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()
                TTVenProp = TTVenProp + TVenProp

                '12
                b = FormatNumber(TRegal, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()
                TTRegal = TTRegal + TRegal

                '13
                b = FormatNumber(TSalJor, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()
                TTSalJor = TTSalJor + TSalJor

                '14
                b = FormatNumber(TEspec, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()
                TTEspec = TTEspec + TEspec

                '15
                b = FormatNumber(TRegal135, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()
                TTRegal135 = TTRegal135 + TRegal135

                '16
                b = FormatNumber(TInt102305, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()
                TTInt102305 = TTInt102305 + TInt102305

                '17
                b = FormatNumber(TInt102304, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()
                TTInt102304 = TTInt102304 + TInt102304

                '18
                b = FormatNumber(TDivL8, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()
                TTDivL8 = TTDivL8 + TDivL8

                '19
                b = FormatNumber(TDPlanPen, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()
                TTDPlanPen = TTDPlanPen + TDPlanPen

                '20
                b = FormatNumber(TRemEqDep, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()
                TTRemEqDep = TTRemEqDep + TRemEqDep

                '21
                b = FormatNumber(TPrimaSeg, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()
                TTPrimaSeg = TTPrimaSeg + TPrimaSeg

                'AgregarEnero2024
                '22
                b = FormatNumber(TTelecomu, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()
                TTTelecomu = TTTelecomu + TTelecomu

                '23
                b = FormatNumber(TAnuncios, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()
                TTAnuncios = TTAnuncios + TAnuncios

                '24
                b = FormatNumber(TEnergiaEle, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()
                TTEnergiaEle = TTEnergiaEle + TEnergiaEle

                '25
                b = FormatNumber(TAguaAlcant, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()
                TTAguaAlcant = TTAguaAlcant + TAguaAlcant

                '26
                b = FormatNumber(TCuotasCole, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()
                TTCuotasCole = TTCuotasCole + TCuotasCole

                '27
                b = FormatNumber(TEducProfOf, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()
                TTEducProfOf = TTEducProfOf + TEducProfOf

                '28
                b = FormatNumber(TMantAsocCo, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()
                TTMantAsocCo = TTMantAsocCo + TMantAsocCo

                '29 AgregarRetLey1417Sept2023
                b = FormatNumber(TDivLey1417, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()
                TTDivLey1417 = TTDivLey1417 + TDivLey1417

                '30 AgregaDiviSuj15_Mar2023
                b = FormatNumber(TDiviSuj15p, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()
                TTDiviSuj15p = TTDiviSuj15p + TDiviSuj15p
                'Fin

                '31 AgregaContrIndepJul2023
                b = FormatNumber(TContrIndep, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()
                TTContrIndep = TTContrIndep + TContrIndep
                'Fin

                '32 AgregaDivPrefe6BJul2023
                b = FormatNumber(TDivPrefe6B, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()
                TTDivPrefe6B = TTDivPrefe6B + TDivPrefe6B
                'Fin

                '33 AgregaDivPrefe6CJul2023
                b = FormatNumber(TDivPrefe6C, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()
                TTDivPrefe6C = TTDivPrefe6C + TDivPrefe6C
                'Fin

                '34 AgregaNoSujReta2023
                b = FormatNumber(TNoSujaReta, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()
                TTNoSujaReta = TTNoSujaReta + TNoSujaReta
                'Fin

                '35 AgregaNoSujReta2023
                b = FormatNumber(TNoSujaRetb, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()
                TTNoSujaRetb = TTNoSujaRetb + TNoSujaRetb
                'Fin

                '36 AgregaOtrosIntDic2023
                b = FormatNumber(TOtrosInter, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()
                TTOtrosInter = TTOtrosInter + TOtrosInter
                'Fin

                '37 AgregaHerramient2024
                b = FormatNumber(THerramient, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()
                TTHerramient = TTHerramient + THerramient
                'Fin

                valcal = TSPrest + TSPrestC + TComision + TRenta + TDiv + TDistSoci + TOtrPag + TRedBruto + TPagInd + TVenProp +
                    TRegal + TSalJor + TEspec + TRegal135 + TInt102305 + TInt102304 + TDivL8 + TDPlanPen + TRemEqDep + TPrimaSeg +
                    TTelecomu + TAnuncios + TEnergiaEle + TAguaAlcant + TCuotasCole + TEducProfOf + TMantAsocCo + TDivLey1417 +
                    TDiviSuj15p + TContrIndep + TDivPrefe6B + TDivPrefe6C + TNoSujaReta + TNoSujaRetb + TOtrosInter + THerramient
                ' The four additional payments and the four fiscal deductions are each summed
                ' separately from the 36-term income sum valcal above.
                valCal2 = TPagoAdic1 + TPagoAdic2 + TPagoAdic3 + TPagoAdic4
                valCal3 = TDF1 + TDF2 + TDF3 + TDF4

                ' Gross is income plus additional payments, and net is gross minus deductions. For
                ' example, valcal 1000, valCal2 200 and valCal3 150 give valCal4 1200 and valCal5
                ' 1050.
                valCal4 = valcal + valCal2
                valCal5 = valCal4 - valCal3

                ' Only the income, additional-payment and deduction subtotals are carried into
                ' grand totals. Gross and net are not accumulated here.
                valCal7 = valCal7 + valcal
                valCal8 = valCal8 + valCal2
                valCal9 = valCal9 + valCal3

                ' Summary rows continue straight after category 37 in the same column, in this
                ' order: income total, four additional payments, their subtotal, gross, four
                ' deductions, their subtotal, net. Their order must match the row labels printed
                ' by the heading.
                b = FormatNumber(valcal, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()

                b = FormatNumber(TPagoAdic1, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()
                TTPagoAdic1 = TTPagoAdic1 + TPagoAdic1

                b = FormatNumber(TPagoAdic2, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()
                TTPagoAdic2 = TTPagoAdic2 + TPagoAdic2

                b = FormatNumber(TPagoAdic3, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()
                TTPagoAdic3 = TTPagoAdic3 + TPagoAdic3

                b = FormatNumber(TPagoAdic4, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()
                TTPagoAdic4 = TTPagoAdic4 + TPagoAdic4

                ' Subtotal of the four additional payments, printed directly below the last of
                ' them.
                b = FormatNumber(valCal2, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()

                ' Gross value valCal4, printed between the additional-payment subtotal and the
                ' first deduction.
                b = FormatNumber(valCal4, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()

                ' The deductions follow the same format, print and accumulate steps as the
                ' additional payments above.
                b = FormatNumber(TDF1, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()
                TTDF1 = TTDF1 + TDF1

                b = FormatNumber(TDF2, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()
                TTDF2 = TTDF2 + TDF2

                b = FormatNumber(TDF3, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()
                TTDF3 = TTDF3 + TDF3

                b = FormatNumber(TDF4, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()
                TTDF4 = TTDF4 + TDF4

                ' Subtotal of the four deductions, which is what valCal5 subtracts from gross.
                b = FormatNumber(valCal3, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()

                ' Net for the department is the last row in the left column, and only this row
                ' shows the result of subtracting deductions.
                b = FormatNumber(valCal5, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()

                ' Moves to the slot's right column for the withholding amounts. Whatever slot y
                ' selected for the name applies here too, so each department's withholdings sit
                ' next to its income.
                If y = 1 Then
                    cux = cu2
                End If

                If y = 2 Then
                    cux = cu4
                End If

                If y = 3 Then
                    cux = cu6
                End If

                ' The withholding column starts from 94 instead of 82, and its first row is
                ' category 2 rather than the count. Category 2 lands at 94+cy1 here and at
                ' 82+2*cy1 in the left column, and the two line up only when cy1 is 12.
                cuy = 94

                '2
                b = FormatNumber(TSPrestR, 2)
                ' Withholding rows use the same steps as the income rows: format, move down one
                ' row, print, add into the matching TT-prefixed total with an R suffix.
                cuy = cuy + cy1
                .PrintAlignRightWithCero()
                TTSPrestR = TTSPrestR + TSPrestR

                '3
                b = FormatNumber(TSPrestCR, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()
                TTSPrestCR = TTSPrestCR + TSPrestCR

                '4
                b = FormatNumber(TComisionR, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()
                TTComisionR = TTComisionR + TComisionR

                '5
                b = FormatNumber(TRentaR, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()
                TTRentaR = TTRentaR + TRentaR

                '6
                b = FormatNumber(TDivR, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()
                TTDivR = TTDivR + TDivR

                '7
                b = FormatNumber(TDistSociR, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()
                TTDistSociR = TTDistSociR + TDistSociR

                '8
                b = FormatNumber(TOtrPagR, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()
                TTOtrPagR = TTOtrPagR + TOtrPagR

                '9
                b = FormatNumber(TRedBrutoR, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()
                TTRedBrutoR = TTRedBrutoR + TRedBrutoR

                '10
                b = FormatNumber(TPagIndR, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()
                TTPagIndR = TTPagIndR + TPagIndR

                '11
                b = FormatNumber(TVenPropR, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()
                TTVenPropR = TTVenPropR + TVenPropR

                '12
                b = FormatNumber(TRegalR, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()
                TTRegalR = TTRegalR + TRegalR

                '13
                b = FormatNumber(TSalJorR, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()
                TTSalJorR = TTSalJorR + TSalJorR

                '14
                b = FormatNumber(TEspecR, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()
                TTEspecR = TTEspecR + TEspecR

                '15
                b = FormatNumber(TRegal135R, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()
                TTRegal135R = TTRegal135R + TRegal135R

                '16
                b = FormatNumber(TInt102305R, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()
                TTInt102305R = TTInt102305R + TInt102305R

                '17
                b = FormatNumber(TInt102304R, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()
                TTInt102304R = TTInt102304R + TInt102304R

                '18
                b = FormatNumber(TDivL8R, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()
                TTDivL8R = TTDivL8R + TDivL8R

                '19
                b = FormatNumber(TDPlanPenR, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()
                TTDPlanPenR = TTDPlanPenR + TDPlanPenR

                '20
                b = FormatNumber(TRemEqDepR, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()
                TTRemEqDepR = TTRemEqDepR + TRemEqDepR

                '21
                b = FormatNumber(0, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()

                '22
                b = FormatNumber(0, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()

                '23
                b = FormatNumber(0, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()

                '24
                b = FormatNumber(0, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()

                '25
                b = FormatNumber(0, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()

                '26
                b = FormatNumber(0, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()

                '27
                b = FormatNumber(0, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()

                '28
                b = FormatNumber(0, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()

                '29 AgregarRetLey1417Sept2023
                b = FormatNumber(TDivLey1417R, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()
                TTDivLey1417R = TTDivLey1417R + TDivLey1417R

                '30 AgregaDiviSuj15_Mar2023
                b = FormatNumber(TDiviSuj15pR, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()
                TTDiviSuj15pR = TTDiviSuj15pR + TDiviSuj15pR
                'Fin

                '31 AgregaContrIndepJul2023
                b = FormatNumber(TContrIndepR, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()
                TTContrIndepR = TTContrIndepR + TContrIndepR
                'Fin

                '32 AgregaDivPrefe6BJul2023
                b = FormatNumber(TDivPrefe6BR, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()
                TTDivPrefe6BR = TTDivPrefe6BR + TDivPrefe6BR
                'Fin

                '33 AgregaDivPrefe6CJul2023
                b = FormatNumber(TDivPrefe6CR, 2)
                cuy = cuy + cy1
                .PrintAlignRightWithCero()
                TTDivPrefe6CR = TTDivPrefe6CR + TDivPrefe6CR
                'Fin

                valCal1 = TSPrestR + TSPrestCR + TComisionR + TRentaR + TDivR + TDistSociR + TOtrPagR + TRedBrutoR + TPagIndR +
                    TVenPropR + TRegalR + TSalJorR + TEspecR + TRegal135R + TInt102305R + TInt102304R + TDivL8R + TDPlanPenR +
                    TRemEqDepR + TDivLey1417R + TDiviSuj15pR + TContrIndepR + TDivPrefe6BR + TDivPrefe6CR

                ' valCal1 is the sum of the department's withholding variables and is printed as
                ' the last row of the right column, level with the category total (rows 34 to 37
                ' have no withholding).
                b = FormatNumber(valCal1, 2)
                cuy = cuy + cy1 * 5
                .PrintAlignRightWithCero()

                ' This running sum over departments becomes the withholding grand total for the
                ' report.
                valCal10 = valCal10 + valCal1

            Next i2

            ' Called only after the loop, once every TT-prefixed sum and valCal7 to valCal10 hold
            ' the values of all departments.
            PrintTotalDepPryCat()

            ' Called last, after every department column and the totals have been placed.
            .PrintNowFoxit()

        End With
    End Sub
End Module
