Imports Microsoft.VisualBasic
Imports System
Imports System.Drawing
Imports System.Windows.Forms

Imports Infragistics.Win.UltraWinGrid.ColumnChooser
Imports Infragistics.Win.Misc
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinEditors

Imports System.Data
Imports System.Data.SqlClient

Imports gsCrypt

Partial Public Class Informes
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Builds the report of totals by payment date for the working year. It first styles ug1, then
    ''' rebuilds dataTable's columns: the fixed payment types, up to three extra categories chosen
    ''' by c1, c2 and c3, and then the paid, withheld and net columns, with footer sums on them.
    ''' Next it reads the year's distinct pFechaSer values from the pagos table and runs one
    ''' aggregate query per date on the same connection, adding one formatted row per date. The
    ''' c1/c2/c3 codes drive four parallel places (columns, footer sums, withheld-field names in
    ''' valor7 to valor9, and row filling), so these must stay in step. Last it binds the table to
    ''' ug1 and calls ShowPagoFechaResume.
    ''' </summary>
    Private Sub ShowPagosFecha()

        ' Cleared on every entry into this report, before any grid work is done.
        ModoHorasContratados = False

        ' Both grids are made visible here. ug1 receives the per-date rows built below; nothing in
        ' this method fills ug2.
        ug1.Visible = True
        ug2.Visible = True

        ' ug1's height follows SH minus 136 pixels, so the grid is sized again on every call
        ' rather than keeping a fixed height.
        ug1.Height = SH - 136

        ' tn is the point size applied below to cells, rows and footer values. Setting it once
        ' keeps all three text sizes equal, so a different report font size means changing only
        ' this value.
        tn = 10

        ' c1, c2 and c3 are first read right after this call. Every choice of extra columns,
        ' footer sums, withheld fields and row values below depends on what they hold once it
        ' returns, so this call must stay ahead of the first column being added.
        GetColAdicional()

        ' band1 is the grid's top band. The summary, per-column and row-summary settings further
        ' down all go through this reference, and UltraGridBand1 later points at the same
        ' Bands(0).
        Dim band1 As UltraGridBand = Me.ug1.DisplayLayout.Bands(0) 'ug1
        Dim datColumn As System.Data.DataColumn

        ' Plain property assignments that simply overwrite earlier values, so calling the report
        ' again does not pile up styles.
        With Me.ug1.DisplayLayout
            ' Ug1
            With .Bands(0)
                .HeaderVisible = True
                ' Caption shown in the band header, which is made visible on the line above.
                .Header.Caption = "INFORMES TOTALES POR FECHAS"
                .Header.Appearance.BackColor = Color.CornflowerBlue
                .Header.Appearance.ForeColor = Color.White
                ' Cells are read-only, since every value is a computed total and not a stored
                ' record.
                .Override.AllowUpdate = DefaultableBoolean.False
                ' Row-summary buttons are allowed band-wide by data type. Further down, each
                ' numeric column has AllowRowSummaries set to False, so users cannot add their own
                ' summaries on those columns next to the footer sums added in code.
                .Override.AllowRowSummaries = AllowRowSummaries.BasedOnDataType
            End With

            ' UG1
            With .Override
                ' Row selectors use a flat khaki background with no gradient.
                .RowSelectors = DefaultableBoolean.True
                .RowSelectorAppearance.BackGradientStyle = GradientStyle.None
                .RowSelectorAppearance.BackColor = Color.Khaki

                ' Plain rows use WhiteSmoke and alternate rows a light peach tone, so neighbouring
                ' dates are easy to tell apart in a long list.
                .RowAppearance.BackColor = Color.WhiteSmoke
                .RowAlternateAppearance.BackColor = Color.FromArgb(254, 228, 209)

                .CellAppearance.TextHAlign = 3

                ' Cell, row and summary-value fonts all take tn, so the footer totals print at the
                ' same size as the daily rows.
                .CellAppearance.FontData.SizeInPoints = tn
                .RowAppearance.FontData.SizeInPoints = tn

                .SummaryValueAppearance.FontData.SizeInPoints = tn

            End With

        End With

        ' Schema and rows are both discarded because the set of extra columns depends on c1, c2
        ' and c3 and may differ between calls. Rebuilding avoids leftover columns from an earlier
        ' choice.
        Me.dataTable.Columns.Clear()
        Me.dataTable.Rows.Clear()

        'crear columnas
        datColumn = New System.Data.DataColumn()

        'Column
        datColumn = New System.Data.DataColumn("Fecha Pago", GetType(System.String))
        ' Fecha Pago is a String column: each row stores month/day/year text already built from
        ' pFechaSer. In the footer this column carries the Totales label.
        dataTable.Columns.Add(datColumn)

        'Column
        datColumn = New System.Data.DataColumn("Contr", GetType(System.Decimal))
        ' Contr receives COUNT(*) of the pagos rows for the date, so it counts payment records for
        ' that day. It has no footer sum.
        dataTable.Columns.Add(datColumn)

        'Column
        datColumn = New System.Data.DataColumn("T.Serv Prs", GetType(System.Decimal))
        ' First of seven fixed Decimal columns, always present at indexes 2 to 8, which the
        ' alignment block relies on. This one is filled from SumTotSPI, i.e. SUM(pTServPres).
        dataTable.Columns.Add(datColumn)

        'Column
        datColumn = New System.Data.DataColumn("T.Comisión", GetType(System.Decimal))
        ' Filled from SumTotCom, SUM(pComision).
        dataTable.Columns.Add(datColumn)

        'Column
        datColumn = New System.Data.DataColumn("T.Renta", GetType(System.Decimal))
        ' Filled from SumTotRen, SUM(pRenta).
        dataTable.Columns.Add(datColumn)

        'Column
        datColumn = New System.Data.DataColumn("T.Dividendos", GetType(System.Decimal))
        ' Filled from SumTotDiv, SUM(pDividendos).
        dataTable.Columns.Add(datColumn)

        'Column
        datColumn = New System.Data.DataColumn("T.Distri Soc", GetType(System.Decimal))
        ' Filled from SumTotDist, SUM(pDistSocie).
        dataTable.Columns.Add(datColumn)

        'Column
        datColumn = New System.Data.DataColumn("T.Otr Pagos", GetType(System.Decimal))
        ' Filled from SumTotOP, SUM(pOtrosPagos).
        dataTable.Columns.Add(datColumn)

        'Column
        datColumn = New System.Data.DataColumn("T.Red Bruto", GetType(System.Decimal))
        ' Filled from SumTotRB, SUM(pReditoBruto). This is the last fixed column: extra columns go
        ' after it and before T.Pagos, so their indexes start at 9.
        dataTable.Columns.Add(datColumn)

        ' First optional category. With c1 = 0 nothing is added, and any value other than 1 to 17
        ' also adds nothing. The names chosen here must match exactly the names used by the
        ' summary, AllowRowSummaries and row-filling blocks, because all of them look columns up
        ' by name.
        If c1 > 0 Then
            ' Code 1: filled from SumTotPI, SUM(pPagIndem); pPagIndemR is added to the withheld
            ' sum.
            If c1 = 1 Then 'BOARD INDEXPAG
                'Column
                datColumn = New System.Data.DataColumn("T.Indenmiza", GetType(System.Decimal))
                dataTable.Columns.Add(datColumn)
            End If
            ' Code 2: filled from SumTotVP, SUM(pVentaPropi); pVentaPropiR is added to the
            ' withheld sum.
            If c1 = 2 Then 'BOARD VENTAPROP
                'Column
                datColumn = New System.Data.DataColumn("T.Venta Pro", GetType(System.Decimal))
                dataTable.Columns.Add(datColumn)
            End If
            ' Code 3: filled from SumTotRe, which sums pRegalias plus pRegalias135; pRegaliasR is
            ' added to the withheld sum.
            If c1 = 3 Then 'BOARD REGALIAS
                'Column
                datColumn = New System.Data.DataColumn("T.Regalías", GetType(System.Decimal))
                dataTable.Columns.Add(datColumn)
            End If
            ' Code 4: filled from SumTotSJ, SUM(pSalarJorn); pSalarJornR is added to the withheld
            ' sum.
            If c1 = 4 Then 'BOARD SALARIOS
                'Column
                datColumn = New System.Data.DataColumn("T.Sal/Jorn", GetType(System.Decimal))
                dataTable.Columns.Add(datColumn)
            End If
            ' Code 5: filled from SumTotEs, SUM(pEspectaculos); pEspectaculosR is added to the
            ' withheld sum.
            If c1 = 5 Then 'BOARD ESPECTACULOS
                'Column
                datColumn = New System.Data.DataColumn("T.Espectac", GetType(System.Decimal))
                dataTable.Columns.Add(datColumn)
            End If
            ' Code 6: filled from SumTot15, SUM(pInt102305); pInt102305R is added to the withheld
            ' sum.
            If c1 = 6 Then 'BOARD INTERESES102305
                'Column
                datColumn = New System.Data.DataColumn("T.Int1023.05", GetType(System.Decimal))
                dataTable.Columns.Add(datColumn)
            End If
            ' Code 7: filled from SumTot14, SUM(pInt102304); pInt102304R is added to the withheld
            ' sum.
            If c1 = 7 Then 'BOARD INTERESES102304
                'Column
                datColumn = New System.Data.DataColumn("T.Int1023.04", GetType(System.Decimal))
                dataTable.Columns.Add(datColumn)
            End If
            ' Code 8: filled from SumTotDP, SUM(pDistPlnPen); pDistPlnPenR is added to the
            ' withheld sum.
            If c1 = 8 Then 'BOARD PLANPENSIONES
                'Column
                datColumn = New System.Data.DataColumn("T.Plan Pens", GetType(System.Decimal))
                dataTable.Columns.Add(datColumn)
            End If
            ' Code 9: filled from SumTotED, SUM(pRemEqDep); pRemEqDepR is added to the withheld
            ' sum.
            If c1 = 9 Then 'BOARD EQUIPO
                'Column
                datColumn = New System.Data.DataColumn("T.Eq. Depor", GetType(System.Decimal))
                dataTable.Columns.Add(datColumn)
            End If
            ' Code 10: filled from SumPag102325, SUM(pDiv102325); pDiv102325R is added to the
            ' withheld sum.
            If c1 = 10 Then 'BOARD DIVIDEN102325
                'Column
                datColumn = New System.Data.DataColumn("T.Div1023.25", GetType(System.Decimal))
                dataTable.Columns.Add(datColumn)
            End If
            ' Code 11: filled from SumPag106211, SUM(pDiv106211); pDiv106211R is added to the
            ' withheld sum.
            If c1 = 11 Then 'BOARD DIVIDEN106211
                'Column
                datColumn = New System.Data.DataColumn("T.Div1062.11", GetType(System.Decimal))
                dataTable.Columns.Add(datColumn)
            End If
            ' Code 12: filled from SumPag106208, SUM(pDiv106208); pDiv106208R is added to the
            ' withheld sum.
            If c1 = 12 Then 'BOARD DIVIDEN106208
                'Column
                datColumn = New System.Data.DataColumn("T.Div1062.08", GetType(System.Decimal))
                dataTable.Columns.Add(datColumn)
            End If
            ' Code 13: filled from SumTotPS, SUM(pPrimaSeg); the name placed in the withheld sum
            ' is pPrimaSeg.
            If c1 = 13 Then 'BOARD PRIMASEG
                'Column
                datColumn = New System.Data.DataColumn("T.Prima Seg", GetType(System.Decimal))
                dataTable.Columns.Add(datColumn)
            End If
            ' Code 14: filled from SumTotTE, SUM(pTelecomu); the name placed in the withheld sum
            ' is pTelecomu.
            If c1 = 14 Then 'BOARD TELECOMU
                'Column
                datColumn = New System.Data.DataColumn("T.Telecomu", GetType(System.Decimal))
                dataTable.Columns.Add(datColumn)
            End If
            ' Code 15: filled from SumTotAN, SUM(pAnuncios); the name placed in the withheld sum
            ' is pAnuncios.
            If c1 = 15 Then 'BOARD ANUNCIOS
                'Column
                datColumn = New System.Data.DataColumn("T.Anuncios", GetType(System.Decimal))
                dataTable.Columns.Add(datColumn)
            End If
            ' Code 16: filled from SumPagOtrosInt, SUM(pOtrosInter); the name placed in the
            ' withheld sum is pOtrosInter.
            If c1 = 16 Then 'BOARD OTROSINT
                'Column
                datColumn = New System.Data.DataColumn("T.Otr Inter", GetType(System.Decimal))
                dataTable.Columns.Add(datColumn)
            End If
            ' Code 17: filled from SumPagHerram, SUM(pHerramient); the name placed in the withheld
            ' sum is pHerramient.
            If c1 = 17 Then 'BOARD HERRAMIEN
                'Column
                datColumn = New System.Data.DataColumn("T.Herramien", GetType(System.Decimal))
                dataTable.Columns.Add(datColumn)
            End If
        End If

        ' Second optional category, using the same code-to-column table as c1.
        ' DataColumnCollection.Add rejects a name already in the table, so c2 must not name the
        ' same category as c1.
        If c2 > 0 Then
            If c2 = 1 Then 'BOARD INDEXPAG
                'Column
                datColumn = New System.Data.DataColumn("T.Indenmiza", GetType(System.Decimal))
                dataTable.Columns.Add(datColumn)
            End If
            If c2 = 2 Then 'BOARD VENTAPROP
                'Column
                datColumn = New System.Data.DataColumn("T.Venta Pro", GetType(System.Decimal))
                dataTable.Columns.Add(datColumn)
            End If
            If c2 = 3 Then 'BOARD REGALIAS
                'Column
                datColumn = New System.Data.DataColumn("T.Regalías", GetType(System.Decimal))
                dataTable.Columns.Add(datColumn)
            End If
            If c2 = 4 Then 'BOARD SALARIOS
                'Column
                datColumn = New System.Data.DataColumn("T.Sal/Jorn", GetType(System.Decimal))
                dataTable.Columns.Add(datColumn)
            End If
            If c2 = 5 Then 'BOARD ESPECTACULOS
                'Column
                datColumn = New System.Data.DataColumn("T.Espectac", GetType(System.Decimal))
                dataTable.Columns.Add(datColumn)
            End If
            If c2 = 6 Then 'BOARD INTERESES102305
                'Column
                datColumn = New System.Data.DataColumn("T.Int1023.05", GetType(System.Decimal))
                dataTable.Columns.Add(datColumn)
            End If
            If c2 = 7 Then 'BOARD INTERESES102304
                'Column
                datColumn = New System.Data.DataColumn("T.Int1023.04", GetType(System.Decimal))
                dataTable.Columns.Add(datColumn)
            End If
            If c2 = 8 Then 'BOARD PLANPENSIONES
                'Column
                datColumn = New System.Data.DataColumn("T.Plan Pens", GetType(System.Decimal))
                dataTable.Columns.Add(datColumn)
            End If
            If c2 = 9 Then 'BOARD EQUIPO
                'Column
                datColumn = New System.Data.DataColumn("T.Eq. Depor", GetType(System.Decimal))
                dataTable.Columns.Add(datColumn)
            End If
            If c2 = 10 Then 'BOARD DIVIDEN102325
                'Column
                datColumn = New System.Data.DataColumn("T.Div1023.25", GetType(System.Decimal))
                dataTable.Columns.Add(datColumn)
            End If
            If c2 = 11 Then 'BOARD DIVIDEN106211
                'Column
                datColumn = New System.Data.DataColumn("T.Div1062.11", GetType(System.Decimal))
                dataTable.Columns.Add(datColumn)
            End If
            If c2 = 12 Then 'BOARD DIVIDEN106208
                'Column
                datColumn = New System.Data.DataColumn("T.Div1062.08", GetType(System.Decimal))
                dataTable.Columns.Add(datColumn)
            End If
            If c2 = 13 Then 'BOARD PRIMASEG
                'Column
                datColumn = New System.Data.DataColumn("T.Prima Seg", GetType(System.Decimal))
                dataTable.Columns.Add(datColumn)
            End If
            If c2 = 14 Then 'BOARD TELECOMU
                'Column
                datColumn = New System.Data.DataColumn("T.Telecomu", GetType(System.Decimal))
                dataTable.Columns.Add(datColumn)
            End If
            If c2 = 15 Then 'BOARD ANUNCIOS
                'Column
                datColumn = New System.Data.DataColumn("T.Anuncios", GetType(System.Decimal))
                dataTable.Columns.Add(datColumn)
            End If
            If c2 = 16 Then 'BOARD OTROSINT
                'Column
                datColumn = New System.Data.DataColumn("T.Otr Inter", GetType(System.Decimal))
                dataTable.Columns.Add(datColumn)
            End If
            If c2 = 17 Then 'BOARD HERRAMIEN
                'Column
                datColumn = New System.Data.DataColumn("T.Herramien", GetType(System.Decimal))
                dataTable.Columns.Add(datColumn)
            End If
        End If

        ' Third optional category, same table again. The order c1, c2, c3 fixes the left-to-right
        ' order of the extra columns.
        If c3 > 0 Then
            If c3 = 1 Then 'BOARD INDEXPAG
                'Column
                datColumn = New System.Data.DataColumn("T.Indenmiza", GetType(System.Decimal))
                dataTable.Columns.Add(datColumn)
            End If
            If c3 = 2 Then 'BOARD VENTAPROP
                'Column
                datColumn = New System.Data.DataColumn("T.Venta Pro", GetType(System.Decimal))
                dataTable.Columns.Add(datColumn)
            End If
            If c3 = 3 Then 'BOARD REGALIAS
                'Column
                datColumn = New System.Data.DataColumn("T.Regalías", GetType(System.Decimal))
                dataTable.Columns.Add(datColumn)
            End If
            If c3 = 4 Then 'BOARD SALARIOS
                'Column
                datColumn = New System.Data.DataColumn("T.Sal/Jorn", GetType(System.Decimal))
                dataTable.Columns.Add(datColumn)
            End If
            If c3 = 5 Then 'BOARD ESPECTACULOS
                'Column
                datColumn = New System.Data.DataColumn("T.Espectac", GetType(System.Decimal))
                dataTable.Columns.Add(datColumn)
            End If
            If c3 = 6 Then 'BOARD INTERESES102305
                'Column
                datColumn = New System.Data.DataColumn("T.Int1023.05", GetType(System.Decimal))
                dataTable.Columns.Add(datColumn)
            End If
            If c3 = 7 Then 'BOARD INTERESES102304
                'Column
                datColumn = New System.Data.DataColumn("T.Int1023.04", GetType(System.Decimal))
                dataTable.Columns.Add(datColumn)
            End If
            If c3 = 8 Then 'BOARD PLANPENSIONES
                'Column
                datColumn = New System.Data.DataColumn("T.Plan Pens", GetType(System.Decimal))
                dataTable.Columns.Add(datColumn)
            End If
            If c3 = 9 Then 'BOARD EQUIPO
                'Column
                datColumn = New System.Data.DataColumn("T.Eq. Depor", GetType(System.Decimal))
                dataTable.Columns.Add(datColumn)
            End If
            If c3 = 10 Then 'BOARD DIVIDEN102325
                'Column
                datColumn = New System.Data.DataColumn("T.Div1023.25", GetType(System.Decimal))
                dataTable.Columns.Add(datColumn)
            End If
            If c3 = 11 Then 'BOARD DIVIDEN106211
                'Column
                datColumn = New System.Data.DataColumn("T.Div1062.11", GetType(System.Decimal))
                dataTable.Columns.Add(datColumn)
            End If
            If c3 = 12 Then 'BOARD DIVIDEN106208
                'Column
                datColumn = New System.Data.DataColumn("T.Div1062.08", GetType(System.Decimal))
                dataTable.Columns.Add(datColumn)
            End If
            If c3 = 13 Then 'BOARD PRIMASEG
                'Column
                datColumn = New System.Data.DataColumn("T.Prima Seg", GetType(System.Decimal))
                dataTable.Columns.Add(datColumn)
            End If
            If c3 = 14 Then 'BOARD TELECOMU
                'Column
                datColumn = New System.Data.DataColumn("T.Telecomu", GetType(System.Decimal))
                dataTable.Columns.Add(datColumn)
            End If
            If c3 = 15 Then 'BOARD ANUNCIOS
                'Column
                datColumn = New System.Data.DataColumn("T.Anuncios", GetType(System.Decimal))
                dataTable.Columns.Add(datColumn)
            End If
            If c3 = 16 Then 'BOARD OTROSINT
                'Column
                datColumn = New System.Data.DataColumn("T.Otr Inter", GetType(System.Decimal))
                dataTable.Columns.Add(datColumn)
            End If
            If c3 = 17 Then 'BOARD HERRAMIEN
                'Column
                datColumn = New System.Data.DataColumn("T.Herramien", GetType(System.Decimal))
                dataTable.Columns.Add(datColumn)
            End If
        End If

        'Column
        datColumn = New System.Data.DataColumn("T.Pagos", GetType(System.Decimal))
        ' T.Pagos is not read from the database. Each row computes it below from four of the fixed
        ' sums.
        dataTable.Columns.Add(datColumn)

        'Column
        datColumn = New System.Data.DataColumn("T.Retenido", GetType(System.Decimal))
        ' T.Retenido comes from SumTotRet. Its SQL sum adds the withheld fields of the fixed types
        ' plus the field names placed in valor7 to valor9.
        dataTable.Columns.Add(datColumn)

        'Column
        datColumn = New System.Data.DataColumn("Total Neto", GetType(System.Decimal))
        ' Total Neto is taken straight from SUM(pPagTotal), not worked out from the two columns
        ' before it.
        dataTable.Columns.Add(datColumn)

        datColumn = Nothing
        ' Autosize runs while the table has columns but no rows, since the rows were cleared
        ' above. Columns 0 and 1 get fixed widths further down.
        Me.ug1.DisplayLayout.PerformAutoResizeColumns(True, PerformAutoSizeType.VisibleRows)


        'AGREGAR TOTALES
        band1.Summaries.Clear()

        ' Footer sums for the seven fixed payment columns. The summaries were cleared just before,
        ' so repeated calls replace the footer instead of adding a second copy of each sum. Format
        ' and alignment for these are set later in one block, once all summaries exist.
        Dim band1SummarySettings0 As SummarySettings = band1.Summaries.Add(SummaryType.Sum, band1.Columns("T.Serv Prs"))
        Dim band1SummarySettings1 As SummarySettings = band1.Summaries.Add(SummaryType.Sum, band1.Columns("T.Comisión"))
        Dim band1SummarySettings12 As SummarySettings = band1.Summaries.Add(SummaryType.Sum, band1.Columns("T.Renta"))
        Dim band1SummarySettings2 As SummarySettings = band1.Summaries.Add(SummaryType.Sum, band1.Columns("T.Dividendos"))
        Dim band1SummarySettings3 As SummarySettings = band1.Summaries.Add(SummaryType.Sum, band1.Columns("T.Distri Soc"))
        Dim band1SummarySettings4 As SummarySettings = band1.Summaries.Add(SummaryType.Sum, band1.Columns("T.Otr Pagos"))
        Dim band1SummarySettings5 As SummarySettings = band1.Summaries.Add(SummaryType.Sum, band1.Columns("T.Red Bruto"))
        ' Footer sums for the extra column, covering codes 1 to 17. Each branch sets its format
        ' and alignment straight away because its local variable exists only inside that If block.
        If c1 > 0 Then
            If c1 = 1 Then 'BOARD INDEXPAG
                Dim band1SummarySettings6 As SummarySettings = band1.Summaries.Add(SummaryType.Sum, band1.Columns("T.Indenmiza"))
                band1SummarySettings6.DisplayFormat = "{0:n}"
                band1SummarySettings6.Appearance.TextHAlign = 3
            End If
            If c1 = 2 Then 'BOARD VENTAPROP
                Dim band1SummarySettings6 As SummarySettings = band1.Summaries.Add(SummaryType.Sum, band1.Columns("T.Venta Pro"))
                band1SummarySettings6.DisplayFormat = "{0:n}"
                band1SummarySettings6.Appearance.TextHAlign = 3
            End If
            If c1 = 3 Then 'BOARD REGALIAS
                Dim band1SummarySettings6 As SummarySettings = band1.Summaries.Add(SummaryType.Sum, band1.Columns("T.Regalías"))
                band1SummarySettings6.DisplayFormat = "{0:n}"
                band1SummarySettings6.Appearance.TextHAlign = 3
            End If
            If c1 = 4 Then 'BOARD SALARIOS
                Dim band1SummarySettings6 As SummarySettings = band1.Summaries.Add(SummaryType.Sum, band1.Columns("T.Sal/Jorn"))
                band1SummarySettings6.DisplayFormat = "{0:n}"
                band1SummarySettings6.Appearance.TextHAlign = 3
            End If
            If c1 = 5 Then 'BOARD ESPECTACULOS
                Dim band1SummarySettings6 As SummarySettings = band1.Summaries.Add(SummaryType.Sum, band1.Columns("T.Espectac"))
                band1SummarySettings6.DisplayFormat = "{0:n}"
                band1SummarySettings6.Appearance.TextHAlign = 3
            End If
            If c1 = 6 Then 'BOARD INTERESES102305
                Dim band1SummarySettings6 As SummarySettings = band1.Summaries.Add(SummaryType.Sum, band1.Columns("T.Int1023.05"))
                band1SummarySettings6.DisplayFormat = "{0:n}"
                band1SummarySettings6.Appearance.TextHAlign = 3
            End If
            If c1 = 7 Then 'BOARD INTERESES102304
                Dim band1SummarySettings6 As SummarySettings = band1.Summaries.Add(SummaryType.Sum, band1.Columns("T.Int1023.04"))
                band1SummarySettings6.DisplayFormat = "{0:n}"
                band1SummarySettings6.Appearance.TextHAlign = 3
            End If
            If c1 = 8 Then 'BOARD PLANPENSIONES
                Dim band1SummarySettings6 As SummarySettings = band1.Summaries.Add(SummaryType.Sum, band1.Columns("T.Plan Pens"))
                band1SummarySettings6.DisplayFormat = "{0:n}"
                band1SummarySettings6.Appearance.TextHAlign = 3
            End If
            If c1 = 9 Then 'BOARD EQUIPO
                Dim band1SummarySettings6 As SummarySettings = band1.Summaries.Add(SummaryType.Sum, band1.Columns("T.Eq. Depor"))
                band1SummarySettings6.DisplayFormat = "{0:n}"
                band1SummarySettings6.DisplayFormat = "{0:n}"
                band1SummarySettings6.Appearance.TextHAlign = 3
            End If
            If c1 = 10 Then 'BOARD DIVIDEN102325
                Dim band1SummarySettings6 As SummarySettings = band1.Summaries.Add(SummaryType.Sum, band1.Columns("T.Div1023.25"))
                band1SummarySettings6.DisplayFormat = "{0:n}"
                band1SummarySettings6.DisplayFormat = "{0:n}"
                band1SummarySettings6.Appearance.TextHAlign = 3
            End If
            If c1 = 11 Then 'BOARD DIVIDEN106211
                Dim band1SummarySettings6 As SummarySettings = band1.Summaries.Add(SummaryType.Sum, band1.Columns("T.Div1062.11"))
                band1SummarySettings6.DisplayFormat = "{0:n}"
                band1SummarySettings6.DisplayFormat = "{0:n}"
                band1SummarySettings6.Appearance.TextHAlign = 3
            End If
            If c1 = 12 Then 'BOARD DIVIDEN106208
                Dim band1SummarySettings6 As SummarySettings = band1.Summaries.Add(SummaryType.Sum, band1.Columns("T.Div1062.08"))
                band1SummarySettings6.DisplayFormat = "{0:n}"
                band1SummarySettings6.DisplayFormat = "{0:n}"
                band1SummarySettings6.Appearance.TextHAlign = 3
            End If
            If c1 = 13 Then 'BOARD PRIMASEG
                Dim band1SummarySettings6 As SummarySettings = band1.Summaries.Add(SummaryType.Sum, band1.Columns("T.Prima Seg"))
                band1SummarySettings6.DisplayFormat = "{0:n}"
                band1SummarySettings6.DisplayFormat = "{0:n}"
                band1SummarySettings6.Appearance.TextHAlign = 3
            End If
            If c1 = 14 Then 'BOARD TELECOMU
                Dim band1SummarySettings6 As SummarySettings = band1.Summaries.Add(SummaryType.Sum, band1.Columns("T.Telecomu"))
                band1SummarySettings6.DisplayFormat = "{0:n}"
                band1SummarySettings6.DisplayFormat = "{0:n}"
                band1SummarySettings6.Appearance.TextHAlign = 3
            End If
            If c1 = 15 Then 'BOARD ANUNCIOS
                Dim band1SummarySettings6 As SummarySettings = band1.Summaries.Add(SummaryType.Sum, band1.Columns("T.Anuncios"))
                band1SummarySettings6.DisplayFormat = "{0:n}"
                band1SummarySettings6.DisplayFormat = "{0:n}"
                band1SummarySettings6.Appearance.TextHAlign = 3
            End If
            If c1 = 16 Then 'BOARD OTROSINT
                Dim band1SummarySettings6 As SummarySettings = band1.Summaries.Add(SummaryType.Sum, band1.Columns("T.Otr Inter"))
                band1SummarySettings6.DisplayFormat = "{0:n}"
                band1SummarySettings6.Appearance.TextHAlign = 3
            End If
            If c1 = 17 Then 'BOARD HERRAMIEN
                Dim band1SummarySettings6 As SummarySettings = band1.Summaries.Add(SummaryType.Sum, band1.Columns("T.Herramien"))
                band1SummarySettings6.DisplayFormat = "{0:n}"
                band1SummarySettings6.Appearance.TextHAlign = 3
            End If
        End If
        ' Same footer-sum branches, this time for the column that c2 created.
        If c2 > 0 Then
            If c2 = 1 Then 'BOARD INDEXPAG
                Dim band1SummarySettings6 As SummarySettings = band1.Summaries.Add(SummaryType.Sum, band1.Columns("T.Indenmiza"))
                band1SummarySettings6.DisplayFormat = "{0:n}"
                band1SummarySettings6.Appearance.TextHAlign = 3
            End If
            If c2 = 2 Then 'BOARD VENTAPROP
                Dim band1SummarySettings6 As SummarySettings = band1.Summaries.Add(SummaryType.Sum, band1.Columns("T.Venta Pro"))
                band1SummarySettings6.DisplayFormat = "{0:n}"
                band1SummarySettings6.Appearance.TextHAlign = 3
            End If
            If c2 = 3 Then 'BOARD REGALIAS
                Dim band1SummarySettings6 As SummarySettings = band1.Summaries.Add(SummaryType.Sum, band1.Columns("T.Regalías"))
                band1SummarySettings6.DisplayFormat = "{0:n}"
                band1SummarySettings6.Appearance.TextHAlign = 3
            End If
            If c2 = 4 Then 'BOARD SALARIOS
                Dim band1SummarySettings6 As SummarySettings = band1.Summaries.Add(SummaryType.Sum, band1.Columns("T.Sal/Jorn"))
                band1SummarySettings6.DisplayFormat = "{0:n}"
                band1SummarySettings6.Appearance.TextHAlign = 3
            End If
            If c2 = 5 Then 'BOARD ESPECTACULOS
                Dim band1SummarySettings6 As SummarySettings = band1.Summaries.Add(SummaryType.Sum, band1.Columns("T.Espectac"))
                band1SummarySettings6.DisplayFormat = "{0:n}"
                band1SummarySettings6.Appearance.TextHAlign = 3
            End If
            If c2 = 6 Then 'BOARD INTERESES102305
                Dim band1SummarySettings6 As SummarySettings = band1.Summaries.Add(SummaryType.Sum, band1.Columns("T.Int1023.05"))
                band1SummarySettings6.DisplayFormat = "{0:n}"
                band1SummarySettings6.Appearance.TextHAlign = 3
            End If
            If c2 = 7 Then 'BOARD INTERESES102304
                Dim band1SummarySettings6 As SummarySettings = band1.Summaries.Add(SummaryType.Sum, band1.Columns("T.Int1023.04"))
                band1SummarySettings6.DisplayFormat = "{0:n}"
                band1SummarySettings6.Appearance.TextHAlign = 3
            End If
            If c2 = 8 Then 'BOARD PLANPENSIONES
                Dim band1SummarySettings6 As SummarySettings = band1.Summaries.Add(SummaryType.Sum, band1.Columns("T.Plan Pens"))
                band1SummarySettings6.DisplayFormat = "{0:n}"
                band1SummarySettings6.Appearance.TextHAlign = 3
            End If
            If c2 = 9 Then 'BOARD EQUIPO
                Dim band1SummarySettings6 As SummarySettings = band1.Summaries.Add(SummaryType.Sum, band1.Columns("T.Eq. Depor"))
                band1SummarySettings6.DisplayFormat = "{0:n}"
                band1SummarySettings6.Appearance.TextHAlign = 3
            End If
            If c2 = 10 Then 'BOARD DIVIDEN102325
                Dim band1SummarySettings6 As SummarySettings = band1.Summaries.Add(SummaryType.Sum, band1.Columns("T.Div1023.25"))
                band1SummarySettings6.DisplayFormat = "{0:n}"
                band1SummarySettings6.DisplayFormat = "{0:n}"
                band1SummarySettings6.Appearance.TextHAlign = 3
            End If
            If c2 = 11 Then 'BOARD DIVIDEN106211
                Dim band1SummarySettings6 As SummarySettings = band1.Summaries.Add(SummaryType.Sum, band1.Columns("T.Div1062.11"))
                band1SummarySettings6.DisplayFormat = "{0:n}"
                band1SummarySettings6.DisplayFormat = "{0:n}"
                band1SummarySettings6.Appearance.TextHAlign = 3
            End If
            If c2 = 12 Then 'BOARD DIVIDEN106208
                Dim band1SummarySettings6 As SummarySettings = band1.Summaries.Add(SummaryType.Sum, band1.Columns("T.Div1062.08"))
                band1SummarySettings6.DisplayFormat = "{0:n}"
                band1SummarySettings6.DisplayFormat = "{0:n}"
                band1SummarySettings6.Appearance.TextHAlign = 3
            End If
            If c2 = 13 Then 'BOARD PRIMASEG
                Dim band1SummarySettings6 As SummarySettings = band1.Summaries.Add(SummaryType.Sum, band1.Columns("T.Prima Seg"))
                band1SummarySettings6.DisplayFormat = "{0:n}"
                band1SummarySettings6.DisplayFormat = "{0:n}"
                band1SummarySettings6.Appearance.TextHAlign = 3
            End If
            If c2 = 14 Then 'BOARD TELECOMU
                Dim band1SummarySettings6 As SummarySettings = band1.Summaries.Add(SummaryType.Sum, band1.Columns("T.Telecomu"))
                band1SummarySettings6.DisplayFormat = "{0:n}"
                band1SummarySettings6.DisplayFormat = "{0:n}"
                band1SummarySettings6.Appearance.TextHAlign = 3
            End If
            If c2 = 15 Then 'BOARD ANUNCIOS
                Dim band1SummarySettings6 As SummarySettings = band1.Summaries.Add(SummaryType.Sum, band1.Columns("T.Anuncios"))
                band1SummarySettings6.DisplayFormat = "{0:n}"
                band1SummarySettings6.DisplayFormat = "{0:n}"
                band1SummarySettings6.Appearance.TextHAlign = 3
            End If
            If c2 = 16 Then 'BOARD OTROSINT
                Dim band1SummarySettings6 As SummarySettings = band1.Summaries.Add(SummaryType.Sum, band1.Columns("T.Otr Inter"))
                band1SummarySettings6.DisplayFormat = "{0:n}"
                band1SummarySettings6.Appearance.TextHAlign = 3
            End If
            If c2 = 17 Then 'BOARD HERRAMIEN
                Dim band1SummarySettings6 As SummarySettings = band1.Summaries.Add(SummaryType.Sum, band1.Columns("T.Herramien"))
                band1SummarySettings6.DisplayFormat = "{0:n}"
                band1SummarySettings6.Appearance.TextHAlign = 3
            End If
        End If
        ' Same footer-sum branches for the column that c3 created.
        If c3 > 0 Then
            If c3 = 1 Then 'BOARD INDEXPAG
                Dim band1SummarySettings6 As SummarySettings = band1.Summaries.Add(SummaryType.Sum, band1.Columns("T.Indenmiza"))
                band1SummarySettings6.DisplayFormat = "{0:n}"
                band1SummarySettings6.Appearance.TextHAlign = 3
            End If
            If c3 = 2 Then 'BOARD VENTAPROP
                Dim band1SummarySettings6 As SummarySettings = band1.Summaries.Add(SummaryType.Sum, band1.Columns("T.Venta Pro"))
                band1SummarySettings6.DisplayFormat = "{0:n}"
                band1SummarySettings6.Appearance.TextHAlign = 3
            End If
            If c3 = 3 Then 'BOARD REGALIAS
                Dim band1SummarySettings6 As SummarySettings = band1.Summaries.Add(SummaryType.Sum, band1.Columns("T.Regalías"))
                band1SummarySettings6.DisplayFormat = "{0:n}"
                band1SummarySettings6.Appearance.TextHAlign = 3
            End If
            If c3 = 4 Then 'BOARD SALARIOS
                Dim band1SummarySettings6 As SummarySettings = band1.Summaries.Add(SummaryType.Sum, band1.Columns("T.Sal/Jorn"))
                band1SummarySettings6.DisplayFormat = "{0:n}"
                band1SummarySettings6.Appearance.TextHAlign = 3
            End If
            If c3 = 5 Then 'BOARD ESPECTACULOS
                Dim band1SummarySettings6 As SummarySettings = band1.Summaries.Add(SummaryType.Sum, band1.Columns("T.Espectac"))
                band1SummarySettings6.DisplayFormat = "{0:n}"
                band1SummarySettings6.Appearance.TextHAlign = 3
            End If
            If c3 = 6 Then 'BOARD INTERESES102305
                Dim band1SummarySettings6 As SummarySettings = band1.Summaries.Add(SummaryType.Sum, band1.Columns("T.Int1023.05"))
                band1SummarySettings6.DisplayFormat = "{0:n}"
                band1SummarySettings6.Appearance.TextHAlign = 3
            End If
            If c3 = 7 Then 'BOARD INTERESES102304
                Dim band1SummarySettings6 As SummarySettings = band1.Summaries.Add(SummaryType.Sum, band1.Columns("T.Int1023.04"))
                band1SummarySettings6.DisplayFormat = "{0:n}"
                band1SummarySettings6.Appearance.TextHAlign = 3
            End If
            If c3 = 8 Then 'BOARD PLANPENSIONES
                Dim band1SummarySettings6 As SummarySettings = band1.Summaries.Add(SummaryType.Sum, band1.Columns("T.Plan Pens"))
                band1SummarySettings6.DisplayFormat = "{0:n}"
                band1SummarySettings6.Appearance.TextHAlign = 3
            End If
            If c3 = 9 Then 'BOARD EQUIPO
                Dim band1SummarySettings6 As SummarySettings = band1.Summaries.Add(SummaryType.Sum, band1.Columns("T.Eq. Depor"))
                band1SummarySettings6.DisplayFormat = "{0:n}"
                band1SummarySettings6.Appearance.TextHAlign = 3
            End If
            If c3 = 10 Then 'BOARD DIVIDEN102325
                Dim band1SummarySettings6 As SummarySettings = band1.Summaries.Add(SummaryType.Sum, band1.Columns("T.Div1023.25"))
                band1SummarySettings6.DisplayFormat = "{0:n}"
                band1SummarySettings6.DisplayFormat = "{0:n}"
                band1SummarySettings6.Appearance.TextHAlign = 3
            End If
            If c3 = 11 Then 'BOARD DIVIDEN106211
                Dim band1SummarySettings6 As SummarySettings = band1.Summaries.Add(SummaryType.Sum, band1.Columns("T.Div1062.11"))
                band1SummarySettings6.DisplayFormat = "{0:n}"
                band1SummarySettings6.DisplayFormat = "{0:n}"
                band1SummarySettings6.Appearance.TextHAlign = 3
            End If
            If c3 = 12 Then 'BOARD DIVIDEN106208
                Dim band1SummarySettings6 As SummarySettings = band1.Summaries.Add(SummaryType.Sum, band1.Columns("T.Div1062.08"))
                band1SummarySettings6.DisplayFormat = "{0:n}"
                band1SummarySettings6.DisplayFormat = "{0:n}"
                band1SummarySettings6.Appearance.TextHAlign = 3
            End If
            If c3 = 13 Then 'BOARD PRIMASEG
                Dim band1SummarySettings6 As SummarySettings = band1.Summaries.Add(SummaryType.Sum, band1.Columns("T.Prima Seg"))
                band1SummarySettings6.DisplayFormat = "{0:n}"
                band1SummarySettings6.DisplayFormat = "{0:n}"
                band1SummarySettings6.Appearance.TextHAlign = 3
            End If
            If c3 = 14 Then 'BOARD TELECOMU
                Dim band1SummarySettings6 As SummarySettings = band1.Summaries.Add(SummaryType.Sum, band1.Columns("T.Telecomu"))
                band1SummarySettings6.DisplayFormat = "{0:n}"
                band1SummarySettings6.DisplayFormat = "{0:n}"
                band1SummarySettings6.Appearance.TextHAlign = 3
            End If
            If c3 = 15 Then 'BOARD ANUNCIOS
                Dim band1SummarySettings6 As SummarySettings = band1.Summaries.Add(SummaryType.Sum, band1.Columns("T.Anuncios"))
                band1SummarySettings6.DisplayFormat = "{0:n}"
                band1SummarySettings6.DisplayFormat = "{0:n}"
                band1SummarySettings6.Appearance.TextHAlign = 3

            End If
            If c3 = 16 Then 'BOARD OTROSINT
                Dim band1SummarySettings6 As SummarySettings = band1.Summaries.Add(SummaryType.Sum, band1.Columns("T.Otr Inter"))
                band1SummarySettings6.DisplayFormat = "{0:n}"
                band1SummarySettings6.Appearance.TextHAlign = 3
            End If
            If c3 = 17 Then 'BOARD HERRAMIEN
                Dim band1SummarySettings6 As SummarySettings = band1.Summaries.Add(SummaryType.Sum, band1.Columns("T.Herramien"))
                band1SummarySettings6.DisplayFormat = "{0:n}"
                band1SummarySettings6.Appearance.TextHAlign = 3
            End If
        End If

        ' Sums for the three trailing columns, formatted below together with the fixed ones. The
        ' Formula summary on Fecha Pago that follows has no formula, and its DisplayFormat has no
        ' placeholder, so it shows only the word Totales as the footer label.
        Dim band1SummarySettings7 As SummarySettings = band1.Summaries.Add(SummaryType.Sum, band1.Columns("T.Pagos"))
        Dim band1SummarySettings8 As SummarySettings = band1.Summaries.Add(SummaryType.Sum, band1.Columns("T.Retenido"))
        Dim band1SummarySettings9 As SummarySettings = band1.Summaries.Add(SummaryType.Sum, band1.Columns("Total Neto"))

        'grp
        Dim band1SummarySettings10 As SummarySettings = band1.Summaries.Add(SummaryType.Formula, band1.Columns("Fecha Pago"))

        ' The n format prints each footer sum with group separators in the current culture, the
        ' same style as the FormatNumber text written into each row.
        band1SummarySettings0.DisplayFormat = "{0:n}"
        band1SummarySettings0.Appearance.TextHAlign = 3

        band1SummarySettings1.DisplayFormat = "{0:n}"
        band1SummarySettings1.Appearance.TextHAlign = 3

        band1SummarySettings12.DisplayFormat = "{0:n}"
        band1SummarySettings12.Appearance.TextHAlign = 3

        band1SummarySettings2.DisplayFormat = "{0:n}"
        band1SummarySettings2.Appearance.TextHAlign = 3

        band1SummarySettings3.DisplayFormat = "{0:n}"
        band1SummarySettings3.Appearance.TextHAlign = 3

        band1SummarySettings4.DisplayFormat = "{0:n}"
        band1SummarySettings4.Appearance.TextHAlign = 3

        band1SummarySettings5.DisplayFormat = "{0:n}"
        band1SummarySettings5.Appearance.TextHAlign = 3

        band1SummarySettings7.DisplayFormat = "{0:n}"
        band1SummarySettings7.Appearance.TextHAlign = 3

        band1SummarySettings8.DisplayFormat = "{0:n}"
        band1SummarySettings8.Appearance.TextHAlign = 3

        band1SummarySettings9.DisplayFormat = "{0:n}"
        band1SummarySettings9.Appearance.TextHAlign = 3
        'grp
        band1SummarySettings10.DisplayFormat = "Totales"


        ' The footer caption row is hidden, so the gold footer shows only the sums and the Totales
        ' label.
        With band1.Override
            .SummaryFooterCaptionAppearance.BackColor = Color.Gold
            .SummaryFooterCaptionVisible = DefaultableBoolean.False
            .SummaryFooterAppearance.BackColor = Color.Gold
            .SummaryValueAppearance.BackColor = Color.Gold
            ' Turns off the user row-summary button on each data column. This has to come after
            ' the columns exist, since each one is looked up by name.
            band1.Columns("Contr").AllowRowSummaries = AllowRowSummaries.False
            band1.Columns("T.Serv Prs").AllowRowSummaries = AllowRowSummaries.False
            band1.Columns("T.Comisión").AllowRowSummaries = AllowRowSummaries.False
            band1.Columns("T.Renta").AllowRowSummaries = AllowRowSummaries.False
            band1.Columns("T.Dividendos").AllowRowSummaries = AllowRowSummaries.False
            band1.Columns("T.Distri Soc").AllowRowSummaries = AllowRowSummaries.False
            band1.Columns("T.Otr Pagos").AllowRowSummaries = AllowRowSummaries.False
            band1.Columns("T.Red Bruto").AllowRowSummaries = AllowRowSummaries.False

            ' valor7, valor8 and valor9 are shared Variables fields, cleared on every call and
            ' then set to the withheld field of each chosen category. They are later joined into
            ' the SumTotRet expression, so clearing them keeps a name left from an earlier call
            ' out of this query.
            Variables.valor7 = ""
            Variables.valor8 = ""
            Variables.valor9 = ""

            ' Code-to-field table for c1, using the same codes as the column table. For example,
            ' c1 = 3 turns off the Regalías summary button and sets valor7 to pRegaliasR.
            If c1 > 0 Then
                If c1 = 1 Then 'BOARD INDEXPAG
                    band1.Columns("T.Indenmiza").AllowRowSummaries = AllowRowSummaries.False
                    Variables.valor7 = "pPagIndemR"
                End If
                If c1 = 2 Then 'BOARD VENTAPROP
                    band1.Columns("T.Venta Pro").AllowRowSummaries = AllowRowSummaries.False
                    Variables.valor7 = "pVentaPropiR"
                End If
                If c1 = 3 Then 'BOARD REGALIAS
                    band1.Columns("T.Regalías").AllowRowSummaries = AllowRowSummaries.False
                    Variables.valor7 = "pRegaliasR"
                End If
                If c1 = 4 Then 'BOARD SALARIOS
                    band1.Columns("T.Sal/Jorn").AllowRowSummaries = AllowRowSummaries.False
                    Variables.valor7 = "pSalarJornR"
                End If
                If c1 = 5 Then 'BOARD ESPECTACULOS
                    band1.Columns("T.Espectac").AllowRowSummaries = AllowRowSummaries.False
                    Variables.valor7 = "pEspectaculosR"
                End If
                If c1 = 6 Then 'BOARD INTERESES102305
                    band1.Columns("T.Int1023.05").AllowRowSummaries = AllowRowSummaries.False
                    Variables.valor7 = "pInt102305R"
                End If
                If c1 = 7 Then 'BOARD INTERESES102304
                    band1.Columns("T.Int1023.04").AllowRowSummaries = AllowRowSummaries.False
                    Variables.valor7 = "pInt102304R"
                End If
                If c1 = 8 Then 'BOARD PLANPENSIONES
                    band1.Columns("T.Plan Pens").AllowRowSummaries = AllowRowSummaries.False
                    Variables.valor7 = "pDistPlnPenR"
                End If
                If c1 = 9 Then 'BOARD EQUIPO
                    band1.Columns("T.Eq. Depor").AllowRowSummaries = AllowRowSummaries.False
                    Variables.valor7 = "pRemEqDepR"
                End If
                If c1 = 10 Then 'BOARD DIVIDEN102325
                    band1.Columns("T.Div1023.25").AllowRowSummaries = AllowRowSummaries.False
                    Variables.valor7 = "pDiv102325R"
                End If
                If c1 = 11 Then 'BOARD DIVIDEN106211
                    band1.Columns("T.Div1062.11").AllowRowSummaries = AllowRowSummaries.False
                    Variables.valor7 = "pDiv106211R"
                End If
                If c1 = 12 Then 'BOARD DIVIDEN106208
                    band1.Columns("T.Div1062.08").AllowRowSummaries = AllowRowSummaries.False
                    Variables.valor7 = "pDiv106208R"
                End If
                If c1 = 13 Then 'BOARD PRIMASEG
                    band1.Columns("T.Prima Seg").AllowRowSummaries = AllowRowSummaries.False
                    Variables.valor7 = "pPrimaSeg"
                End If
                If c1 = 14 Then 'BOARD TELECOMU
                    band1.Columns("T.Telecomu").AllowRowSummaries = AllowRowSummaries.False
                    Variables.valor7 = "pTelecomu"
                End If
                If c1 = 15 Then 'BOARD ANUNCIOS
                    band1.Columns("T.Anuncios").AllowRowSummaries = AllowRowSummaries.False
                    Variables.valor7 = "pAnuncios"
                End If
                If c1 = 16 Then 'BOARD OTROSINT
                    band1.Columns("T.Otr Inter").AllowRowSummaries = AllowRowSummaries.False
                    Variables.valor7 = "pOtrosInter"
                End If
                If c1 = 17 Then 'BOARD HERRAMIEN
                    band1.Columns("T.Herramien").AllowRowSummaries = AllowRowSummaries.False
                    Variables.valor7 = "pHerramient"
                End If
            End If
            ' Same table for c2; the field name goes to valor8.
            If c2 > 0 Then
                If c2 = 1 Then 'BOARD INDEXPAG
                    band1.Columns("T.Indenmiza").AllowRowSummaries = AllowRowSummaries.False
                    Variables.valor8 = "pPagIndemR"
                End If
                If c2 = 2 Then 'BOARD VENTAPROP
                    band1.Columns("T.Venta Pro").AllowRowSummaries = AllowRowSummaries.False
                    Variables.valor8 = "pVentaPropiR"
                End If
                If c2 = 3 Then 'BOARD REGALIAS
                    band1.Columns("T.Regalías").AllowRowSummaries = AllowRowSummaries.False
                    Variables.valor8 = "pRegaliasR"
                End If
                If c2 = 4 Then 'BOARD SALARIOS
                    band1.Columns("T.Sal/Jorn").AllowRowSummaries = AllowRowSummaries.False
                    Variables.valor8 = "pSalarJornR"
                End If
                If c2 = 5 Then 'BOARD ESPECTACULOS
                    band1.Columns("T.Espectac").AllowRowSummaries = AllowRowSummaries.False
                    Variables.valor8 = "pEspectaculosR"
                End If
                If c2 = 6 Then 'BOARD INTERESES102305
                    band1.Columns("T.Int1023.05").AllowRowSummaries = AllowRowSummaries.False
                    Variables.valor8 = "pInt102305R"
                End If
                If c2 = 7 Then 'BOARD INTERESES102304
                    band1.Columns("T.Int1023.04").AllowRowSummaries = AllowRowSummaries.False
                    Variables.valor8 = "pInt102304R"
                End If
                If c2 = 8 Then 'BOARD PLANPENSIONES
                    band1.Columns("T.Plan Pens").AllowRowSummaries = AllowRowSummaries.False
                    Variables.valor8 = "pDistPlnPenR"
                End If
                If c2 = 9 Then 'BOARD EQUIPO
                    band1.Columns("T.Eq. Depor").AllowRowSummaries = AllowRowSummaries.False
                    Variables.valor8 = "pRemEqDepR"
                End If
                If c2 = 10 Then 'BOARD DIVIDEN102325
                    band1.Columns("T.Div1023.25").AllowRowSummaries = AllowRowSummaries.False
                    Variables.valor8 = "pDiv102325R"
                End If
                If c2 = 11 Then 'BOARD DIVIDEN106211
                    band1.Columns("T.Div1062.11").AllowRowSummaries = AllowRowSummaries.False
                    Variables.valor8 = "pDiv106211R"
                End If
                If c2 = 12 Then 'BOARD DIVIDEN106208
                    band1.Columns("T.Div1062.08").AllowRowSummaries = AllowRowSummaries.False
                    Variables.valor8 = "pDiv106208R"
                End If
                If c2 = 13 Then 'BOARD PRIMASEG
                    band1.Columns("T.Prima Seg").AllowRowSummaries = AllowRowSummaries.False
                    Variables.valor8 = "pPrimaSeg"
                End If
                If c2 = 14 Then 'BOARD TELECOMU
                    band1.Columns("T.Telecomu").AllowRowSummaries = AllowRowSummaries.False
                    Variables.valor8 = "pTelecomu"
                End If
                If c2 = 15 Then 'BOARD ANUNCIOS
                    band1.Columns("T.Anuncios").AllowRowSummaries = AllowRowSummaries.False
                    Variables.valor8 = "pAnuncios"
                End If
                If c2 = 16 Then 'BOARD OTROSINT
                    band1.Columns("T.Otr Inter").AllowRowSummaries = AllowRowSummaries.False
                    Variables.valor8 = "pOtrosInter"
                End If
                If c2 = 17 Then 'BOARD HERRAMIEN
                    band1.Columns("T.Herramien").AllowRowSummaries = AllowRowSummaries.False
                    Variables.valor8 = "pHerramient"
                End If
            End If
            ' Same table for c3; the field name goes to valor9.
            If c3 > 0 Then
                If c3 = 1 Then 'BOARD INDEXPAG
                    band1.Columns("T.Indenmiza").AllowRowSummaries = AllowRowSummaries.False
                    Variables.valor9 = "pPagIndemR"
                End If
                If c3 = 2 Then 'BOARD VENTAPROP
                    band1.Columns("T.Venta Pro").AllowRowSummaries = AllowRowSummaries.False
                    Variables.valor9 = "pVentaPropiR"
                End If
                If c3 = 3 Then 'BOARD REGALIAS
                    band1.Columns("T.Regalías").AllowRowSummaries = AllowRowSummaries.False
                    Variables.valor9 = "pRegaliasR"
                End If
                If c3 = 4 Then 'BOARD SALARIOS
                    band1.Columns("T.Sal/Jorn").AllowRowSummaries = AllowRowSummaries.False
                    Variables.valor9 = "pSalarJornR"
                End If
                If c3 = 5 Then 'BOARD ESPECTACULOS
                    band1.Columns("T.Espectac").AllowRowSummaries = AllowRowSummaries.False
                    Variables.valor9 = "pEspectaculosR"
                End If
                If c3 = 6 Then 'BOARD INTERESES102305
                    band1.Columns("T.Int1023.05").AllowRowSummaries = AllowRowSummaries.False
                    Variables.valor9 = "pInt102305R"
                End If
                If c3 = 7 Then 'BOARD INTERESES102304
                    band1.Columns("T.Int1023.04").AllowRowSummaries = AllowRowSummaries.False
                    Variables.valor9 = "pInt102304R"
                End If
                If c3 = 8 Then 'BOARD PLANPENSIONES
                    band1.Columns("T.Plan Pens").AllowRowSummaries = AllowRowSummaries.False
                    Variables.valor9 = "pDistPlnPenR"
                End If
                If c3 = 9 Then 'BOARD EQUIPO
                    band1.Columns("T.Eq. Depor").AllowRowSummaries = AllowRowSummaries.False
                    Variables.valor9 = "pRemEqDepR"
                End If
                If c3 = 10 Then 'BOARD DIVIDEN102325
                    band1.Columns("T.Div1023.25").AllowRowSummaries = AllowRowSummaries.False
                    Variables.valor9 = "pDiv102325R"
                End If
                If c3 = 11 Then 'BOARD DIVIDEN106211
                    band1.Columns("T.Div1062.11").AllowRowSummaries = AllowRowSummaries.False
                    Variables.valor9 = "pDiv106211R"
                End If
                If c3 = 12 Then 'BOARD DIVIDEN106208
                    band1.Columns("T.Div1062.08").AllowRowSummaries = AllowRowSummaries.False
                    Variables.valor9 = "pDiv106208R"
                End If
                If c3 = 13 Then 'BOARD PRIMASEG
                    band1.Columns("T.Prima Seg").AllowRowSummaries = AllowRowSummaries.False
                    Variables.valor9 = "pPrimaSeg"
                End If
                If c3 = 14 Then 'BOARD TELECOMU
                    band1.Columns("T.Telecomu").AllowRowSummaries = AllowRowSummaries.False
                    Variables.valor9 = "pTelecomu"
                End If
                If c3 = 15 Then 'BOARD ANUNCIOS
                    band1.Columns("T.Anuncios").AllowRowSummaries = AllowRowSummaries.False
                    Variables.valor9 = "pAnuncios"
                End If
                If c3 = 16 Then 'BOARD OTROSINT
                    band1.Columns("T.Otr Inter").AllowRowSummaries = AllowRowSummaries.False
                    Variables.valor9 = "pOtrosInter"
                End If
                If c3 = 17 Then 'BOARD HERRAMIEN
                    band1.Columns("T.Herramien").AllowRowSummaries = AllowRowSummaries.False
                    Variables.valor9 = "pHerramient"
                End If
            End If

            ' The trailing three columns also lose their summary button. Fecha Pago is not listed,
            ' so it keeps the band-wide setting.
            band1.Columns("T.Pagos").AllowRowSummaries = AllowRowSummaries.False
            band1.Columns("T.Retenido").AllowRowSummaries = AllowRowSummaries.False
            band1.Columns("Total Neto").AllowRowSummaries = AllowRowSummaries.False

        End With

        ' Alignment is set by position, not by name, so column order matters. Index 0 is Fecha
        ' Pago, 1 is Contr and 2 to 8 are the fixed types. After those come the extra columns,
        ' then T.Pagos, T.Retenido and Total Neto.
        Dim UltraGridBand1 = Me.ug1.DisplayLayout.Bands(0)

        With UltraGridBand1

            ' Fecha Pago is centred and set to width 90, which replaces the autosized width from
            ' above.
            .Columns(0).CellAppearance.TextHAlign = HAlign.Center
            .Columns(0).Width = 90

            ' Contr is centred at width 50; it holds only a count.
            .Columns(1).CellAppearance.TextHAlign = HAlign.Center
            .Columns(1).Width = 50

            ' Fixed payment columns at indexes 2 to 8 are right-aligned. Indexes 9 and 10 hold the
            ' first two columns after T.Red Bruto: extras if chosen, otherwise T.Pagos and
            ' T.Retenido.
            .Columns(2).CellAppearance.TextHAlign = HAlign.Right
            .Columns(3).CellAppearance.TextHAlign = HAlign.Right
            .Columns(4).CellAppearance.TextHAlign = HAlign.Right
            .Columns(5).CellAppearance.TextHAlign = HAlign.Right
            .Columns(6).CellAppearance.TextHAlign = HAlign.Right
            .Columns(7).CellAppearance.TextHAlign = HAlign.Right
            .Columns(8).CellAppearance.TextHAlign = HAlign.Right
            .Columns(9).CellAppearance.TextHAlign = HAlign.Right
            .Columns(10).CellAppearance.TextHAlign = HAlign.Right

            ' Each chosen code shifts the trailing columns right by one and right-aligns one more
            ' index. With c1, c2 and c3 all set, indexes 9 to 11 are the extras, 12 is T.Pagos and
            ' 13 is T.Retenido. Total Neto at 14 keeps the band's default alignment.
            If c1 > 0 Then
                .Columns(11).CellAppearance.TextHAlign = HAlign.Right
            End If
            If c2 > 0 Then
                .Columns(12).CellAppearance.TextHAlign = HAlign.Right
            End If
            If c3 > 0 Then
                .Columns(13).CellAppearance.TextHAlign = HAlign.Right
            End If

        End With

        'cargar movs
        FecPagoList.Clear()

        ' FecPagoList was emptied just above, so dates from an earlier call are not queried again.
        ' valcal is zeroed so the first row's T.Pagos starts from nothing.
        Variables.valcal = 0

        ' The range bounds are built as text: AnoInUse followed by 0101 and by 1231. This is the
        ' same yyyymmdd layout the row code later cuts apart with Mid.
        Variables.valor = Variables.AnoInUse & "0101"
        Variables.valor1 = Variables.AnoInUse & "1231"

        ' One connection serves both the date list and every per-date aggregate. MySQL allows only
        ' one open reader per connection, so all dates are first read into FecPagoList and that
        ' reader is closed before the aggregate queries start.
        Using cnCaA As New MySqlConnector.MySqlConnection(Database.GetMariaConString())
            cnCaA.Open()

            ' DISTINCT gives one row per payment date. DESC puts the newest date first, and grid
            ' rows keep that order because they are added in list order.
            Database.sql = "SELECT DISTINCT pFechaSer FROM pagos WHERE pFechaSer>=@desde AND pFechaSer<=@hasta ORDER BY pFechaSer DESC "
            Dim valor2 As String
            Using CmdA As New MySqlConnector.MySqlCommand(Database.sql, cnCaA)
                CmdA.Parameters.AddWithValue("@desde", Variables.valor)
                CmdA.Parameters.AddWithValue("@hasta", Variables.valor1)
                Using readera As MySqlConnector.MySqlDataReader = CmdA.ExecuteReader
                    Do While readera.Read
                        ' Kept as text. The loop below passes each value back as @fecha and also
                        ' cuts it up with Mid, so it is expected to hold year, month and day as
                        ' yyyymmdd digits.
                        FecPagoList.Add(readera("pFechaSer").ToString)
                    Loop
                End Using
            End Using

            ' valor2 holds the extra withheld-field terms joined into the SumTotRet sum. It stays
            ' empty when no extra category is chosen.
            valor2 = ""

            ' Each later branch rebuilds the whole string instead of appending to it, so the final
            ' value comes from the last branch whose code is set.
            If c1 > 0 Then
                valor2 = "+" & Variables.valor7
            End If

            ' Example: c1 = 1 and c2 = 4 give +pPagIndemR+pSalarJornR, and SumTotRet then also
            ' adds those two fields.
            If c2 > 0 Then
                valor2 = "+" & Variables.valor7 & "+" & Variables.valor8
            End If

            ' With all three codes set, all three names appear, in the order c1, c2, c3.
            If c3 > 0 Then
                valor2 = "+" & Variables.valor7 & "+" & Variables.valor8 & "+" & Variables.valor9
            End If

            ' One aggregate query per date. With an empty FecPagoList the loop body never runs,
            ' and ug1 is bound to a table with columns but no rows.
            For i As Integer = 0 To FecPagoList.Count - 1
                ' The query always returns every category sum, whether or not its column is shown,
                ' and the row code picks the aliases it needs. valor2 is joined into the SumTotRet
                ' expression as text, so it must be empty or a sequence of +field names, which the
                ' fixed names set above provide.
                Database.sql = "SELECT COUNT(*) as Ct, SUM(pTServPres) as SumTotSPI, SUM(pSPresCorp) as SumTotSPC, SUM(pComision) as SumTotCom, SUM(pRenta) as SumTotRen, SUM(pDividendos) as SumTotDiv, SUM(pDistSocie) as SumTotDist, SUM(pOtrosPagos) as SumTotOP, SUM(pReditoBruto) as SumTotRB, SUM(pPagIndem) as SumTotPI, SUM(pVentaPropi) as SumTotVP, SUM(pRegalias+pRegalias135) as SumTotRe, SUM(pSalarJorn) as SumTotSJ, SUM(pEspectaculos) as SumTotEs, SUM(pInt102305) as SumTot15, SUM(pInt102304) as SumTot14, SUM(pDistPlnPen) as SumTotDP, SUM(pRemEqDep) as SumTotED, SUM(pPrimaSeg) as SumTotPS, SUM(pTelecomu) as SumTotTE, SUM(pAnuncios) as SumTotAN, SUM(pPagTotal) as SumPagTot, SUM(pDiv102325) as SumPag102325, SUM(pDiv106211) as SumPag106211, SUM(pDiv106208) as SumPag106208, SUM(pOtrosInter) as SumPagOtrosInt, SUM(pHerramient) as SumPagHerram, SUM(pServPresR+PSPresCorpR+pComisionR+pRentaR+pDividendosR+pDistSocieR+pOtrosPagosR+pReditoBrutoR" & valor2 & ") as SumTotRet FROM pagos WHERE pFechaSer=@fecha"
                Using Cmd As New MySqlConnector.MySqlCommand(Database.sql, cnCaA)
                    ' Only the date is a parameter. It is the same text returned by the DISTINCT
                    ' query, so it matches that date's rows exactly.
                    Cmd.Parameters.AddWithValue("@fecha", FecPagoList.Item(i))
                    Using reader As MySqlConnector.MySqlDataReader = Cmd.ExecuteReader
                        ' An aggregate query without GROUP BY returns exactly one row, so a single
                        ' Read places the reader on this date's sums.
                        reader.Read()

                        Dim datRow As System.Data.DataRow = dataTable.NewRow()


                        ' Rearranges the stored yyyymmdd text into mm/dd/yyyy: characters 5 to 6,
                        ' then 7 to 8, then 1 to 4. valor is the same shared field that held the
                        ' range start, and after the loop it keeps the last row's formatted date.
                        Variables.valor = Mid(FecPagoList.Item(i), 5, 2) & "/" & Mid(FecPagoList.Item(i), 7, 2) & "/" & Mid(FecPagoList.Item(i), 1, 4)

                        datRow("Fecha Pago") = Variables.valor
                        ' The record count for the date, taken from the COUNT(*) alias.
                        datRow("Contr") = reader("ct")
                        ' Each sum is made into text with two decimals and group separators and
                        ' then stored in a Decimal column, which the DataTable converts on
                        ' assignment. The footer sums work on those column values.
                        datRow("T.Serv Prs") = FormatNumber(reader("SumTotSPI"), 2, TriState.True)
                        datRow("T.Comisión") = FormatNumber(reader("SumTotCom"), 2, TriState.True)
                        datRow("T.Renta") = FormatNumber(reader("SumTotRen"), 2, TriState.True)
                        datRow("T.Dividendos") = FormatNumber(reader("SumTotDiv"), 2, TriState.True)
                        datRow("T.Distri Soc") = FormatNumber(reader("SumTotDist"), 2, TriState.True)
                        datRow("T.Otr Pagos") = FormatNumber(reader("SumTotOP"), 2, TriState.True)
                        datRow("T.Red Bruto") = FormatNumber(reader("SumTotRB"), 2, TriState.True)
                        ' Fills the extra column that c1 created, reading the alias for the same
                        ' code. The name must equal the one added above, because a DataRow indexer
                        ' with an unknown column name throws.
                        If c1 > 0 Then
                            If c1 = 1 Then 'BOARD INDEXPAG
                                datRow("T.Indenmiza") = FormatNumber(reader("SumTotPI"), 2, TriState.True)
                            End If
                            If c1 = 2 Then 'BOARD VENTAPROP
                                datRow("T.Venta Pro") = FormatNumber(reader("SumTotVP"), 2, TriState.True)
                            End If
                            If c1 = 3 Then 'BOARD REGALIAS
                                datRow("T.Regalías") = FormatNumber(reader("SumTotRe"), 2, TriState.True)
                            End If
                            If c1 = 4 Then 'BOARD SALARIOS
                                datRow("T.Sal/Jorn") = FormatNumber(reader("SumTotSJ"), 2, TriState.True)
                            End If
                            If c1 = 5 Then 'BOARD ESPECTACULOS
                                datRow("T.Espectac") = FormatNumber(reader("SumTotEs"), 2, TriState.True)
                            End If
                            If c1 = 6 Then 'BOARD INTERESES102305
                                datRow("T.Int1023.05") = FormatNumber(reader("SumTot15"), 2, TriState.True)
                            End If
                            If c1 = 7 Then 'BOARD INTERESES102304
                                datRow("T.Int1023.04") = FormatNumber(reader("SumTot14"), 2, TriState.True)
                            End If
                            If c1 = 8 Then 'BOARD PLANPENSIONES
                                datRow("T.Plan Pens") = FormatNumber(reader("SumTotDP"), 2, TriState.True)
                            End If
                            If c1 = 9 Then 'BOARD EQUIPO
                                datRow("T.Eq. Depor") = FormatNumber(reader("SumTotED"), 2, TriState.True)
                            End If
                            If c1 = 10 Then 'BOARD DIVIDEN102325
                                datRow("T.Div1023.25") = FormatNumber(reader("SumPag102325"), 2, TriState.True)
                            End If
                            If c1 = 11 Then 'BOARD DIVIDEN106211
                                datRow("T.Div1062.11") = FormatNumber(reader("SumPag106211"), 2, TriState.True)
                            End If
                            If c1 = 12 Then 'BOARD DIVIDEN106208
                                datRow("T.Div1062.08") = FormatNumber(reader("SumPag106208"), 2, TriState.True)
                            End If
                            If c1 = 13 Then 'BOARD PRIMASEG
                                datRow("T.Prima Seg") = FormatNumber(reader("SumTotPS"), 2, TriState.True)
                            End If
                            If c1 = 14 Then 'BOARD TELECOMU
                                datRow("T.Telecomu") = FormatNumber(reader("SumTotTE"), 2, TriState.True)
                            End If
                            If c1 = 15 Then 'BOARD ANUNCIOS
                                datRow("T.Anuncios") = FormatNumber(reader("SumTotAN"), 2, TriState.True)
                            End If
                            If c1 = 16 Then 'BOARD OTROSINT
                                datRow("T.Otr Inter") = FormatNumber(reader("SumPagOtrosInt"), 2, TriState.True)
                            End If
                            If c1 = 17 Then 'BOARD HERRAMIEN
                                datRow("T.Herramien") = FormatNumber(reader("SumPagHerram"), 2, TriState.True)
                            End If
                        End If
                        ' Same filling for c2's column.
                        If c2 > 0 Then
                            If c2 = 1 Then 'BOARD INDEXPAG
                                datRow("T.Indenmiza") = FormatNumber(reader("SumTotPI"), 2, TriState.True)
                            End If
                            If c2 = 2 Then 'BOARD VENTAPROP
                                datRow("T.Venta Pro") = FormatNumber(reader("SumTotVP"), 2, TriState.True)
                            End If
                            If c2 = 3 Then 'BOARD REGALIAS
                                datRow("T.Regalías") = FormatNumber(reader("SumTotRe"), 2, TriState.True)
                            End If
                            If c2 = 4 Then 'BOARD SALARIOS
                                datRow("T.Sal/Jorn") = FormatNumber(reader("SumTotSJ"), 2, TriState.True)
                            End If
                            If c2 = 5 Then 'BOARD ESPECTACULOS
                                datRow("T.Espectac") = FormatNumber(reader("SumTotEs"), 2, TriState.True)
                            End If
                            If c2 = 6 Then 'BOARD INTERESES102305
                                datRow("T.Int1023.05") = FormatNumber(reader("SumTot15"), 2, TriState.True)
                            End If
                            If c2 = 7 Then 'BOARD INTERESES102304
                                datRow("T.Int1023.04") = FormatNumber(reader("SumTot14"), 2, TriState.True)
                            End If
                            If c2 = 8 Then 'BOARD PLANPENSIONES
                                datRow("T.Plan Pens") = FormatNumber(reader("SumTotDP"), 2, TriState.True)
                            End If
                            If c2 = 9 Then 'BOARD EQUIPO
                                datRow("T.Eq. Depor") = FormatNumber(reader("SumTotED"), 2, TriState.True)
                            End If
                            If c2 = 10 Then 'BOARD DIVIDEN102325
                                datRow("T.Div1023.25") = FormatNumber(reader("SumPag102325"), 2, TriState.True)
                            End If
                            If c2 = 11 Then 'BOARD DIVIDEN106211
                                datRow("T.Div1062.11") = FormatNumber(reader("SumPag106211"), 2, TriState.True)
                            End If
                            If c2 = 12 Then 'BOARD DIVIDEN106208
                                datRow("T.Div1062.08") = FormatNumber(reader("SumPag106208"), 2, TriState.True)
                            End If
                            If c2 = 13 Then 'BOARD PRIMASEG
                                datRow("T.Prima Seg") = FormatNumber(reader("SumTotPS"), 2, TriState.True)
                            End If
                            If c2 = 14 Then 'BOARD TELECOMU
                                datRow("T.Telecomu") = FormatNumber(reader("SumTotTE"), 2, TriState.True)
                            End If
                            If c2 = 15 Then 'BOARD ANUNCIOS
                                datRow("T.Anuncios") = FormatNumber(reader("SumTotAN"), 2, TriState.True)
                            End If
                            If c2 = 16 Then 'BOARD OTROSINT
                                datRow("T.Otr Inter") = FormatNumber(reader("SumPagOtrosInt"), 2, TriState.True)
                            End If
                            If c2 = 17 Then 'BOARD HERRAMIEN
                                datRow("T.Herramien") = FormatNumber(reader("SumPagHerram"), 2, TriState.True)
                            End If
                        End If
                        ' Same filling for c3's column.
                        If c3 > 0 Then
                            If c3 = 1 Then 'BOARD INDEXPAG
                                datRow("T.Indenmiza") = FormatNumber(reader("SumTotPI"), 2, TriState.True)
                            End If
                            If c3 = 2 Then 'BOARD VENTAPROP
                                datRow("T.Venta Pro") = FormatNumber(reader("SumTotVP"), 2, TriState.True)
                            End If
                            If c3 = 3 Then 'BOARD REGALIAS
                                datRow("T.Regalías") = FormatNumber(reader("SumTotRe"), 2, TriState.True)
                            End If
                            If c3 = 4 Then 'BOARD SALARIOS
                                datRow("T.Sal/Jorn") = FormatNumber(reader("SumTotSJ"), 2, TriState.True)
                            End If
                            If c3 = 5 Then 'BOARD ESPECTACULOS
                                datRow("T.Espectac") = FormatNumber(reader("SumTotEs"), 2, TriState.True)
                            End If
                            If c3 = 6 Then 'BOARD INTERESES102305
                                datRow("T.Int1023.05") = FormatNumber(reader("SumTot15"), 2, TriState.True)
                            End If
                            If c3 = 7 Then 'BOARD INTERESES102304
                                datRow("T.Int1023.04") = FormatNumber(reader("SumTot14"), 2, TriState.True)
                            End If
                            If c3 = 8 Then 'BOARD PLANPENSIONES
                                datRow("T.Plan Pens") = FormatNumber(reader("SumTotDP"), 2, TriState.True)
                            End If
                            If c3 = 9 Then 'BOARD EQUIPO
                                datRow("T.Eq. Depor") = FormatNumber(reader("SumTotED"), 2, TriState.True)
                            End If
                            If c3 = 10 Then 'BOARD DIVIDEN102325
                                datRow("T.Div1023.25") = FormatNumber(reader("SumPag102325"), 2, TriState.True)
                            End If
                            If c3 = 11 Then 'BOARD DIVIDEN106211
                                datRow("T.Div1062.11") = FormatNumber(reader("SumPag106211"), 2, TriState.True)
                            End If
                            If c3 = 12 Then 'BOARD DIVIDEN106208
                                datRow("T.Div1062.08") = FormatNumber(reader("SumPag106208"), 2, TriState.True)
                            End If
                            If c3 = 13 Then 'BOARD PRIMASEG
                                datRow("T.Prima Seg") = FormatNumber(reader("SumTotPS"), 2, TriState.True)
                            End If
                            If c3 = 14 Then 'BOARD TELECOMU
                                datRow("T.Telecomu") = FormatNumber(reader("SumTotTE"), 2, TriState.True)
                            End If
                            If c3 = 15 Then 'BOARD ANUNCIOS
                                datRow("T.Anuncios") = FormatNumber(reader("SumTotAN"), 2, TriState.True)
                            End If
                            If c3 = 16 Then 'BOARD OTROSINT
                                datRow("T.Otr Inter") = FormatNumber(reader("SumPagOtrosInt"), 2, TriState.True)
                            End If
                            If c3 = 17 Then 'BOARD HERRAMIEN
                                datRow("T.Herramien") = FormatNumber(reader("SumPagHerram"), 2, TriState.True)
                            End If
                        End If

                        ' T.Pagos adds only four of the fixed totals: services, commission, rent
                        ' and dividends. Example: 100 + 20 + 30 + 50 gives 200.00. Distri Soc, Otr
                        ' Pagos, Red Bruto and the extra categories are not part of it.
                        Variables.valcal = Variables.valcal + reader("SumTotSPI") + reader("SumTotCom") + reader("SumTotRen") + reader("SumTotDiv")

                        datRow("T.Pagos") = FormatNumber(Variables.valcal, 2, TriState.True)
                        ' Reset right after use so the next date's row starts from zero. valcal is
                        ' a shared Variables field, not a local variable.
                        Variables.valcal = 0
                        ' The sum of the fixed withheld fields plus any names in valor2, for this
                        ' date only.
                        datRow("T.Retenido") = FormatNumber(reader("SumTotRet"), 2, TriState.True)
                        ' Net paid for the date, taken straight from SUM(pPagTotal).
                        datRow("Total Neto") = FormatNumber(reader("SumPagTot"), 2, TriState.True)

                        ' The row is added only after all its columns are set, one row per entry
                        ' in FecPagoList.
                        dataTable.Rows.Add(datRow)
                    End Using

                End Using
            Next
        End Using

        ' Bound once, after all rows are in the table, so the grid shows the full set of dates
        ' with their footer sums.
        ug1.DataSource = dataTable
        ug1.DataBind()


        ' Called only after ug1 is bound to the filled table.
        ShowPagoFechaResume()

        ' Focus goes to ug1 so keyboard navigation starts in the date grid.
        ug1.Focus()
    End Sub

End Class
