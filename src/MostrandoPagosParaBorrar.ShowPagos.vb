Imports System.Data.SqlServerCe
Imports MySqlConnector
Imports nsoftware.InQB
Imports System.Data
Imports Infragistics.Win.UltraWinGrid

Partial Public Class MostrandoPagosParaBorrar

    ''' <summary>
    ''' Rebuilds the payments grid for the date held in valor8. It resets the DataTable schema
    ''' according to the MostrarCol flags, registers a footer sum for each numeric column it
    ''' created, then reads every matching row of the pagos table and adds one grid row per payment.
    ''' While the loop runs, each row's gross Total, withheld "%", additional-payment total and net
    ''' are computed from the raw reader values, and running sums go into TotTmp slots 20 to 31.
    ''' Column keys are plain strings repeated in column creation, summary registration,
    ''' AllowRowSummaries and the fill loop, so every place must use the same spelling. The grid is
    ''' bound and Panel2 shown only after all rows are loaded.
    ''' </summary>
    Private Sub ShowPagos()
        With UltraGrid1.DisplayLayout.Bands(0)
            ' The caption is built from whatever item is selected in ListBox1 at call time, not
            ' from valor8, so the two are kept in step only by the caller; with no selection the &
            ' operator yields just the "PAGOS DE: " prefix.
            UltraGrid1.DisplayLayout.Bands(0).HeaderVisible = True
            UltraGrid1.DisplayLayout.Bands(0).Header.Caption = "PAGOS DE: " & ListBox1.SelectedItem
            UltraGrid1.DisplayLayout.Bands(0).Header.Appearance.BackColor = Color.CornflowerBlue
            UltraGrid1.DisplayLayout.Bands(0).Header.Appearance.ForeColor = Color.White
            ' AllowUpdate False makes every cell in the band read-only, so the grid only displays
            ' payments and nothing typed here can reach the DataTable.
            UltraGrid1.DisplayLayout.Bands(0).Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.False
        End With
        With UltraGrid1.DisplayLayout
            .Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False
            .Override.RowAppearance.BackColor = Color.WhiteSmoke
            ' Alternating rows get a light tint against the WhiteSmoke base so long lists of
            ' payments stay readable across many columns.
            .Override.RowAlternateAppearance.BackColor = Color.FromArgb(254, 228, 209)
            ' Every cell defaults to right alignment to suit the amount columns; the first three
            ' text columns are switched back to left alignment further down, after the columns
            ' exist.
            .Override.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
            ' BasedOnDataType is the band-wide default; each column that also gets a footer Sum is
            ' set to AllowRowSummaries True explicitly in the block further down.
            .Override.AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.BasedOnDataType
        End With
        ' Both schema and rows are cleared on every call, so the column set always follows the
        ' current MostrarCol flags and no rows from a previously shown date remain.
        dataTable.Columns.Clear()
        dataTable.Rows.Clear()
        ' cc is reused as a scratch variable for every column; the instance created here is
        ' replaced on the next line and never added.
        Dim cc As System.Data.DataColumn = New System.Data.DataColumn()
        ' The four identifying columns are always created and always first, and they are the only
        ' text columns besides the cheque number; the alignments and widths set by position near
        ' the end rely on this order.
        cc = New DataColumn("PIDN", GetType(System.String))
        dataTable.Columns.Add(cc)
        cc = New DataColumn("Contratado", GetType(System.String))
        dataTable.Columns.Add(cc)
        cc = New DataColumn("Departamento", GetType(System.String))
        dataTable.Columns.Add(cc)
        cc = New DataColumn("Proyecto", GetType(System.String))
        dataTable.Columns.Add(cc)
        ' The MostrarCol indices do not follow display order: 28 is the cheque-number column shown
        ' before all amounts, 1 to 19 and then 29 to 50 are the amount columns summed into Total,
        ' 20 to 23 are the additional payments and 24 to 27 the fixed deductions.
        If MostrarCol(28) = True Then
            cc = New DataColumn("Número Ck", GetType(System.String))
            dataTable.Columns.Add(cc)
        End If
        ' Each optional amount column is typed Decimal so the grid's Sum summary can add it; the
        ' fill loop writes formatted strings into these columns, which the DataTable converts to
        ' Decimal on assignment.
        If MostrarCol(1) = True Then
            cc = New DataColumn("Serv Pres", GetType(System.Decimal))
            dataTable.Columns.Add(cc)
        End If
        If MostrarCol(2) = True Then
            cc = New DataColumn("Serv Corp", GetType(System.Decimal))
            dataTable.Columns.Add(cc)
        End If
        If MostrarCol(3) = True Then
            cc = New DataColumn("Comision", GetType(System.Decimal))
            dataTable.Columns.Add(cc)
        End If
        If MostrarCol(4) = True Then
            cc = New DataColumn("Renta", GetType(System.Decimal))
            dataTable.Columns.Add(cc)
        End If
        If MostrarCol(5) = True Then
            cc = New DataColumn("Divdndos", GetType(System.Decimal))
            dataTable.Columns.Add(cc)
        End If
        If MostrarCol(6) = True Then
            cc = New DataColumn("Dist Soc", GetType(System.Decimal))
            dataTable.Columns.Add(cc)
        End If
        If MostrarCol(7) = True Then
            cc = New DataColumn("O. Pagos", GetType(System.Decimal))
            dataTable.Columns.Add(cc)
        End If
        If MostrarCol(8) = True Then
            cc = New DataColumn("R. Bruto", GetType(System.Decimal))
            dataTable.Columns.Add(cc)
        End If
        If MostrarCol(9) = True Then
            cc = New DataColumn("Pg Indem", GetType(System.Decimal))
            dataTable.Columns.Add(cc)
        End If
        If MostrarCol(10) = True Then
            cc = New DataColumn("Vta Prp", GetType(System.Decimal))
            dataTable.Columns.Add(cc)
        End If
        If MostrarCol(11) = True Then
            cc = New DataColumn("Regalías", GetType(System.Decimal))
            dataTable.Columns.Add(cc)
        End If
        If MostrarCol(12) = True Then
            cc = New DataColumn("Sal Jorn", GetType(System.Decimal))
            dataTable.Columns.Add(cc)
        End If
        If MostrarCol(13) = True Then
            cc = New DataColumn("Espectac", GetType(System.Decimal))
            dataTable.Columns.Add(cc)
        End If
        If MostrarCol(14) = True Then
            cc = New DataColumn("Rgls 135", GetType(System.Decimal))
            dataTable.Columns.Add(cc)
        End If
        If MostrarCol(15) = True Then
            cc = New DataColumn("Int 3.05", GetType(System.Decimal))
            dataTable.Columns.Add(cc)
        End If
        If MostrarCol(16) = True Then
            cc = New DataColumn("Div Ley8", GetType(System.Decimal))
            dataTable.Columns.Add(cc)
        End If
        If MostrarCol(17) = True Then
            cc = New DataColumn("Dis PPen", GetType(System.Decimal))
            dataTable.Columns.Add(cc)
        End If
        If MostrarCol(18) = True Then
            cc = New DataColumn("Rem Eq Dp", GetType(System.Decimal))
            dataTable.Columns.Add(cc)
        End If
        If MostrarCol(19) = True Then
            cc = New DataColumn("Int 3.04", GetType(System.Decimal))
            dataTable.Columns.Add(cc)
        End If
        ' Flags 29 to 50 add their columns after Int 3.04, so in the grid they appear before Total
        ' even though their indices are higher than those of the additional-payment and deduction
        ' flags.
        If MostrarCol(29) = True Then
            cc = New DataColumn("Div 1023.25", GetType(System.Decimal))
            dataTable.Columns.Add(cc)
        End If
        If MostrarCol(30) = True Then
            cc = New DataColumn("Div 1062.11", GetType(System.Decimal))
            dataTable.Columns.Add(cc)
        End If
        If MostrarCol(31) = True Then
            cc = New DataColumn("Div 1062.08", GetType(System.Decimal))
            dataTable.Columns.Add(cc)
        End If
        If MostrarCol(32) = True Then
            cc = New DataColumn("Div 1112.01", GetType(System.Decimal))
            dataTable.Columns.Add(cc)
        End If
        If MostrarCol(33) = True Then
            cc = New DataColumn("Cond Deuda", GetType(System.Decimal))
            dataTable.Columns.Add(cc)
        End If
        If MostrarCol(34) = True Then
            cc = New DataColumn("Prima Seg", GetType(System.Decimal))
            dataTable.Columns.Add(cc)
        End If
        If MostrarCol(35) = True Then
            cc = New DataColumn("Telecomu", GetType(System.Decimal))
            dataTable.Columns.Add(cc)
        End If
        If MostrarCol(36) = True Then
            cc = New DataColumn("Anuncios", GetType(System.Decimal))
            dataTable.Columns.Add(cc)
        End If
        If MostrarCol(37) = True Then
            cc = New DataColumn("Energ Eléc", GetType(System.Decimal))
            dataTable.Columns.Add(cc)
        End If
        If MostrarCol(38) = True Then
            cc = New DataColumn("Agua Alcan", GetType(System.Decimal))
            dataTable.Columns.Add(cc)
        End If
        If MostrarCol(39) = True Then
            cc = New DataColumn("Cuotas Colg", GetType(System.Decimal))
            dataTable.Columns.Add(cc)
        End If
        If MostrarCol(40) = True Then
            cc = New DataColumn("Ed Continua", GetType(System.Decimal))
            dataTable.Columns.Add(cc)
        End If
        If MostrarCol(41) = True Then
            cc = New DataColumn("Cuota Mant", GetType(System.Decimal))
            dataTable.Columns.Add(cc)
        End If
        If MostrarCol(42) = True Then
            cc = New DataColumn("D.Ley 14-17", GetType(System.Decimal))
            dataTable.Columns.Add(cc)
        End If
        If MostrarCol(43) = True Then
            cc = New DataColumn("D.Suj 15%", GetType(System.Decimal))
            dataTable.Columns.Add(cc)
        End If
        If MostrarCol(44) = True Then
            cc = New DataColumn("Contr Ind", GetType(System.Decimal))
            dataTable.Columns.Add(cc)
        End If
        If MostrarCol(45) = True Then
            cc = New DataColumn("D.Suj Prf B", GetType(System.Decimal))
            dataTable.Columns.Add(cc)
        End If
        If MostrarCol(46) = True Then
            cc = New DataColumn("D.Suj Prf C", GetType(System.Decimal))
            dataTable.Columns.Add(cc)
        End If
        If MostrarCol(47) = True Then
            cc = New DataColumn("P.No Suj", GetType(System.Decimal))
            dataTable.Columns.Add(cc)
        End If
        If MostrarCol(48) = True Then
            cc = New DataColumn("P.NS(fraPR)", GetType(System.Decimal))
            dataTable.Columns.Add(cc)
        End If
        If MostrarCol(49) = True Then
            cc = New DataColumn("O.Intereses", GetType(System.Decimal))
            dataTable.Columns.Add(cc)
        End If
        If MostrarCol(50) = True Then
            cc = New DataColumn("Herramientas", GetType(System.Decimal))
            dataTable.Columns.Add(cc)
        End If
        ' Total and % are created unconditionally, which is why their summaries and
        ' AllowRowSummaries settings below need no flag check.
        cc = New DataColumn("Total", GetType(System.Decimal))
        dataTable.Columns.Add(cc)
        cc = New DataColumn("%", GetType(System.Decimal))
        dataTable.Columns.Add(cc)
        ' The additional-payment columns are placed after Total and % so the grid reads left to
        ' right as gross, withheld, additions, deductions and net.
        If MostrarCol(20) = True Then
            cc = New DataColumn("PAdic 1", GetType(System.Decimal))
            dataTable.Columns.Add(cc)
        End If
        If MostrarCol(21) = True Then
            cc = New DataColumn("PAdic 2", GetType(System.Decimal))
            dataTable.Columns.Add(cc)
        End If
        If MostrarCol(22) = True Then
            cc = New DataColumn("PAdic 3", GetType(System.Decimal))
            dataTable.Columns.Add(cc)
        End If
        If MostrarCol(23) = True Then
            cc = New DataColumn("PAdic 4", GetType(System.Decimal))
            dataTable.Columns.Add(cc)
        End If
        ' TotPAd exists when at least one of flags 20 to 23 is set; the same four-way condition is
        ' repeated for its summary and its AllowRowSummaries line, and all three must change
        ' together.
        If MostrarCol(20) = True Or MostrarCol(21) = True Or MostrarCol(22) = True Or MostrarCol(23) = True Then
            cc = New DataColumn("TotPAd", GetType(System.Decimal))
            dataTable.Columns.Add(cc)
        End If
        If MostrarCol(24) = True Then
            cc = New DataColumn("DedFja1", GetType(System.Decimal))
            dataTable.Columns.Add(cc)
        End If
        If MostrarCol(25) = True Then
            cc = New DataColumn("DedFja2", GetType(System.Decimal))
            dataTable.Columns.Add(cc)
        End If
        If MostrarCol(26) = True Then
            cc = New DataColumn("DedFja3", GetType(System.Decimal))
            dataTable.Columns.Add(cc)
        End If
        If MostrarCol(27) = True Then
            cc = New DataColumn("DedFja4", GetType(System.Decimal))
            dataTable.Columns.Add(cc)
        End If
        ' TotNeto is always the last column and always present, regardless of which optional
        ' columns were chosen.
        cc = New DataColumn("TotNeto", GetType(System.Decimal))
        dataTable.Columns.Add(cc)
        ' cc is released once all columns are added; it is not used again in this method.
        cc = Nothing
        ' Columns are auto-sized to the rows currently visible; the fixed widths set near the end
        ' override this for the first two columns.
        UltraGrid1.DisplayLayout.PerformAutoResizeColumns(True, Infragistics.Win.UltraWinGrid.PerformAutoSizeType.VisibleRows)
        ' Summaries are added again on every call, so clearing them first keeps a second call from
        ' stacking a duplicate Sum under each column.
        UltraGrid1.DisplayLayout.Bands(0).Summaries.Clear()
        If MostrarCol(1) = True Then
            With UltraGrid1.DisplayLayout.Bands(0)
                ' Each Sum summary is keyed by the same column string used when the column was
                ' created; DisplayFormat "{0:n}" shows the footer value with group separators and
                ' the culture's default decimal places.
                Dim sm As SummarySettings = .Summaries.Add(SummaryType.Sum, .Columns("Serv Pres"))
                sm.DisplayFormat = "{0:n}"
                sm.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
            End With
        End If
        ' Every optional summary is guarded by the same flag that created its column, so the
        ' .Columns lookup is only done for a key that was added to the table.
        If MostrarCol(2) = True Then
            With UltraGrid1.DisplayLayout.Bands(0)
                Dim sm As SummarySettings = .Summaries.Add(SummaryType.Sum, .Columns("Serv Corp"))
                sm.DisplayFormat = "{0:n}"
                sm.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
            End With
        End If
        If MostrarCol(3) = True Then
            With UltraGrid1.DisplayLayout.Bands(0)
                Dim sm As SummarySettings = .Summaries.Add(SummaryType.Sum, .Columns("Comision"))
                sm.DisplayFormat = "{0:n}"
                sm.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
            End With
        End If
        If MostrarCol(4) = True Then
            With UltraGrid1.DisplayLayout.Bands(0)
                Dim sm As SummarySettings = .Summaries.Add(SummaryType.Sum, .Columns("Renta"))
                sm.DisplayFormat = "{0:n}"
                sm.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
            End With
        End If
        If MostrarCol(5) = True Then
            With UltraGrid1.DisplayLayout.Bands(0)
                Dim sm As SummarySettings = .Summaries.Add(SummaryType.Sum, .Columns("Divdndos"))
                sm.DisplayFormat = "{0:n}"
                sm.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
            End With
        End If
        If MostrarCol(6) = True Then
            With UltraGrid1.DisplayLayout.Bands(0)
                Dim sm As SummarySettings = .Summaries.Add(SummaryType.Sum, .Columns("Dist Soc"))
                sm.DisplayFormat = "{0:n}"
                sm.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
            End With
        End If
        If MostrarCol(7) = True Then
            With UltraGrid1.DisplayLayout.Bands(0)
                Dim sm As SummarySettings = .Summaries.Add(SummaryType.Sum, .Columns("O. Pagos"))
                sm.DisplayFormat = "{0:n}"
                sm.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
            End With
        End If
        ' The pattern continues for flags 8 to 19, one footer Sum per chosen amount column, each
        ' right-aligned to sit under its cells.
        If MostrarCol(8) = True Then
            With UltraGrid1.DisplayLayout.Bands(0)
                Dim sm As SummarySettings = .Summaries.Add(SummaryType.Sum, .Columns("R. Bruto"))
                sm.DisplayFormat = "{0:n}"
                sm.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
            End With
        End If
        If MostrarCol(9) = True Then
            With UltraGrid1.DisplayLayout.Bands(0)
                Dim sm As SummarySettings = .Summaries.Add(SummaryType.Sum, .Columns("Pg Indem"))
                sm.DisplayFormat = "{0:n}"
                sm.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
            End With
        End If
        If MostrarCol(10) = True Then
            With UltraGrid1.DisplayLayout.Bands(0)
                Dim sm As SummarySettings = .Summaries.Add(SummaryType.Sum, .Columns("Vta Prp"))
                sm.DisplayFormat = "{0:n}"
                sm.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
            End With
        End If
        If MostrarCol(11) = True Then
            With UltraGrid1.DisplayLayout.Bands(0)
                Dim sm As SummarySettings = .Summaries.Add(SummaryType.Sum, .Columns("Regalías"))
                sm.DisplayFormat = "{0:n}"
                sm.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
            End With
        End If
        If MostrarCol(12) = True Then
            With UltraGrid1.DisplayLayout.Bands(0)
                Dim sm As SummarySettings = .Summaries.Add(SummaryType.Sum, .Columns("Sal Jorn"))
                sm.DisplayFormat = "{0:n}"
                sm.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
            End With
        End If
        If MostrarCol(13) = True Then
            With UltraGrid1.DisplayLayout.Bands(0)
                Dim sm As SummarySettings = .Summaries.Add(SummaryType.Sum, .Columns("Espectac"))
                sm.DisplayFormat = "{0:n}"
                sm.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
            End With
        End If
        If MostrarCol(14) = True Then
            With UltraGrid1.DisplayLayout.Bands(0)
                Dim sm As SummarySettings = .Summaries.Add(SummaryType.Sum, .Columns("Rgls 135"))
                sm.DisplayFormat = "{0:n}"
                sm.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
            End With
        End If
        If MostrarCol(15) = True Then
            With UltraGrid1.DisplayLayout.Bands(0)
                Dim sm As SummarySettings = .Summaries.Add(SummaryType.Sum, .Columns("Int 3.05"))
                sm.DisplayFormat = "{0:n}"
                sm.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
            End With
        End If
        If MostrarCol(16) = True Then
            With UltraGrid1.DisplayLayout.Bands(0)
                Dim sm As SummarySettings = .Summaries.Add(SummaryType.Sum, .Columns("Div Ley8"))
                sm.DisplayFormat = "{0:n}"
                sm.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
            End With
        End If
        If MostrarCol(17) = True Then
            With UltraGrid1.DisplayLayout.Bands(0)
                Dim sm As SummarySettings = .Summaries.Add(SummaryType.Sum, .Columns("Dis PPen"))
                sm.DisplayFormat = "{0:n}"
                sm.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
            End With
        End If
        If MostrarCol(18) = True Then
            With UltraGrid1.DisplayLayout.Bands(0)
                Dim sm As SummarySettings = .Summaries.Add(SummaryType.Sum, .Columns("Rem Eq Dp"))
                sm.DisplayFormat = "{0:n}"
                sm.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
            End With
        End If
        If MostrarCol(19) = True Then
            With UltraGrid1.DisplayLayout.Bands(0)
                Dim sm As SummarySettings = .Summaries.Add(SummaryType.Sum, .Columns("Int 3.04"))
                sm.DisplayFormat = "{0:n}"
                sm.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
            End With
        End If
        ' Sums for the four additional-payment columns follow the same flag guards as their
        ' creation at flags 20 to 23.
        If MostrarCol(20) = True Then
            With UltraGrid1.DisplayLayout.Bands(0)
                Dim sm As SummarySettings = .Summaries.Add(SummaryType.Sum, .Columns("PAdic 1"))
                sm.DisplayFormat = "{0:n}"
                sm.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
            End With
        End If
        If MostrarCol(21) = True Then
            With UltraGrid1.DisplayLayout.Bands(0)
                Dim sm As SummarySettings = .Summaries.Add(SummaryType.Sum, .Columns("PAdic 2"))
                sm.DisplayFormat = "{0:n}"
                sm.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
            End With
        End If
        If MostrarCol(22) = True Then
            With UltraGrid1.DisplayLayout.Bands(0)
                Dim sm As SummarySettings = .Summaries.Add(SummaryType.Sum, .Columns("PAdic 3"))
                sm.DisplayFormat = "{0:n}"
                sm.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
            End With
        End If
        If MostrarCol(23) = True Then
            With UltraGrid1.DisplayLayout.Bands(0)
                Dim sm As SummarySettings = .Summaries.Add(SummaryType.Sum, .Columns("PAdic 4"))
                sm.DisplayFormat = "{0:n}"
                sm.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
            End With
        End If
        ' Sums for the four fixed-deduction columns, guarded by flags 24 to 27 exactly as when the
        ' columns were created.
        If MostrarCol(24) = True Then
            With UltraGrid1.DisplayLayout.Bands(0)
                Dim sm As SummarySettings = .Summaries.Add(SummaryType.Sum, .Columns("DedFja1"))
                sm.DisplayFormat = "{0:n}"
                sm.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
            End With
        End If
        If MostrarCol(25) = True Then
            With UltraGrid1.DisplayLayout.Bands(0)
                Dim sm As SummarySettings = .Summaries.Add(SummaryType.Sum, .Columns("DedFja2"))
                sm.DisplayFormat = "{0:n}"
                sm.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
            End With
        End If
        If MostrarCol(26) = True Then
            With UltraGrid1.DisplayLayout.Bands(0)
                Dim sm As SummarySettings = .Summaries.Add(SummaryType.Sum, .Columns("DedFja3"))
                sm.DisplayFormat = "{0:n}"
                sm.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
            End With
        End If
        If MostrarCol(27) = True Then
            With UltraGrid1.DisplayLayout.Bands(0)
                Dim sm As SummarySettings = .Summaries.Add(SummaryType.Sum, .Columns("DedFja4"))
                sm.DisplayFormat = "{0:n}"
                sm.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
            End With
        End If
        ' Flags 29 to 50 get their sums here, after the deductions, although their columns appear
        ' earlier in the grid; summary order in the collection does not move the footer cells,
        ' which sit under their own columns.
        If MostrarCol(29) = True Then
            With UltraGrid1.DisplayLayout.Bands(0)
                Dim sm As SummarySettings = .Summaries.Add(SummaryType.Sum, .Columns("Div 1023.25"))
                sm.DisplayFormat = "{0:n}"
                sm.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
            End With
        End If
        If MostrarCol(30) = True Then
            With UltraGrid1.DisplayLayout.Bands(0)
                Dim sm As SummarySettings = .Summaries.Add(SummaryType.Sum, .Columns("Div 1062.11"))
                sm.DisplayFormat = "{0:n}"
                sm.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
            End With
        End If
        If MostrarCol(31) = True Then
            With UltraGrid1.DisplayLayout.Bands(0)
                Dim sm As SummarySettings = .Summaries.Add(SummaryType.Sum, .Columns("Div 1062.08"))
                sm.DisplayFormat = "{0:n}"
                sm.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
            End With
        End If
        If MostrarCol(32) = True Then
            With UltraGrid1.DisplayLayout.Bands(0)
                Dim sm As SummarySettings = .Summaries.Add(SummaryType.Sum, .Columns("Div 1112.01"))
                sm.DisplayFormat = "{0:n}"
                sm.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
            End With
        End If
        If MostrarCol(33) = True Then
            With UltraGrid1.DisplayLayout.Bands(0)
                Dim sm As SummarySettings = .Summaries.Add(SummaryType.Sum, .Columns("Cond Deuda"))
                sm.DisplayFormat = "{0:n}"
                sm.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
            End With
        End If
        If MostrarCol(34) = True Then
            With UltraGrid1.DisplayLayout.Bands(0)
                Dim sm As SummarySettings = .Summaries.Add(SummaryType.Sum, .Columns("Prima Seg"))
                sm.DisplayFormat = "{0:n}"
                sm.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
            End With
        End If
        If MostrarCol(35) = True Then
            With UltraGrid1.DisplayLayout.Bands(0)
                Dim sm As SummarySettings = .Summaries.Add(SummaryType.Sum, .Columns("Telecomu"))
                sm.DisplayFormat = "{0:n}"
                sm.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
            End With
        End If
        If MostrarCol(36) = True Then
            With UltraGrid1.DisplayLayout.Bands(0)
                Dim sm As SummarySettings = .Summaries.Add(SummaryType.Sum, .Columns("Anuncios"))
                sm.DisplayFormat = "{0:n}"
                sm.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
            End With
        End If
        If MostrarCol(37) = True Then
            With UltraGrid1.DisplayLayout.Bands(0)
                Dim sm As SummarySettings = .Summaries.Add(SummaryType.Sum, .Columns("Energ Eléc"))
                sm.DisplayFormat = "{0:n}"
                sm.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
            End With
        End If
        If MostrarCol(38) = True Then
            With UltraGrid1.DisplayLayout.Bands(0)
                Dim sm As SummarySettings = .Summaries.Add(SummaryType.Sum, .Columns("Agua Alcan"))
                sm.DisplayFormat = "{0:n}"
                sm.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
            End With
        End If
        If MostrarCol(39) = True Then
            With UltraGrid1.DisplayLayout.Bands(0)
                Dim sm As SummarySettings = .Summaries.Add(SummaryType.Sum, .Columns("Cuotas Colg"))
                sm.DisplayFormat = "{0:n}"
                sm.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
            End With
        End If
        If MostrarCol(40) = True Then
            With UltraGrid1.DisplayLayout.Bands(0)
                Dim sm As SummarySettings = .Summaries.Add(SummaryType.Sum, .Columns("Ed Continua"))
                sm.DisplayFormat = "{0:n}"
                sm.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
            End With
        End If
        If MostrarCol(41) = True Then
            With UltraGrid1.DisplayLayout.Bands(0)
                Dim sm As SummarySettings = .Summaries.Add(SummaryType.Sum, .Columns("Cuota Mant"))
                sm.DisplayFormat = "{0:n}"
                sm.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
            End With
        End If
        If MostrarCol(42) = True Then
            With UltraGrid1.DisplayLayout.Bands(0)
                Dim sm As SummarySettings = .Summaries.Add(SummaryType.Sum, .Columns("D.Ley 14-17"))
                sm.DisplayFormat = "{0:n}"
                sm.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
            End With
        End If
        If MostrarCol(43) = True Then
            With UltraGrid1.DisplayLayout.Bands(0)
                Dim sm As SummarySettings = .Summaries.Add(SummaryType.Sum, .Columns("D.Suj 15%"))
                sm.DisplayFormat = "{0:n}"
                sm.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
            End With
        End If
        If MostrarCol(44) = True Then
            With UltraGrid1.DisplayLayout.Bands(0)
                Dim sm As SummarySettings = .Summaries.Add(SummaryType.Sum, .Columns("Contr Ind"))
                sm.DisplayFormat = "{0:n}"
                sm.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
            End With
        End If
        If MostrarCol(45) = True Then
            With UltraGrid1.DisplayLayout.Bands(0)
                Dim sm As SummarySettings = .Summaries.Add(SummaryType.Sum, .Columns("D.Suj Prf B"))
                sm.DisplayFormat = "{0:n}"
                sm.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
            End With
        End If
        If MostrarCol(46) = True Then
            With UltraGrid1.DisplayLayout.Bands(0)
                Dim sm As SummarySettings = .Summaries.Add(SummaryType.Sum, .Columns("D.Suj Prf C"))
                sm.DisplayFormat = "{0:n}"
                sm.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
            End With
        End If
        If MostrarCol(47) = True Then
            With UltraGrid1.DisplayLayout.Bands(0)
                Dim sm As SummarySettings = .Summaries.Add(SummaryType.Sum, .Columns("P.No Suj"))
                sm.DisplayFormat = "{0:n}"
                sm.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
            End With
        End If
        If MostrarCol(48) = True Then
            With UltraGrid1.DisplayLayout.Bands(0)
                Dim sm As SummarySettings = .Summaries.Add(SummaryType.Sum, .Columns("P.NS(fraPR)"))
                sm.DisplayFormat = "{0:n}"
                sm.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
            End With
        End If
        If MostrarCol(49) = True Then
            With UltraGrid1.DisplayLayout.Bands(0)
                Dim sm As SummarySettings = .Summaries.Add(SummaryType.Sum, .Columns("O.Intereses"))
                sm.DisplayFormat = "{0:n}"
                sm.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
            End With
        End If
        If MostrarCol(50) = True Then
            With UltraGrid1.DisplayLayout.Bands(0)
                Dim sm As SummarySettings = .Summaries.Add(SummaryType.Sum, .Columns("Herramientas"))
                sm.DisplayFormat = "{0:n}"
                sm.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
            End With
        End If
        ' The TotPAd sum uses the same any-of-four condition as the column creation, so the footer
        ' total of additional payments appears only when the column exists.
        If MostrarCol(20) = True Or MostrarCol(21) = True Or MostrarCol(22) = True Or MostrarCol(23) = True Then
            With UltraGrid1.DisplayLayout.Bands(0)
                Dim sm As SummarySettings = .Summaries.Add(SummaryType.Sum, .Columns("TotPAd"))
                sm.DisplayFormat = "{0:n}"
                sm.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
            End With
        End If
        ' Total, % and TotNeto always exist, so their sums are added unconditionally. The footer
        ' adds the two-decimal values stored in the cells, while TotTmp(20) adds unrounded gross
        ' values, so the two can differ slightly: two rows of 10.004 show 10.00 each and a footer
        ' of 20.00, while TotTmp(20) holds 20.008.
        With UltraGrid1.DisplayLayout.Bands(0)
            Dim sm As SummarySettings = .Summaries.Add(SummaryType.Sum, .Columns("Total"))
            sm.DisplayFormat = "{0:n}"
            sm.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
        End With
        With UltraGrid1.DisplayLayout.Bands(0)
            Dim sm As SummarySettings = .Summaries.Add(SummaryType.Sum, .Columns("%"))
            sm.DisplayFormat = "{0:n}"
            sm.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
        End With
        With UltraGrid1.DisplayLayout.Bands(0)
            Dim sm As SummarySettings = .Summaries.Add(SummaryType.Sum, .Columns("TotNeto"))
            sm.DisplayFormat = "{0:n}"
            sm.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
        End With
        With UltraGrid1.DisplayLayout.Bands(0)
            ' A Formula summary with no formula and a DisplayFormat without a placeholder only
            ' prints the literal text, placing a "Totales" label under the Contratado column
            ' beside the numeric sums.
            Dim sm As SummarySettings = .Summaries.Add(SummaryType.Formula, .Columns("Contratado"))
            sm.DisplayFormat = "Totales"
        End With
        With UltraGrid1.DisplayLayout.Bands(0)
            .Override.SummaryFooterCaptionAppearance.BackColor = Color.Gold
            ' The footer caption row is hidden, so the footer shows only the gold row of sums and
            ' the "Totales" label.
            .Override.SummaryFooterCaptionVisible = Infragistics.Win.DefaultableBoolean.False
            .Override.SummaryFooterAppearance.BackColor = Color.Gold
            .Override.SummaryValueAppearance.BackColor = Color.Gold
            ' AllowRowSummaries is set per column with the same flag guards used at creation, so
            ' each lookup by key hits a column that exists in this call's layout.
            If MostrarCol(1) = True Then .Columns("Serv Pres").AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.True
            If MostrarCol(2) = True Then .Columns("Serv Corp").AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.True
            If MostrarCol(3) = True Then .Columns("Comision").AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.True
            If MostrarCol(4) = True Then .Columns("Renta").AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.True
            If MostrarCol(5) = True Then .Columns("Divdndos").AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.True
            If MostrarCol(6) = True Then .Columns("Dist Soc").AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.True
            If MostrarCol(7) = True Then .Columns("O. Pagos").AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.True
            If MostrarCol(8) = True Then .Columns("R. Bruto").AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.True
            If MostrarCol(9) = True Then .Columns("Pg Indem").AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.True
            If MostrarCol(10) = True Then .Columns("Vta Prp").AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.True
            If MostrarCol(11) = True Then .Columns("Regalías").AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.True
            If MostrarCol(12) = True Then .Columns("Sal Jorn").AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.True
            If MostrarCol(13) = True Then .Columns("Espectac").AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.True
            If MostrarCol(14) = True Then .Columns("Rgls 135").AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.True
            If MostrarCol(15) = True Then .Columns("Int 3.05").AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.True
            If MostrarCol(16) = True Then .Columns("Div Ley8").AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.True
            If MostrarCol(17) = True Then .Columns("Dis PPen").AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.True
            If MostrarCol(18) = True Then .Columns("Rem Eq Dp").AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.True
            If MostrarCol(19) = True Then .Columns("Int 3.04").AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.True
            If MostrarCol(20) = True Then .Columns("PAdic 1").AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.True
            If MostrarCol(21) = True Then .Columns("PAdic 2").AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.True
            If MostrarCol(22) = True Then .Columns("PAdic 3").AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.True
            If MostrarCol(23) = True Then .Columns("PAdic 4").AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.True
            ' The TotPAd setting repeats the any-of-four condition used when the column and its
            ' summary were added.
            If MostrarCol(20) = True Or MostrarCol(21) = True Or MostrarCol(22) = True Or MostrarCol(23) = True Then .Columns("TotPAd").AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.True
            If MostrarCol(24) = True Then .Columns("DedFja1").AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.True
            If MostrarCol(25) = True Then .Columns("DedFja2").AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.True
            If MostrarCol(26) = True Then .Columns("DedFja3").AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.True
            If MostrarCol(27) = True Then .Columns("DedFja4").AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.True
            If MostrarCol(29) = True Then .Columns("Div 1023.25").AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.True
            If MostrarCol(30) = True Then .Columns("Div 1062.11").AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.True
            If MostrarCol(31) = True Then .Columns("Div 1062.08").AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.True
            If MostrarCol(32) = True Then .Columns("Div 1112.01").AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.True
            If MostrarCol(33) = True Then .Columns("Cond Deuda").AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.True
            If MostrarCol(34) = True Then .Columns("Prima Seg").AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.True
            If MostrarCol(35) = True Then .Columns("Telecomu").AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.True
            If MostrarCol(36) = True Then .Columns("Anuncios").AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.True
            If MostrarCol(37) = True Then .Columns("Energ Eléc").AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.True
            If MostrarCol(38) = True Then .Columns("Agua Alcan").AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.True
            If MostrarCol(39) = True Then .Columns("Cuotas Colg").AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.True
            If MostrarCol(40) = True Then .Columns("Ed Continua").AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.True
            If MostrarCol(41) = True Then .Columns("Cuota Mant").AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.True
            If MostrarCol(42) = True Then .Columns("D.Ley 14-17").AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.True
            If MostrarCol(43) = True Then .Columns("D.Suj 15%").AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.True
            If MostrarCol(44) = True Then .Columns("Contr Ind").AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.True
            If MostrarCol(45) = True Then .Columns("D.Suj Prf B").AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.True
            If MostrarCol(46) = True Then .Columns("D.Suj Prf C").AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.True
            If MostrarCol(47) = True Then .Columns("P.No Suj").AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.True
            If MostrarCol(48) = True Then .Columns("P.NS(fraPR)").AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.True
            If MostrarCol(49) = True Then .Columns("O.Intereses").AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.True
            If MostrarCol(50) = True Then .Columns("Herramientas").AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.True
            ' These three columns always exist, so their settings need no flag check.
            .Columns("Total").AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.True
            .Columns("%").AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.True
            .Columns("TotNeto").AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.True
        End With
        With UltraGrid1.DisplayLayout.Bands(0)
            ' Columns 0, 1 and 2 are PIDN, Contratado and Departamento by the order they were
            ' created; they are switched back to left alignment, while Proyecto keeps the right
            ' alignment set for all cells.
            .Columns(0).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
            ' PIDN is given the widest fixed width, overriding the auto-size done earlier;
            ' Contratado gets 100.
            .Columns(0).Width = 220
            .Columns(1).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
            .Columns(1).Width = 100
            .Columns(2).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
        End With
        ' ReDim without Preserve discards every total from a previous call and gives 52 slots, 0
        ' to 51; only slots 20 to 31 are written in this method.
        ReDim TotTmp(51)
        ' The four working values start at zero and are reset again after every row, so each row's
        ' figures never carry over into the next.
        valCal1 = 0
        valCal2 = 0
        valCal3 = 0
        valCal4 = 0
        ' A new connection is opened for each call and closed when the Using block ends, including
        ' when the read loop throws.
        Using cn As New MySqlConnection(GetMariaConString())
            cn.Open()
            ' SELECT * with a parameter for pFechaPag returns every payment recorded for that
            ' date; fields are read by name below, so the table's column order does not matter,
            ' and with no ORDER BY the rows appear in whatever order the server returns them.
            Using sqlcom As New MySqlCommand("SELECT * FROM pagos WHERE pFechaPag=@pFechaPag", cn)
                sqlcom.Parameters.AddWithValue("@pFechaPag", valor8)
                ' reader is held in a field rather than a Using block, so the explicit Close after
                ' the loop is the only place it is closed in this method.
                reader = sqlcom.ExecuteReader
                While reader.Read
                    ' Each row is built fully from the current record and added to the table only
                    ' at the end of the loop body.
                    Dim row As System.Data.DataRow = dataTable.NewRow
                    row("PIDN") = reader("pID")
                    row("Contratado") = reader("codigo")
                    row("Departamento") = reader("pDepartamento")
                    ' The stored marker "&SNP" is shown as "Ninguno"; any other value is copied as
                    ' read.
                    If reader("pProyecto") = "&SNP" Then
                        row("Proyecto") = "Ninguno"
                    Else
                        row("Proyecto") = reader("pProyecto")
                    End If
                    ' The cheque number is copied only when its column was created, as it is a
                    ' text value outside the totals.
                    If MostrarCol(28) = True Then
                        row("Número Ck") = reader("pNumeroCk")
                    End If
                    ' Only positive amounts are written; a zero or negative value leaves the cell
                    ' empty instead of showing 0.00. Val parses the field's text with a period as
                    ' decimal separator regardless of culture, and FormatNumber rounds to two
                    ' decimals before the table stores it.
                    If Val(reader("pTServPres")) > 0 Then
                        row("Serv Pres") = FormatNumber(Val(reader("pTServPres")), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    End If
                    If Val(reader("pSPresCorp")) > 0 Then
                        row("Serv Corp") = FormatNumber(Val(reader("pSPresCorp")), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    End If
                    If Val(reader("pComision")) > 0 Then
                        row("Comision") = FormatNumber(Val(reader("pComision")), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    End If
                    If Val(reader("pRenta")) > 0 Then
                        row("Renta") = FormatNumber(Val(reader("pRenta")), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    End If
                    If Val(reader("pDividendos")) > 0 Then
                        row("Divdndos") = FormatNumber(Val(reader("pDividendos")), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    End If
                    If Val(reader("pDistSocie")) > 0 Then
                        row("Dist Soc") = FormatNumber(Val(reader("pDistSocie")), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    End If
                    If Val(reader("pOtrosPagos")) > 0 Then
                        row("O. Pagos") = FormatNumber(Val(reader("pOtrosPagos")), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    End If
                    If Val(reader("pReditoBruto")) > 0 Then
                        row("R. Bruto") = FormatNumber(Val(reader("pReditoBruto")), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    End If
                    If Val(reader("pPagIndem")) > 0 Then
                        row("Pg Indem") = FormatNumber(Val(reader("pPagIndem")), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    End If
                    If Val(reader("pVentaPropi")) > 0 Then
                        row("Vta Prp") = FormatNumber(Val(reader("pVentaPropi")), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    End If
                    If Val(reader("pRegalias")) > 0 Then
                        row("Regalías") = FormatNumber(Val(reader("pRegalias")), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    End If
                    If Val(reader("pSalarJorn")) > 0 Then
                        row("Sal Jorn") = FormatNumber(Val(reader("pSalarJorn")), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    End If
                    If Val(reader("pEspectaculos")) > 0 Then
                        row("Espectac") = FormatNumber(Val(reader("pEspectaculos")), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    End If
                    If Val(reader("pRegalias135")) > 0 Then
                        row("Rgls 135") = FormatNumber(Val(reader("pRegalias135")), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    End If
                    If Val(reader("pInt102305")) > 0 Then
                        row("Int 3.05") = FormatNumber(Val(reader("pInt102305")), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    End If
                    If Val(reader("pDivFoLey8")) > 0 Then
                        row("Div Ley8") = FormatNumber(Val(reader("pDivFoLey8")), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    End If
                    If Val(reader("pDistPlnPen")) > 0 Then
                        row("Dis PPen") = FormatNumber(Val(reader("pDistPlnPen")), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    End If
                    If Val(reader("pRemEqDep")) > 0 Then
                        row("Rem Eq Dp") = FormatNumber(Val(reader("pRemEqDep")), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    End If
                    If Val(reader("pInt102304")) > 0 Then
                        row("Int 3.04") = FormatNumber(Val(reader("pInt102304")), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    End If
                    ' Fields for flags 29 to 50 use their own names, which do not match the column
                    ' captions, so a new amount needs both the field name and the caption added
                    ' here.
                    If Val(reader("pDiv102325")) > 0 Then
                        row("Div 1023.25") = FormatNumber(Val(reader("pDiv102325")), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    End If
                    If Val(reader("pDiv106211")) > 0 Then
                        row("Div 1062.11") = FormatNumber(Val(reader("pDiv106211")), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    End If
                    If Val(reader("pDiv106208")) > 0 Then
                        row("Div 1062.08") = FormatNumber(Val(reader("pDiv106208")), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    End If
                    If Val(reader("pDiv1112")) > 0 Then
                        row("Div 1112.01") = FormatNumber(Val(reader("pDiv1112")), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    End If
                    If Val(reader("pConDeuda")) > 0 Then
                        row("Cond Deuda") = FormatNumber(Val(reader("pConDeuda")), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    End If
                    If Val(reader("pPrimaSeg")) > 0 Then
                        row("Prima Seg") = FormatNumber(Val(reader("pPrimaSeg")), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    End If
                    If Val(reader("pTelecomu")) > 0 Then
                        row("Telecomu") = FormatNumber(Val(reader("pTelecomu")), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    End If
                    If Val(reader("pAnuncios")) > 0 Then
                        row("Anuncios") = FormatNumber(Val(reader("pAnuncios")), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    End If
                    If Val(reader("pEnergiaEle")) > 0 Then
                        row("Energ Eléc") = FormatNumber(Val(reader("pEnergiaEle")), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    End If
                    If Val(reader("pAguaAlcant")) > 0 Then
                        row("Agua Alcan") = FormatNumber(Val(reader("pAguaAlcant")), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    End If
                    If Val(reader("pCuotasCole")) > 0 Then
                        row("Cuotas Colg") = FormatNumber(Val(reader("pCuotasCole")), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    End If
                    If Val(reader("pEducProfOf")) > 0 Then
                        row("Ed Continua") = FormatNumber(Val(reader("pEducProfOf")), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    End If
                    If Val(reader("pMantAsocCo")) > 0 Then
                        row("Cuota Mant") = FormatNumber(Val(reader("pMantAsocCo")), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    End If
                    If Val(reader("pDivLey1417")) > 0 Then
                        row("D.Ley 14-17") = FormatNumber(Val(reader("pDivLey1417")), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    End If
                    If Val(reader("pDiviSuj15p")) > 0 Then
                        row("D.Suj 15%") = FormatNumber(Val(reader("pDiviSuj15p")), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    End If
                    If Val(reader("pContrIndep")) > 0 Then
                        row("Contr Ind") = FormatNumber(Val(reader("pContrIndep")), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    End If
                    If Val(reader("pDivPrefe6B")) > 0 Then
                        row("D.Suj Prf B") = FormatNumber(Val(reader("pDivPrefe6B")), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    End If
                    If Val(reader("pDivPrefe6C")) > 0 Then
                        row("D.Suj Prf C") = FormatNumber(Val(reader("pDivPrefe6C")), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    End If
                    If Val(reader("pNoSujaReta")) > 0 Then
                        row("P.No Suj") = FormatNumber(Val(reader("pNoSujaReta")), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    End If
                    If Val(reader("pNoSujaRetb")) > 0 Then
                        row("P.NS(fraPR)") = FormatNumber(Val(reader("pNoSujaRetb")), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    End If
                    If Val(reader("pOtrosInter")) > 0 Then
                        row("O.Intereses") = FormatNumber(Val(reader("pOtrosInter")), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    End If
                    If Val(reader("pHerramient")) > 0 Then
                        row("Herramientas") = FormatNumber(Val(reader("pHerramient")), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    End If
                    ' The gross total adds only positive amount fields, the same ones displayed
                    ' above. The first line assigns rather than adds, which works only because
                    ' valCal1 is zero here from the resets. Example: pTServPres 800, pComision 200
                    ' and pRenta -50 give valCal1 = 1,000.
                    If Val(reader("pTServPres")) > 0 Then valCal1 = Val(reader("pTServPres"))
                    If Val(reader("pSPresCorp")) > 0 Then valCal1 += Val(reader("pSPresCorp"))
                    If Val(reader("pComision")) > 0 Then valCal1 += Val(reader("pComision"))
                    If Val(reader("pRenta")) > 0 Then valCal1 += Val(reader("pRenta"))
                    If Val(reader("pDividendos")) > 0 Then valCal1 += Val(reader("pDividendos"))
                    If Val(reader("pDistSocie")) > 0 Then valCal1 += Val(reader("pDistSocie"))
                    If Val(reader("pOtrosPagos")) > 0 Then valCal1 += Val(reader("pOtrosPagos"))
                    If Val(reader("pReditoBruto")) > 0 Then valCal1 += Val(reader("pReditoBruto"))
                    If Val(reader("pPagIndem")) > 0 Then valCal1 += Val(reader("pPagIndem"))
                    If Val(reader("pVentaPropi")) > 0 Then valCal1 += Val(reader("pVentaPropi"))
                    If Val(reader("pRegalias")) > 0 Then valCal1 += Val(reader("pRegalias"))
                    If Val(reader("pSalarJorn")) > 0 Then valCal1 += Val(reader("pSalarJorn"))
                    If Val(reader("pEspectaculos")) > 0 Then valCal1 += Val(reader("pEspectaculos"))
                    If Val(reader("pRegalias135")) > 0 Then valCal1 += Val(reader("pRegalias135"))
                    If Val(reader("pInt102305")) > 0 Then valCal1 += Val(reader("pInt102305"))
                    If Val(reader("pDivFoLey8")) > 0 Then valCal1 += Val(reader("pDivFoLey8"))
                    If Val(reader("pDistPlnPen")) > 0 Then valCal1 += Val(reader("pDistPlnPen"))
                    If Val(reader("pRemEqDep")) > 0 Then valCal1 += Val(reader("pRemEqDep"))
                    If Val(reader("pInt102304")) > 0 Then valCal1 += Val(reader("pInt102304"))
                    If Val(reader("pDiv102325")) > 0 Then valCal1 += Val(reader("pDiv102325"))
                    If Val(reader("pDiv106211")) > 0 Then valCal1 += Val(reader("pDiv106211"))
                    If Val(reader("pDiv106208")) > 0 Then valCal1 += Val(reader("pDiv106208"))
                    If Val(reader("pDiv1112")) > 0 Then valCal1 += Val(reader("pDiv1112"))
                    If Val(reader("pConDeuda")) > 0 Then valCal1 += Val(reader("pConDeuda"))
                    If Val(reader("pPrimaSeg")) > 0 Then valCal1 += Val(reader("pPrimaSeg"))
                    If Val(reader("pTelecomu")) > 0 Then valCal1 += Val(reader("pTelecomu"))
                    If Val(reader("pAnuncios")) > 0 Then valCal1 += Val(reader("pAnuncios"))
                    If Val(reader("pEnergiaEle")) > 0 Then valCal1 += Val(reader("pEnergiaEle"))
                    If Val(reader("pAguaAlcant")) > 0 Then valCal1 += Val(reader("pAguaAlcant"))
                    If Val(reader("pCuotasCole")) > 0 Then valCal1 += Val(reader("pCuotasCole"))
                    If Val(reader("pEducProfOf")) > 0 Then valCal1 += Val(reader("pEducProfOf"))
                    If Val(reader("pMantAsocCo")) > 0 Then valCal1 += Val(reader("pMantAsocCo"))
                    If Val(reader("pDivLey1417")) > 0 Then valCal1 += Val(reader("pDivLey1417"))
                    If Val(reader("pDiviSuj15p")) > 0 Then valCal1 += Val(reader("pDiviSuj15p"))
                    If Val(reader("pContrIndep")) > 0 Then valCal1 += Val(reader("pContrIndep"))
                    If Val(reader("pDivPrefe6B")) > 0 Then valCal1 += Val(reader("pDivPrefe6B"))
                    If Val(reader("pDivPrefe6C")) > 0 Then valCal1 += Val(reader("pDivPrefe6C"))
                    If Val(reader("pNoSujaReta")) > 0 Then valCal1 += Val(reader("pNoSujaReta"))
                    If Val(reader("pNoSujaRetb")) > 0 Then valCal1 += Val(reader("pNoSujaRetb"))
                    If Val(reader("pOtrosInter")) > 0 Then valCal1 += Val(reader("pOtrosInter"))
                    If Val(reader("pHerramient")) > 0 Then valCal1 += Val(reader("pHerramient"))
                    ' Total is written for every row, even when it is zero, unlike the individual
                    ' amount cells.
                    row("Total") = FormatNumber(valCal1, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    ' TotTmp(20) keeps the running gross for all rows of the date; Val is applied
                    ' to the slot because it is read back before each addition.
                    TotTmp(20) = Val(TotTmp(20)) + valCal1
                    ' The withheld amount adds the listed withholding fields as read, with no
                    ' positive-value filter, so zero or negative values count. Example: pServPresR
                    ' 80 plus pComisionR 20, all others zero, gives valCal2 = 100.
                    valCal2 = Val(reader("pServPresR")) + Val(reader("pSPresCorpR")) + Val(reader("pComisionR")) + Val(reader("pRentaR")) + Val(reader("pDividendosR")) + Val(reader("pDistSocieR")) + Val(reader("pOtrosPagosR")) + Val(reader("pReditoBrutoR")) + Val(reader("pPagIndemR")) + Val(reader("pVentaPropiR")) + Val(reader("pRegaliasR")) + Val(reader("pSalarJornR")) + Val(reader("pEspectaculosR")) + Val(reader("pRegalias135R")) + Val(reader("pInt102305R")) + Val(reader("pDivFoLey8R")) + Val(reader("pDistPlnPenR")) + Val(reader("pRemEqDepR")) + Val(reader("pInt102304R")) + Val(reader("pDiv102325R")) + Val(reader("pDiv106211R")) + Val(reader("pDiv106208R")) + Val(reader("pDiviSuj15pR")) + Val(reader("pDivLey1417R")) + Val(reader("pContrIndepR")) + Val(reader("pDivPrefe6BR")) + Val(reader("pDivPrefe6CR"))
                    ' The "%" column holds the summed withheld amount itself, not a ratio of it to
                    ' the gross.
                    row("%") = FormatNumber(CDec(valCal2), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    ' TotTmp(21) keeps the running withheld total across all rows.
                    TotTmp(21) = Val(TotTmp(21)) + valCal2
                    ' Each additional payment is shown and added to its own running slot, TotTmp
                    ' 22 to 25, only when positive.
                    If Val(reader("pPagAdic1")) > 0 Then
                        row("PAdic 1") = FormatNumber(Val(reader("pPagAdic1")), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                        TotTmp(22) = Val(TotTmp(22)) + Val(reader("pPagAdic1"))
                    End If
                    If Val(reader("pPagAdic2")) > 0 Then
                        row("PAdic 2") = FormatNumber(Val(reader("pPagAdic2")), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                        TotTmp(23) = Val(TotTmp(23)) + Val(reader("pPagAdic2"))
                    End If
                    If Val(reader("pPagAdic3")) > 0 Then
                        row("PAdic 3") = FormatNumber(Val(reader("pPagAdic3")), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                        TotTmp(24) = Val(TotTmp(24)) + Val(reader("pPagAdic3"))
                    End If
                    If Val(reader("pPagAdic4")) > 0 Then
                        row("PAdic 4") = FormatNumber(Val(reader("pPagAdic4")), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                        TotTmp(25) = Val(TotTmp(25)) + Val(reader("pPagAdic4"))
                    End If
                    ' valCal3 adds all four additional payments as read, negatives included, while
                    ' the cells above show only positive ones; TotPAd is written only when the sum
                    ' is positive. Example: 50, 0, -10 and 0 give valCal3 = 40 with the third cell
                    ' left empty.
                    valCal3 = Val(reader("pPagAdic1")) + Val(reader("pPagAdic2")) + Val(reader("pPagAdic3")) + Val(reader("pPagAdic4"))
                    If valCal3 > 0 Then
                        row("TotPAd") = FormatNumber(valCal3, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                        ' TotTmp(26) accumulates only the positive TotPAd values, matching what
                        ' the cells show.
                        TotTmp(26) = Val(TotTmp(26)) + valCal3
                    End If
                    ' Fixed deductions follow the same rule as the additional payments: shown and
                    ' added to TotTmp 27 to 30 only when positive.
                    If Val(reader("pDedFij1")) > 0 Then
                        row("DedFja1") = FormatNumber(Val(reader("pDedFij1")), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                        TotTmp(27) = Val(TotTmp(27)) + Val(reader("pDedFij1"))
                    End If
                    If Val(reader("pDedFij2")) > 0 Then
                        row("DedFja2") = FormatNumber(Val(reader("pDedFij2")), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                        TotTmp(28) = Val(TotTmp(28)) + Val(reader("pDedFij2"))
                    End If
                    If Val(reader("pDedFij3")) > 0 Then
                        row("DedFja3") = FormatNumber(Val(reader("pDedFij3")), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                        TotTmp(29) = Val(TotTmp(29)) + Val(reader("pDedFij3"))
                    End If
                    If Val(reader("pDedFij4")) > 0 Then
                        row("DedFja4") = FormatNumber(Val(reader("pDedFij4")), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                        TotTmp(30) = Val(TotTmp(30)) + Val(reader("pDedFij4"))
                    End If
                    ' Net is gross plus additional payments, minus withheld plus the four
                    ' deductions, with the deductions taken as read rather than filtered. Example:
                    ' gross 1,000, additions 50, withheld 100, pDedFij1 30 and no other deductions
                    ' give 1,050 - 130 = 920; the result can be negative.
                    valCal4 = CDec(valCal1 + valCal3) - (valCal2 + Val(reader("pDedFij1")) + Val(reader("pDedFij2")) + Val(reader("pDedFij3")) + Val(reader("pDedFij4")))
                    ' Net is written for every row, so TotNeto never has empty cells, even when
                    ' the result is zero or negative.
                    row("TotNeto") = FormatNumber(valCal4, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    ' TotTmp(31) keeps the running net for the whole date.
                    TotTmp(31) = Val(TotTmp(31)) + valCal4
                    dataTable.Rows.Add(row)
                    ' These resets make the assignment at the start of the gross sum correct for
                    ' the next row and keep each row's withheld, additions and net independent.
                    valCal1 = 0
                    valCal2 = 0
                    valCal3 = 0
                    valCal4 = 0
                End While
                ' The reader is closed before the command and connection are disposed; if the loop
                ' throws, this line is skipped and only the Using blocks run.
                reader.Close()
            End Using
        End Using
        ' The grid is bound only after the table is complete, so it reads all rows and the footer
        ' sums are computed over the full set at once.
        UltraGrid1.DataSource = dataTable
        UltraGrid1.DataBind()
        ' Panel2 is shown and brought forward only after the data is bound, so the panel never
        ' appears with a half-filled grid.
        Panel2.Visible = True
        Panel2.BringToFront()
    End Sub

End Class
