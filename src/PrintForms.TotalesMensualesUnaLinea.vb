Imports System.IO

Module PrintForms

    ''' <summary>
    ''' Draws one portrait page in three columns (labels, monthly totals, amounts withheld) and then
    ''' adds each month's withholding into the matching TT running total. Because those running
    ''' totals grow on every call, printing the same month twice counts its withholding twice. The
    ''' routine takes no parameters. Everything it prints is read from shared values that must
    ''' already hold the month's figures when it is called.
    ''' </summary>
    Public Sub PrintTotalesMensualesUnaLinea()

        ' FileToOpen names the entry passed to UnzipFile along with the archive path. FileToSave
        ' then points at a file of the same name inside the folder that GetDratavioPrFolder returns.
        FileToOpen = "NoBorrar.pdf"
        UnzipFile(AppDir & "DratavioFiles\" & "ImpEsp.dll", FileToOpen)
        FileToSave = Path.Combine(GetDratavioPrFolder(), FileToOpen)

        ' When the shared answer holds 255 at this point, it is reset to 0 before leaving. This
        ' way a later caller does not see the stale 255, and nothing is drawn or printed.
        If answer = 255 Then
            answer = 0
            Exit Sub
        End If

        '****Printing
        PRe = True
        ' The page settings are all assigned here, before InitializePDFControlFoxit runs inside
        ' the With block below.
        PTy = 1    'Portrait
        MargL = 0 'Left Margin
        MargR = 0  'Right Margin
        MargT = 0  'Top Margin
        MargB = 0  'Bottom Margin
        With Imprimir
            .InitializePDFControlFoxit()

            ' New String(100) {} gives 101 slots, indexes 0 to 100, but only slots 0 and 1 are
            ' filled here. PrintHeadingNowPortrait is given no arguments, so vlr and PagNum must
            ' be set before it is called.
            vlr = New String(100) {}
            PagNum = 1
            vlr(0) = "Cálculo de Totales Mensuales"
            vlr(1) = MesCubre
            PrintHeadingNowPortrait()

            ' PrintText takes no arguments. The text and position it draws come from the shared b,
            ' cux and cuy set just before each call, so every assignment on a line must come
            ' before its print call.
            cuy = 60 : cux = 20 : b = "Descripción" : .PrintText()
            cux = 200 : b = "Totales" : .PrintText()
            cux = 250 : b = "Retención" : .PrintText()
            cux = 20 : cy1 = 12 : cuy = 82
            ' Index 0 of Nbre is skipped. Labels start at y 82 and step down by cy1 (12), so label
            ' i sits at 82 + 12*(i-1): label 1 at 82, label 2 at 94.
            For i = 1 To UBound(Nbre)
                b = Nbre(i) : .PrintText() : cuy = cuy + cy1
            Next i
            ' The totals column starts at 70 and adds cy1 before each print. The first value,
            ' temp, therefore lands at 82 on the row of label 1, and TSPrest lands at 94 beside
            ' label 2. From the first value down, this column prints 50 rows.
            cux = 150 : cuy = 70 : b = Format$(temp, "###  ") : cuy = cuy + cy1 : .PrintAlignRightWithCero()
            b = FormatNumber(TSPrest, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()
            b = FormatNumber(TSPrestC, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()
            b = FormatNumber(TComision, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()
            b = FormatNumber(TRenta, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()
            b = FormatNumber(TDiv, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()
            b = FormatNumber(TDistSoci, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()
            b = FormatNumber(TOtrPag, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()
            b = FormatNumber(TRedBruto, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()
            b = FormatNumber(TPagInd, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()
            b = FormatNumber(TVenProp, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()
            b = FormatNumber(TRegal, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()
            b = FormatNumber(TSalJor, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()
            b = FormatNumber(TEspec, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()
            b = FormatNumber(TRegal135, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()
            b = FormatNumber(TInt102305, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()
            b = FormatNumber(TInt102304, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()
            b = FormatNumber(TDivL8, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()
            b = FormatNumber(TDPlanPen, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()
            b = FormatNumber(TRemEqDep, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()
            b = FormatNumber(TPrimaSeg, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()
            b = FormatNumber(TTelecomu, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()
            b = FormatNumber(TAnuncios, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()
            b = FormatNumber(TEnergiaEle, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()
            b = FormatNumber(TAguaAlcant, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()
            b = FormatNumber(TCuotasCole, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()

            b = FormatNumber(TEducProfOf, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()
            b = FormatNumber(TMantAsocCo, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()
            b = FormatNumber(TDivLey1417, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()
            b = FormatNumber(TDiviSuj15p, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()
            b = FormatNumber(TContrIndep, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()
            b = FormatNumber(TDivPrefe6B, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()
            b = FormatNumber(TDivPrefe6C, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()
            b = FormatNumber(TNoSujaReta, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()
            b = FormatNumber(TNoSujaRetb, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()
            b = FormatNumber(TOtrosInter, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()
            b = FormatNumber(THerramient, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()

            ' valcal is the sum of the category totals. It is printed on the row after
            ' THerramient. For example, TSPrest 100 and TComision 50 with all others zero gives
            ' valcal 150.
            valcal = TSPrest + TSPrestC + TComision + TRenta + TDiv + TDistSoci + TOtrPag + TRedBruto + TPagInd + TVenProp + TRegal + TSalJor + TEspec + TRegal135 + TInt102305 + TInt102304 + TDivL8 + TDPlanPen + TRemEqDep + TPrimaSeg + TTelecomu + TAnuncios + TEnergiaEle + TAguaAlcant + TCuotasCole + TEducProfOf + TMantAsocCo + TDivLey1417 + TDiviSuj15p + TContrIndep + TDivPrefe6B + TDivPrefe6C + TNoSujaReta + TNoSujaRetb + TOtrosInter + THerramient

            ' valCal2 adds the four additional payments and valCal3 adds the four TDF deductions.
            ' valCal4 is the category sum plus the additional payments, and valCal5 is that minus
            ' the deductions. For example, valcal 1000, valCal2 200 and valCal3 150 give valCal4
            ' 1200 and valCal5 1050.
            valCal2 = TPagoAdic1 + TPagoAdic2 + TPagoAdic3 + TPagoAdic4
            valCal3 = TDF1 + TDF2 + TDF3 + TDF4
            valCal4 = valcal + valCal2
            valCal5 = valCal4 - valCal3

            ' These rows follow straight after the category rows in a fixed order: the category
            ' sum, four additional payments, their sum, the gross, four deductions, their sum and
            ' then the net. Adding or removing a row here shifts every row below it.
            b = FormatNumber(valcal, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()
            b = FormatNumber(TPagoAdic1, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()
            b = FormatNumber(TPagoAdic2, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()
            b = FormatNumber(TPagoAdic3, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()
            b = FormatNumber(TPagoAdic4, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()
            b = FormatNumber(valCal2, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()
            b = FormatNumber(valCal4, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()

            b = FormatNumber(TDF1, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()
            b = FormatNumber(TDF2, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()
            b = FormatNumber(TDF3, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()
            b = FormatNumber(TDF4, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()
            b = FormatNumber(valCal3, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()
            b = FormatNumber(valCal5, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()

            'RETENCION
            cux = 210 : cuy = 82
            ' The retention column restarts at 82 and adds cy1 before printing, so its first value
            ' lands at 94, level with TSPrest. Each line prints the month's withholding and also
            ' adds it into its TT running total, which keeps growing across calls.
            b = FormatNumber(TSPrestR, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero() : TTSPrestR = TTSPrestR + TSPrestR
            b = FormatNumber(TSPrestCR, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero() : TTSPrestCR = TTSPrestCR + TSPrestCR
            b = FormatNumber(TComisionR, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero() : TTComisionR = TTComisionR + TComisionR
            b = FormatNumber(TRentaR, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero() : TTRentaR = TTRentaR + TRentaR
            b = FormatNumber(TDivR, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero() : TTDivR = TTDivR + TDivR
            b = FormatNumber(TDistSociR, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero() : TTDistSociR = TTDistSociR + TDistSociR
            b = FormatNumber(TOtrPagR, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero() : TTOtrPagR = TTOtrPagR + TOtrPagR
            b = FormatNumber(TRedBrutoR, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero() : TTRedBrutoR = TTRedBrutoR + TRedBrutoR
            b = FormatNumber(TPagIndR, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero() : TTPagIndR = TTPagIndR + TPagIndR
            b = FormatNumber(TVenPropR, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero() : TTVenPropR = TTVenPropR + TVenPropR
            b = FormatNumber(TRegalR, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero() : TTRegalR = TTRegalR + TRegalR
            b = FormatNumber(TSalJorR, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero() : TTSalJorR = TTSalJorR + TSalJorR
            b = FormatNumber(TEspecR, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero() : TTEspecR = TTEspecR + TEspecR
            b = FormatNumber(TRegal135R, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero() : TTRegal135R = TTRegal135R + TRegal135R

            b = FormatNumber(TInt102305R, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero() : TTInt102305R = TTInt102305R + TInt102305R
            b = FormatNumber(TInt102304R, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero() : TTInt102304R = TTInt102304R + TInt102304R
            b = FormatNumber(TDivL8R, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero() : TTDivL8R = TTDivL8R + TDivL8R
            b = FormatNumber(TDPlanPenR, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero() : TTDPlanPenR = TTDPlanPenR + TDPlanPenR
            b = FormatNumber(TRemEqDepR, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero() : TTRemEqDepR = TTRemEqDepR + TRemEqDepR
            ' These eight zero rows fill retention rows 20 to 27 (Prima Seguro to Mantenimiento Asoc
            ' Condominios, which have no withholding), so Div bajo Ley 14-2017 lands on its own row.
            b = FormatNumber(0, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()
            b = FormatNumber(0, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()
            b = FormatNumber(0, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()
            b = FormatNumber(0, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()
            b = FormatNumber(0, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()
            b = FormatNumber(0, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()
            b = FormatNumber(0, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()
            b = FormatNumber(0, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()

            b = FormatNumber(TDivLey1417R, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero() : TTDivLey1417R = TTDivLey1417R + TDivLey1417R
            b = FormatNumber(TDiviSuj15pR, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero() : TTDiviSuj15pR = TTDiviSuj15pR + TDiviSuj15pR
            b = FormatNumber(TContrIndepR, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero() : TTContrIndepR = TTContrIndepR + TContrIndepR
            b = FormatNumber(TDivPrefe6BR, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero() : TTDivPrefe6BR = TTDivPrefe6BR + TDivPrefe6BR
            b = FormatNumber(TDivPrefe6CR, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero() : TTDivPrefe6CR = TTDivPrefe6CR + TDivPrefe6CR
            ' Four zero rows for rows 33 to 36 (Div No Suj Retención en PR to Herramientas Virt y Tecno).
            b = FormatNumber(0, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()
            b = FormatNumber(0, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()
            b = FormatNumber(0, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()
            b = FormatNumber(0, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()
            ' valCal1 is the sum of all the withholding amounts for the month. The column has
            ' printed 36 rows before this one, so valCal1 lands on row 37, the same y as valcal in
            ' the totals column.
            valCal1 = TSPrestR + TSPrestCR + TComisionR + TRentaR + TDivR + TDistSociR + TOtrPagR + TRedBrutoR + TPagIndR + TVenPropR + TRegalR + TSalJorR + TEspecR + TRegal135R + TInt102305R + TInt102304R + TDivL8R + TDPlanPenR + TRemEqDepR + TDivLey1417R + TDiviSuj15pR + TContrIndepR + TDivPrefe6BR + TDivPrefe6CR
            b = FormatNumber(valCal1, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()

            ' These eleven zeros fill the rows beside the additional payments, their sum, the
            ' gross, the deductions and their sum. Keeping them holds the last value of this
            ' column level with valCal5.
            b = FormatNumber(0, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()
            b = FormatNumber(0, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()
            b = FormatNumber(0, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()
            b = FormatNumber(0, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()
            b = FormatNumber(0, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()
            b = FormatNumber(0, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()
            b = FormatNumber(0, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()
            b = FormatNumber(0, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()
            b = FormatNumber(0, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()
            b = FormatNumber(0, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()
            b = FormatNumber(0, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()
            ' The last row is the net minus the withholding, for example 1050 - 80 = 970. It is
            ' built as a string with CStr and then handed back to FormatNumber for two-decimal
            ' output. It prints at y 82 + 12*49 = 670, the same row as valCal5.
            b = CStr(valCal5 - valCal1)
            b = FormatNumber(b, 2) : cuy = cuy + cy1 : .PrintAlignRightWithCero()
            ' PrintNowFoxit comes after every PrintText and PrintAlignRightWithCero call, so
            ' anything drawn after this line would miss the page.
            .PrintNowFoxit()

        End With
    End Sub

End Module
