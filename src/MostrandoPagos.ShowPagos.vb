Imports MySqlConnector
Imports Infragistics.Win.UltraWinGrid

Partial Public Class MostrandoPagos
    Inherits Form

    ''' <summary>
    ''' Rebuilds the payments grid for one payment date. It styles band 0 of UltraGrid1 and rebuilds
    ''' the shared dataTable schema from the ColDesply flags. It then attaches footer sums to the
    ''' shown numeric columns, reads every row of pagos whose pFechaPag equals valor8, and binds the
    ''' filled table to the grid. ColDesply decides which optional columns exist, and the summary
    ''' and AllowRowSummaries blocks repeat the same tests because they look columns up by exact
    ''' key. For each row it derives Total, the retention sum under "%", TotPAd and TotNeto, and
    ''' adds them into TotTmp slots 20 to 31, which are cleared at the start of each call together
    ''' with reader and valCal1 to valCal4.
    ''' </summary>
    Private Sub ShowPagos()


        ' Configurar la columna que queremos sumar ANTES de llenar los datos
        Dim band0 = UltraGrid1.DisplayLayout.Bands(0)

        ' Cambiar el encabezado
        With UltraGrid1.DisplayLayout
            ' The table has no relations, so band 0 is the only band and holds every data row;
            ' these settings apply to all of them.
            With .Bands(0)
                ' The band header must be visible for the caption set next to show above the
                ' column headers.
                .HeaderVisible = True
                ' The caption concatenates with &, which treats Nothing as an empty string. With
                ' no item selected in ListBox1, the header reads just "PAGOS DE: " and does not
                ' throw.
                .Header.Caption = "PAGOS DE: " & ListBox1.SelectedItem
                ' The band header is drawn in white text on a blue background so it stands apart
                ' from the gold summary footer set further down.
                .Header.Appearance.BackColor = Color.CornflowerBlue
                .Header.Appearance.ForeColor = Color.White
                ' With updates disallowed the grid is read-only, so the displayed amounts can only
                ' change by running ShowPagos again against the database.
                .Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.False
            End With
            ' Row selectors are turned off at layout level, so no selector column appears on any
            ' band.
            .Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False
            ' Propiedades del grid - Apariencia de las filas y columnas
            .Override.RowAppearance.BackColor = Color.WhiteSmoke
            ' Alternate rows get a different back colour from the WhiteSmoke set just above, which
            ' stripes the grid so wide rows are easier to follow.
            .Override.RowAlternateAppearance.BackColor = Color.FromArgb(254, 228, 209)
            ' Every cell is centred by default. Columns 0 to 2 are switched back to left alignment
            ' after the schema is rebuilt.
            .Override.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center

            ' BasedOnDataType offers row summaries only on columns whose type supports them. The
            ' numeric columns are later switched on explicitly, column by column.
            .Override.AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.BasedOnDataType

        End With

        ' The schema is rebuilt on every call because the ColDesply flags can change between
        ' calls. Clearing the columns first means a column hidden now does not linger from the
        ' previous run.
        dataTable.Columns.Clear()
        ' Old rows are dropped so the new date's payments do not mix with the previous result.
        dataTable.Rows.Clear()

        Dim dataColumn As New DataColumn
        ' One variable is reused for every column. Columns.Add keeps its own reference, so
        ' pointing dataColumn at the next new column does not affect columns already added.
        dataColumn = New DataColumn("PIDN", GetType(String))
        ' PIDN, Contratado, Departamento and Proyecto are always added first and in this order.
        ' The width and alignment code below addresses them by positions 0, 1 and 2.
        dataTable.Columns.Add(dataColumn)
        dataColumn = New DataColumn("Contratado", GetType(String))
        dataTable.Columns.Add(dataColumn)
        dataColumn = New DataColumn("Departamento", GetType(String))
        dataTable.Columns.Add(dataColumn)
        dataColumn = New DataColumn("Proyecto", GetType(String))
        dataTable.Columns.Add(dataColumn)
        ' Flag 28 controls the cheque-number column. It is the only optional text column and the
        ' only optional column filled with a guard in the read loop.
        If ColDesply(28) = True Then
            dataColumn = New DataColumn("Número Ck", GetType(String))
            dataTable.Columns.Add(dataColumn)
        End If
        ' Flags 1 to 19 each add one Decimal income column in index order. Grid column order
        ' follows the order of these Add calls, not the flag numbers.
        If ColDesply(1) = True Then
            dataColumn = New DataColumn("Serv Pres", GetType(Decimal))
            dataTable.Columns.Add(dataColumn)
        End If
        If ColDesply(2) = True Then
            dataColumn = New DataColumn("Serv Corp", GetType(Decimal))
            dataTable.Columns.Add(dataColumn)
        End If
        If ColDesply(3) = True Then
            dataColumn = New DataColumn("Comision", GetType(Decimal))
            dataTable.Columns.Add(dataColumn)
        End If
        If ColDesply(4) = True Then
            dataColumn = New DataColumn("Renta", GetType(Decimal))
            dataTable.Columns.Add(dataColumn)
        End If
        If ColDesply(5) = True Then
            dataColumn = New DataColumn("Divdndos", GetType(Decimal))
            dataTable.Columns.Add(dataColumn)
        End If
        If ColDesply(6) = True Then
            dataColumn = New DataColumn("Dist Soc", GetType(Decimal))
            dataTable.Columns.Add(dataColumn)
        End If
        If ColDesply(7) = True Then
            dataColumn = New DataColumn("O. Pagos", GetType(Decimal))
            dataTable.Columns.Add(dataColumn)
        End If
        If ColDesply(8) = True Then
            dataColumn = New DataColumn("R. Bruto", GetType(Decimal))
            dataTable.Columns.Add(dataColumn)
        End If
        If ColDesply(9) = True Then
            dataColumn = New DataColumn("Pg Indem", GetType(Decimal))
            dataTable.Columns.Add(dataColumn)
        End If
        If ColDesply(10) = True Then
            dataColumn = New DataColumn("Vta Prp", GetType(Decimal))
            dataTable.Columns.Add(dataColumn)
        End If
        If ColDesply(11) = True Then
            dataColumn = New DataColumn("Regalías", GetType(Decimal))
            dataTable.Columns.Add(dataColumn)
        End If
        If ColDesply(12) = True Then
            dataColumn = New DataColumn("Sal Jorn", GetType(Decimal))
            dataTable.Columns.Add(dataColumn)
        End If
        If ColDesply(13) = True Then
            dataColumn = New DataColumn("Espectac", GetType(Decimal))
            dataTable.Columns.Add(dataColumn)
        End If
        If ColDesply(14) = True Then
            dataColumn = New DataColumn("Rgls 135", GetType(Decimal))
            dataTable.Columns.Add(dataColumn)
        End If
        If ColDesply(15) = True Then
            dataColumn = New DataColumn("Int 3.05", GetType(Decimal))
            dataTable.Columns.Add(dataColumn)
        End If
        If ColDesply(16) = True Then
            dataColumn = New DataColumn("Div Ley8", GetType(Decimal))
            dataTable.Columns.Add(dataColumn)
        End If
        If ColDesply(17) = True Then
            dataColumn = New DataColumn("Dis PPen", GetType(Decimal))
            dataTable.Columns.Add(dataColumn)
        End If
        If ColDesply(18) = True Then
            dataColumn = New DataColumn("Rem Eq Dp", GetType(Decimal))
            dataTable.Columns.Add(dataColumn)
        End If
        If ColDesply(19) = True Then
            dataColumn = New DataColumn("Int 3.04", GetType(Decimal))
            dataTable.Columns.Add(dataColumn)
        End If
        ' Flags 29 to 50 add further income columns after the ones for flags 1 to 19. They still
        ' come before Total, so all income categories sit to the left of the derived columns.
        If ColDesply(29) = True Then
            dataColumn = New DataColumn("Div 1023.25", GetType(Decimal))
            dataTable.Columns.Add(dataColumn)
        End If
        If ColDesply(30) = True Then
            dataColumn = New DataColumn("Div 1062.11", GetType(Decimal))
            dataTable.Columns.Add(dataColumn)
        End If
        If ColDesply(31) = True Then
            dataColumn = New DataColumn("Div 1062.08", GetType(Decimal))
            dataTable.Columns.Add(dataColumn)
        End If
        If ColDesply(32) = True Then
            dataColumn = New DataColumn("Div 1112.01", GetType(Decimal))
            dataTable.Columns.Add(dataColumn)
        End If
        If ColDesply(33) = True Then
            dataColumn = New DataColumn("Cond Deuda", GetType(Decimal))
            dataTable.Columns.Add(dataColumn)
        End If
        If ColDesply(34) = True Then
            dataColumn = New DataColumn("Prima Seg", GetType(Decimal))
            dataTable.Columns.Add(dataColumn)
        End If
        If ColDesply(35) = True Then
            dataColumn = New DataColumn("Telecomu", GetType(Decimal))
            dataTable.Columns.Add(dataColumn)
        End If
        If ColDesply(36) = True Then
            dataColumn = New DataColumn("Anuncios", GetType(Decimal))
            dataTable.Columns.Add(dataColumn)
        End If
        If ColDesply(37) = True Then
            dataColumn = New DataColumn("Energ Eléc", GetType(Decimal))
            dataTable.Columns.Add(dataColumn)
        End If
        If ColDesply(38) = True Then
            dataColumn = New DataColumn("Agua Alcan", GetType(Decimal))
            dataTable.Columns.Add(dataColumn)
        End If
        If ColDesply(39) = True Then
            dataColumn = New DataColumn("Cuotas Colg", GetType(Decimal))
            dataTable.Columns.Add(dataColumn)
        End If
        If ColDesply(40) = True Then
            dataColumn = New DataColumn("Ed Continua", GetType(Decimal))
            dataTable.Columns.Add(dataColumn)
        End If
        If ColDesply(41) = True Then
            dataColumn = New DataColumn("Cuota Mant", GetType(Decimal))
            dataTable.Columns.Add(dataColumn)
        End If
        If ColDesply(42) = True Then
            dataColumn = New DataColumn("D.Ley 14-17", GetType(Decimal))
            dataTable.Columns.Add(dataColumn)
        End If
        If ColDesply(43) = True Then
            dataColumn = New DataColumn("D.Suj 15%", GetType(Decimal))
            dataTable.Columns.Add(dataColumn)
        End If
        If ColDesply(44) = True Then
            dataColumn = New DataColumn("Contr Ind", GetType(Decimal))
            dataTable.Columns.Add(dataColumn)
        End If
        If ColDesply(45) = True Then
            dataColumn = New DataColumn("D.Suj Prf B", GetType(Decimal))
            dataTable.Columns.Add(dataColumn)
        End If
        If ColDesply(46) = True Then
            dataColumn = New DataColumn("D.Suj Prf C", GetType(Decimal))
            dataTable.Columns.Add(dataColumn)
        End If
        If ColDesply(47) = True Then
            dataColumn = New DataColumn("P.No Suj", GetType(Decimal))
            dataTable.Columns.Add(dataColumn)
        End If
        If ColDesply(48) = True Then
            dataColumn = New DataColumn("P.NS(fraPR)", GetType(Decimal))
            dataTable.Columns.Add(dataColumn)
        End If
        If ColDesply(49) = True Then
            dataColumn = New DataColumn("O.Intereses", GetType(Decimal))
            dataTable.Columns.Add(dataColumn)
        End If
        If ColDesply(50) = True Then
            dataColumn = New DataColumn("Herramientas", GetType(Decimal))
            dataTable.Columns.Add(dataColumn)
        End If
        ' Total and "%" are added unconditionally. Their summaries and AllowRowSummaries settings
        ' below are also unconditional, and those key lookups depend on these columns always
        ' existing.
        dataColumn = New DataColumn("Total", GetType(Decimal))
        dataTable.Columns.Add(dataColumn)
        dataColumn = New DataColumn("%", GetType(Decimal))
        dataTable.Columns.Add(dataColumn)
        ' Flags 20 to 23 add the four additional-payment columns after Total and "%".
        If ColDesply(20) = True Then
            dataColumn = New DataColumn("PAdic 1", GetType(Decimal))
            dataTable.Columns.Add(dataColumn)
        End If
        If ColDesply(21) = True Then
            dataColumn = New DataColumn("PAdic 2", GetType(Decimal))
            dataTable.Columns.Add(dataColumn)
        End If
        If ColDesply(22) = True Then
            dataColumn = New DataColumn("PAdic 3", GetType(Decimal))
            dataTable.Columns.Add(dataColumn)
        End If
        If ColDesply(23) = True Then
            dataColumn = New DataColumn("PAdic 4", GetType(Decimal))
            dataTable.Columns.Add(dataColumn)
        End If
        ' TotPAd exists when any of flags 20 to 23 is set. The summary block and the
        ' AllowRowSummaries block test the same four flags, so their lookups by the key "TotPAd"
        ' only run when the column was created.
        If ColDesply(20) = True Or ColDesply(21) = True Or ColDesply(22) = True Or ColDesply(23) = True Then
            dataColumn = New DataColumn("TotPAd", GetType(Decimal))
            dataTable.Columns.Add(dataColumn)
        End If
        ' Flags 24 to 27 add the four fixed-deduction columns, placed between the
        ' additional-payment totals and the net column.
        If ColDesply(24) = True Then
            dataColumn = New DataColumn("DedFja1", GetType(Decimal))
            dataTable.Columns.Add(dataColumn)
        End If
        If ColDesply(25) = True Then
            dataColumn = New DataColumn("DedFja2", GetType(Decimal))
            dataTable.Columns.Add(dataColumn)
        End If
        If ColDesply(26) = True Then
            dataColumn = New DataColumn("DedFja3", GetType(Decimal))
            dataTable.Columns.Add(dataColumn)
        End If
        If ColDesply(27) = True Then
            dataColumn = New DataColumn("DedFja4", GetType(Decimal))
            dataTable.Columns.Add(dataColumn)
        End If
        ' TotNeto is always the last column and always present, matching its unconditional summary
        ' and AllowRowSummaries settings.
        dataColumn = New DataColumn("TotNeto", GetType(Decimal))
        dataTable.Columns.Add(dataColumn)
        ' Clearing the local reference does not remove anything from the table, which keeps the
        ' columns already added.
        dataColumn = Nothing

        ' This resize runs before the new rows are bound further down. Widths are measured against
        ' the rows the grid displays at this moment, and columns 0 and 1 are then given fixed
        ' widths below.
        UltraGrid1.DisplayLayout.PerformAutoResizeColumns(True, PerformAutoSizeType.VisibleRows)
        With band0
            ' Summaries are cleared first so that repeated calls do not stack duplicate sums on
            ' the same columns.
            .Summaries.Clear()
            If ColDesply(1) = True Then
                ' Each Sum summary totals its column in the footer. Cells left empty for zero or
                ' negative amounts are DBNull and add nothing. "{0:n}" formats with group
                ' separators and the culture's default decimals, e.g. 12345.5 shows as 12,345.50
                ' where the culture uses two decimals.
                Dim summary1 = .Summaries.Add(SummaryType.Sum, .Columns("Serv Pres"))
                summary1.DisplayFormat = "{0:n}"
                summary1.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            End If
            If ColDesply(2) = True Then
                Dim summary2 = .Summaries.Add(SummaryType.Sum, .Columns("Serv Corp"))
                summary2.DisplayFormat = "{0:n}"
                summary2.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            End If
            If ColDesply(3) = True Then
                Dim summary3 = .Summaries.Add(SummaryType.Sum, .Columns("Comision"))
                summary3.DisplayFormat = "{0:n}"
                summary3.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            End If
            If ColDesply(4) = True Then
                Dim summary4 = .Summaries.Add(SummaryType.Sum, .Columns("Renta"))
                summary4.DisplayFormat = "{0:n}"
                summary4.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            End If
            If ColDesply(5) = True Then
                Dim summary5 = .Summaries.Add(SummaryType.Sum, .Columns("Divdndos"))
                summary5.DisplayFormat = "{0:n}"
                summary5.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            End If
            If ColDesply(6) = True Then
                Dim summary6 = .Summaries.Add(SummaryType.Sum, .Columns("Dist Soc"))
                summary6.DisplayFormat = "{0:n}"
                summary6.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            End If
            If ColDesply(7) = True Then
                Dim summary7 = .Summaries.Add(SummaryType.Sum, .Columns("O. Pagos"))
                summary7.DisplayFormat = "{0:n}"
                summary7.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            End If
            If ColDesply(8) = True Then
                Dim summary8 = .Summaries.Add(SummaryType.Sum, .Columns("R. Bruto"))
                summary8.DisplayFormat = "{0:n}"
                summary8.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            End If
            If ColDesply(9) = True Then
                Dim summary9 = .Summaries.Add(SummaryType.Sum, .Columns("Pg Indem"))
                summary9.DisplayFormat = "{0:n}"
                summary9.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            End If
            If ColDesply(10) = True Then
                Dim summary10 = .Summaries.Add(SummaryType.Sum, .Columns("Vta Prp"))
                summary10.DisplayFormat = "{0:n}"
                summary10.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            End If
            If ColDesply(11) = True Then
                Dim summary11 = .Summaries.Add(SummaryType.Sum, .Columns("Regalías"))
                summary11.DisplayFormat = "{0:n}"
                summary11.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            End If
            If ColDesply(12) = True Then
                Dim summary12 = .Summaries.Add(SummaryType.Sum, .Columns("Sal Jorn"))
                summary12.DisplayFormat = "{0:n}"
                summary12.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            End If
            If ColDesply(13) = True Then
                Dim summary13 = .Summaries.Add(SummaryType.Sum, .Columns("Espectac"))
                summary13.DisplayFormat = "{0:n}"
                summary13.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            End If
            If ColDesply(14) = True Then
                Dim summary14 = .Summaries.Add(SummaryType.Sum, .Columns("Rgls 135"))
                summary14.DisplayFormat = "{0:n}"
                summary14.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            End If
            If ColDesply(15) = True Then
                Dim summary15 = .Summaries.Add(SummaryType.Sum, .Columns("Int 3.05"))
                summary15.DisplayFormat = "{0:n}"
                summary15.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            End If
            If ColDesply(16) = True Then
                Dim summary16 = .Summaries.Add(SummaryType.Sum, .Columns("Div Ley8"))
                summary16.DisplayFormat = "{0:n}"
                summary16.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            End If
            If ColDesply(17) = True Then
                Dim summary17 = .Summaries.Add(SummaryType.Sum, .Columns("Dis PPen"))
                summary17.DisplayFormat = "{0:n}"
                summary17.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            End If
            If ColDesply(18) = True Then
                Dim summary18 = .Summaries.Add(SummaryType.Sum, .Columns("Rem Eq Dp"))
                summary18.DisplayFormat = "{0:n}"
                summary18.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            End If
            If ColDesply(19) = True Then
                Dim summary19 = .Summaries.Add(SummaryType.Sum, .Columns("Int 3.04"))
                summary19.DisplayFormat = "{0:n}"
                summary19.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            End If
            ' The additional-payment sums follow the same pattern as the income sums and are keyed
            ' by the same names used when the columns were created.
            If ColDesply(20) = True Then
                Dim summary20 = .Summaries.Add(SummaryType.Sum, .Columns("PAdic 1"))
                summary20.DisplayFormat = "{0:n}"
                summary20.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            End If
            If ColDesply(21) = True Then
                Dim summary21 = .Summaries.Add(SummaryType.Sum, .Columns("PAdic 2"))
                summary21.DisplayFormat = "{0:n}"
                summary21.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            End If
            If ColDesply(22) = True Then
                Dim summary22 = .Summaries.Add(SummaryType.Sum, .Columns("PAdic 3"))
                summary22.DisplayFormat = "{0:n}"
                summary22.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            End If
            If ColDesply(23) = True Then
                Dim summary23 = .Summaries.Add(SummaryType.Sum, .Columns("PAdic 4"))
                summary23.DisplayFormat = "{0:n}"
                summary23.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            End If
            ' Fixed-deduction sums use the same ColDesply indexes, 24 to 27, as the columns they
            ' refer to.
            If ColDesply(24) = True Then
                Dim summary24 = .Summaries.Add(SummaryType.Sum, .Columns("DedFja1"))
                summary24.DisplayFormat = "{0:n}"
                summary24.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            End If
            If ColDesply(25) = True Then
                ' Reusing the name summary24 is legal because every If block is its own scope in
                ' Visual Basic. Each declaration is a separate local holding a different summary.
                Dim summary24 = .Summaries.Add(SummaryType.Sum, .Columns("DedFja2"))
                summary24.DisplayFormat = "{0:n}"
                summary24.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            End If
            If ColDesply(26) = True Then
                Dim summary24 = .Summaries.Add(SummaryType.Sum, .Columns("DedFja3"))
                summary24.DisplayFormat = "{0:n}"
                summary24.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            End If
            If ColDesply(27) = True Then
                Dim summary24 = .Summaries.Add(SummaryType.Sum, .Columns("DedFja4"))
                summary24.DisplayFormat = "{0:n}"
                summary24.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            End If
            ' Summaries for flags 29 to 50 follow. Each key string must match the DataColumn name
            ' exactly, including spaces, dots and accents, or the Columns lookup fails.
            If ColDesply(29) = True Then
                Dim summary24 = .Summaries.Add(SummaryType.Sum, .Columns("Div 1023.25"))
                summary24.DisplayFormat = "{0:n}"
                summary24.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            End If
            If ColDesply(30) = True Then
                Dim summary24 = .Summaries.Add(SummaryType.Sum, .Columns("Div 1062.11"))
                summary24.DisplayFormat = "{0:n}"
                summary24.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            End If
            If ColDesply(31) = True Then
                Dim summary24 = .Summaries.Add(SummaryType.Sum, .Columns("Div 1062.08"))
                summary24.DisplayFormat = "{0:n}"
                summary24.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            End If
            If ColDesply(32) = True Then
                Dim summary24 = .Summaries.Add(SummaryType.Sum, .Columns("Div 1112.01"))
                summary24.DisplayFormat = "{0:n}"
                summary24.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            End If

            If ColDesply(33) = True Then
                Dim summary24 = .Summaries.Add(SummaryType.Sum, .Columns("Cond Deuda"))
                summary24.DisplayFormat = "{0:n}"
                summary24.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            End If

            If ColDesply(34) = True Then
                Dim summary24 = .Summaries.Add(SummaryType.Sum, .Columns("Prima Seg"))
                summary24.DisplayFormat = "{0:n}"
                summary24.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            End If

            If ColDesply(35) = True Then
                Dim summary24 = .Summaries.Add(SummaryType.Sum, .Columns("Telecomu"))
                summary24.DisplayFormat = "{0:n}"
                summary24.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            End If

            If ColDesply(36) = True Then
                Dim summary24 = .Summaries.Add(SummaryType.Sum, .Columns("Anuncios"))
                summary24.DisplayFormat = "{0:n}"
                summary24.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            End If

            If ColDesply(37) = True Then
                Dim summary24 = .Summaries.Add(SummaryType.Sum, .Columns("Energ Eléc"))
                summary24.DisplayFormat = "{0:n}"
                summary24.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            End If

            If ColDesply(38) = True Then
                Dim summary24 = .Summaries.Add(SummaryType.Sum, .Columns("Agua Alcan"))
                summary24.DisplayFormat = "{0:n}"
                summary24.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            End If

            If ColDesply(39) = True Then
                Dim summary24 = .Summaries.Add(SummaryType.Sum, .Columns("Cuotas Colg"))
                summary24.DisplayFormat = "{0:n}"
                summary24.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            End If

            If ColDesply(40) = True Then
                Dim summary24 = .Summaries.Add(SummaryType.Sum, .Columns("Ed Continua"))
                summary24.DisplayFormat = "{0:n}"
                summary24.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            End If

            If ColDesply(41) = True Then
                Dim summary24 = .Summaries.Add(SummaryType.Sum, .Columns("Cuota Mant"))
                summary24.DisplayFormat = "{0:n}"
                summary24.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            End If

            If ColDesply(42) = True Then
                Dim summary24 = .Summaries.Add(SummaryType.Sum, .Columns("D.Ley 14-17"))
                summary24.DisplayFormat = "{0:n}"
                summary24.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            End If

            If ColDesply(43) = True Then
                Dim summary24 = .Summaries.Add(SummaryType.Sum, .Columns("D.Suj 15%"))
                summary24.DisplayFormat = "{0:n}"
                summary24.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            End If

            If ColDesply(44) = True Then
                Dim summary24 = .Summaries.Add(SummaryType.Sum, .Columns("Contr Ind"))
                summary24.DisplayFormat = "{0:n}"
                summary24.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            End If

            If ColDesply(45) = True Then
                Dim summary24 = .Summaries.Add(SummaryType.Sum, .Columns("D.Suj Prf B"))
                summary24.DisplayFormat = "{0:n}"
                summary24.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            End If

            If ColDesply(46) = True Then
                Dim summary24 = .Summaries.Add(SummaryType.Sum, .Columns("D.Suj Prf C"))
                summary24.DisplayFormat = "{0:n}"
                summary24.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            End If

            If ColDesply(47) = True Then
                Dim summary24 = .Summaries.Add(SummaryType.Sum, .Columns("P.No Suj"))
                summary24.DisplayFormat = "{0:n}"
                summary24.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            End If

            If ColDesply(48) = True Then
                Dim summary24 = .Summaries.Add(SummaryType.Sum, .Columns("P.NS(fraPR)"))
                summary24.DisplayFormat = "{0:n}"
                summary24.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            End If

            If ColDesply(49) = True Then
                Dim summary24 = .Summaries.Add(SummaryType.Sum, .Columns("O.Intereses"))
                summary24.DisplayFormat = "{0:n}"
                summary24.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            End If

            If ColDesply(50) = True Then
                Dim summary24 = .Summaries.Add(SummaryType.Sum, .Columns("Herramientas"))
                summary24.DisplayFormat = "{0:n}"
                summary24.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            End If

            ' TotPAd gets a sum only under the same any-of-20-to-23 condition that created the
            ' column.
            If ColDesply(20) = True Or ColDesply(21) = True Or ColDesply(22) = True Or ColDesply(23) = True Then
                Dim summary25 = .Summaries.Add(SummaryType.Sum, .Columns("TotPAd"))
                summary25.DisplayFormat = "{0:n}"
                summary25.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            End If
            ' Total, "%" and TotNeto always get sums because their columns always exist.
            Dim summary26 = .Summaries.Add(SummaryType.Sum, .Columns("Total"))
            summary26.DisplayFormat = "{0:n}"
            summary26.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            ' "%" holds retention amounts per row, so its footer value is the total retained for
            ' the date, not an average or a rate.
            Dim summary27 = .Summaries.Add(SummaryType.Sum, .Columns("%"))
            summary27.DisplayFormat = "{0:n}"
            summary27.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            Dim summary28 = .Summaries.Add(SummaryType.Sum, .Columns("TotNeto"))
            summary28.DisplayFormat = "{0:n}"
            summary28.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            ' A Count summary on Contratado uses a format with no placeholder. The footer cell
            ' therefore shows the literal word "Totales" rather than a number, which labels the
            ' summary row.
            Dim summary29 = .Summaries.Add(SummaryType.Count, .Columns("Contratado"))
            summary29.DisplayFormat = "Totales"

            'Propiedades de los resúmenes - de Columna (SummaryFooterCaption) y de Sumatoria (Summary)
            .Override.SummaryFooterCaptionAppearance.BackColor = Color.Gold
            ' With the footer caption hidden, the summary row shows only the values, and the
            ' "Totales" cell under Contratado serves as its label.
            .Override.SummaryFooterCaptionVisible = Infragistics.Win.DefaultableBoolean.False

            ' Both the footer area and the individual summary values are painted gold, so the
            ' whole totals row reads as one band.
            .Override.SummaryFooterAppearance.BackColor = Color.Gold
            .Override.SummaryValueAppearance.BackColor = Color.Gold

            ' Each numeric column is explicitly allowed row summaries, which lets the user add
            ' further summaries from the column header. The flag test must mirror the column
            ' creation, since a missing key throws.
            If ColDesply(1) = True Then
                .Columns("Serv Pres").AllowRowSummaries = AllowRowSummaries.True
            End If
            If ColDesply(2) = True Then
                .Columns("Serv Corp").AllowRowSummaries = AllowRowSummaries.True
            End If
            If ColDesply(3) = True Then
                .Columns("Comision").AllowRowSummaries = AllowRowSummaries.True
            End If
            If ColDesply(4) = True Then
                .Columns("Renta").AllowRowSummaries = AllowRowSummaries.True
            End If
            If ColDesply(5) = True Then
                .Columns("Divdndos").AllowRowSummaries = AllowRowSummaries.True
            End If
            If ColDesply(6) = True Then
                .Columns("Dist Soc").AllowRowSummaries = AllowRowSummaries.True
            End If
            If ColDesply(7) = True Then
                .Columns("O. Pagos").AllowRowSummaries = AllowRowSummaries.True
            End If
            If ColDesply(8) = True Then
                .Columns("R. Bruto").AllowRowSummaries = AllowRowSummaries.True
            End If
            If ColDesply(9) = True Then
                .Columns("Pg Indem").AllowRowSummaries = AllowRowSummaries.True
            End If
            If ColDesply(10) = True Then
                .Columns("Vta Prp").AllowRowSummaries = AllowRowSummaries.True
            End If
            If ColDesply(11) = True Then
                .Columns("Regalías").AllowRowSummaries = AllowRowSummaries.True
            End If
            If ColDesply(12) = True Then
                .Columns("Sal Jorn").AllowRowSummaries = AllowRowSummaries.True
            End If
            If ColDesply(13) = True Then
                .Columns("Espectac").AllowRowSummaries = AllowRowSummaries.True
            End If
            If ColDesply(14) = True Then
                .Columns("Rgls 135").AllowRowSummaries = AllowRowSummaries.True
            End If
            If ColDesply(15) = True Then
                .Columns("Int 3.05").AllowRowSummaries = AllowRowSummaries.True
            End If
            If ColDesply(16) = True Then
                .Columns("Div Ley8").AllowRowSummaries = AllowRowSummaries.True
            End If
            If ColDesply(17) = True Then
                .Columns("Dis PPen").AllowRowSummaries = AllowRowSummaries.True
            End If
            If ColDesply(18) = True Then
                .Columns("Rem Eq Dp").AllowRowSummaries = AllowRowSummaries.True
            End If
            If ColDesply(19) = True Then
                .Columns("Int 3.04").AllowRowSummaries = AllowRowSummaries.True
            End If
            If ColDesply(20) = True Then
                .Columns("PAdic 1").AllowRowSummaries = AllowRowSummaries.True
            End If
            If ColDesply(21) = True Then
                .Columns("PAdic 2").AllowRowSummaries = AllowRowSummaries.True
            End If
            If ColDesply(22) = True Then
                .Columns("PAdic 3").AllowRowSummaries = AllowRowSummaries.True
            End If
            If ColDesply(23) = True Then
                .Columns("PAdic 4").AllowRowSummaries = AllowRowSummaries.True
            End If
            ' The same four-flag condition as for column creation guards the TotPAd lookup.
            If ColDesply(20) = True Or ColDesply(21) = True Or ColDesply(22) = True Or ColDesply(23) = True Then
                .Columns("TotPAd").AllowRowSummaries = AllowRowSummaries.True
            End If
            If ColDesply(24) = True Then
                .Columns("DedFja1").AllowRowSummaries = AllowRowSummaries.True
            End If
            If ColDesply(25) = True Then
                .Columns("DedFja2").AllowRowSummaries = AllowRowSummaries.True
            End If
            If ColDesply(26) = True Then
                .Columns("DedFja3").AllowRowSummaries = AllowRowSummaries.True
            End If
            If ColDesply(27) = True Then
                .Columns("DedFja4").AllowRowSummaries = AllowRowSummaries.True
            End If
            If ColDesply(29) = True Then
                .Columns("Div 1023.25").AllowRowSummaries = AllowRowSummaries.True
            End If
            If ColDesply(30) = True Then
                .Columns("Div 1062.11").AllowRowSummaries = AllowRowSummaries.True
            End If
            If ColDesply(31) = True Then
                .Columns("Div 1062.08").AllowRowSummaries = AllowRowSummaries.True
            End If
            If ColDesply(32) = True Then
                .Columns("Div 1112.01").AllowRowSummaries = AllowRowSummaries.True
            End If
            If ColDesply(33) = True Then
                .Columns("Cond Deuda").AllowRowSummaries = AllowRowSummaries.True
            End If
            If ColDesply(34) = True Then
                .Columns("Prima Seg").AllowRowSummaries = AllowRowSummaries.True
            End If
            If ColDesply(35) = True Then
                .Columns("Telecomu").AllowRowSummaries = AllowRowSummaries.True
            End If
            If ColDesply(36) = True Then
                .Columns("Anuncios").AllowRowSummaries = AllowRowSummaries.True
            End If
            If ColDesply(37) = True Then
                .Columns("Energ Eléc").AllowRowSummaries = AllowRowSummaries.True
            End If
            If ColDesply(38) = True Then
                .Columns("Agua Alcan").AllowRowSummaries = AllowRowSummaries.True
            End If
            If ColDesply(39) = True Then
                .Columns("Cuotas Colg").AllowRowSummaries = AllowRowSummaries.True
            End If
            If ColDesply(40) = True Then
                .Columns("Ed Continua").AllowRowSummaries = AllowRowSummaries.True
            End If
            If ColDesply(41) = True Then
                .Columns("Cuota Mant").AllowRowSummaries = AllowRowSummaries.True
            End If
            If ColDesply(42) = True Then
                .Columns("D.Ley 14-17").AllowRowSummaries = AllowRowSummaries.True
            End If
            If ColDesply(43) = True Then
                .Columns("D.Suj 15%").AllowRowSummaries = AllowRowSummaries.True
            End If
            If ColDesply(44) = True Then
                .Columns("Contr Ind").AllowRowSummaries = AllowRowSummaries.True
            End If
            If ColDesply(45) = True Then
                .Columns("D.Suj Prf B").AllowRowSummaries = AllowRowSummaries.True
            End If
            If ColDesply(46) = True Then
                .Columns("D.Suj Prf C").AllowRowSummaries = AllowRowSummaries.True
            End If
            If ColDesply(47) = True Then
                .Columns("P.No Suj").AllowRowSummaries = AllowRowSummaries.True
            End If
            If ColDesply(48) = True Then
                .Columns("P.NS(fraPR)").AllowRowSummaries = AllowRowSummaries.True
            End If
            If ColDesply(49) = True Then
                .Columns("O.Intereses").AllowRowSummaries = AllowRowSummaries.True
            End If
            If ColDesply(50) = True Then
                .Columns("Herramientas").AllowRowSummaries = AllowRowSummaries.True
            End If
            ' The three always-present columns are enabled without a flag test.
            .Columns("Total").AllowRowSummaries = AllowRowSummaries.True
            .Columns("%").AllowRowSummaries = AllowRowSummaries.True
            .Columns("TotNeto").AllowRowSummaries = AllowRowSummaries.True
        End With


        ' This is the same band 0 captured earlier as band0. It is reached again through
        ' DisplayLayout to adjust the leading text columns by position.
        With UltraGrid1.DisplayLayout.Bands(0)
            ' Column 0 is PIDN. It is left-aligned and fixed at 220 pixels, which replaces the
            ' width the auto-resize gave it.
            .Columns(0).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
            .Columns(0).Width = 220
            ' Column 1 is Contratado, left-aligned at 100 pixels.
            .Columns(1).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
            .Columns(1).Width = 100
            ' Column 2 is Departamento. Only its alignment changes and its width stays as
            ' auto-resized.
            .Columns(2).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
        End With

        ' ReDim without Preserve replaces TotTmp with a fresh array of 52 slots (0 to 51), so
        ' totals from a previous call do not carry over. Within this method only slots 20 to 31
        ' are written.
        ReDim TotTmp(51)
        ' The per-row accumulators are zeroed before the first row. The first Total term below
        ' assigns rather than adds, and the others rely on starting from zero.
        valCal1 = 0 : valCal2 = 0 : valCal3 = 0 : valCal4 = 0

        ' A new connection is opened for every call and disposed at End Using, which also happens
        ' if the query throws.
        Using conMy As New MySqlConnection(GetMariaConString)
            conMy.Open()
            ' The date is passed as a parameter rather than built into the SQL text. SELECT *
            ' returns all columns, and the loop reads them by name, so a renamed database column
            ' fails at that lookup.
            Using cmd As New MySqlCommand("SELECT * FROM pagos WHERE pFechaPag=@pFechaPag", conMy)
                ' AddWithValue takes its parameter type from valor8, so the comparison with
                ' pFechaPag depends on what valor8 holds. Only rows matching that value exactly
                ' are returned.
                cmd.Parameters.AddWithValue("@pFechaPag", valor8)
                ' reader is a form field rather than a local, so it is not covered by a Using
                ' block and is closed explicitly after the loop.
                reader = cmd.ExecuteReader

                ' Each database row becomes one grid row. The query has no ORDER BY, so rows
                ' appear in the order the server returns them.
                While reader.Read
                    Dim dataRow As DataRow = dataTable.NewRow
                    ' pID and codigo fill the two identifying columns. Both are added
                    ' unconditionally, so these assignments always have a target.
                    dataRow("PIDN") = reader.Item("pID")
                    dataRow("Contratado") = reader.Item("codigo")
                    dataRow("Departamento") = reader.Item("pDepartamento")
                    ' The stored marker "&SNP" is shown as "Ninguno". Any other project value is
                    ' copied through unchanged.
                    If reader.Item("pProyecto") = "&SNP" Then
                        dataRow("Proyecto") = "Ninguno"
                    Else
                        dataRow("Proyecto") = reader.Item("pProyecto")
                    End If
                    ' The cheque number is written only when its column exists, because assigning
                    ' to a key the table lacks raises an error.
                    If ColDesply(28) = True Then dataRow("Número Ck") = reader.Item("pNumeroCk")
                    ' Income cells are filled only for positive amounts. A zero or negative amount
                    ' leaves the cell DBNull, so the row shows blanks for unpaid categories and
                    ' the footer sums skip them. FormatNumber rounds to two decimals and returns
                    ' text, e.g. 1234.567 becomes "1,234.57", and the Decimal column converts that
                    ' text when it is assigned.
                    If Val(reader.Item("pTServPres")) > 0 Then dataRow("Serv Pres") = FormatNumber(Val(reader.Item("pTServPres")), 2)
                    If Val(reader.Item("pSPresCorp")) > 0 Then dataRow("Serv Corp") = FormatNumber(Val(reader.Item("pSPresCorp")), 2)
                    If Val(reader.Item("pComision")) > 0 Then dataRow("Comision") = FormatNumber(Val(reader.Item("pComision")), 2)
                    If Val(reader.Item("pRenta")) > 0 Then dataRow("Renta") = FormatNumber(Val(reader.Item("pRenta")), 2)
                    If Val(reader.Item("pDividendos")) > 0 Then dataRow("Divdndos") = FormatNumber(Val(reader.Item("pDividendos")), 2)
                    If Val(reader.Item("pDistSocie")) > 0 Then dataRow("Dist Soc") = FormatNumber(Val(reader.Item("pDistSocie")), 2)
                    If Val(reader.Item("pOtrosPagos")) > 0 Then dataRow("O. Pagos") = FormatNumber(Val(reader.Item("pOtrosPagos")), 2)
                    If Val(reader.Item("pReditoBruto")) > 0 Then dataRow("R. Bruto") = FormatNumber(Val(reader.Item("pReditoBruto")), 2)
                    If Val(reader.Item("pPagIndem")) > 0 Then dataRow("Pg Indem") = FormatNumber(Val(reader.Item("pPagIndem")), 2)
                    If Val(reader.Item("pVentaPropi")) > 0 Then dataRow("Vta Prp") = FormatNumber(Val(reader.Item("pVentaPropi")), 2)
                    If Val(reader.Item("pRegalias")) > 0 Then dataRow("Regalías") = FormatNumber(Val(reader.Item("pRegalias")), 2)
                    If Val(reader.Item("pSalarJorn")) > 0 Then dataRow("Sal Jorn") = FormatNumber(Val(reader.Item("pSalarJorn")), 2)
                    If Val(reader.Item("pEspectaculos")) > 0 Then dataRow("Espectac") = FormatNumber(Val(reader.Item("pEspectaculos")), 2)
                    If Val(reader.Item("pRegalias135")) > 0 Then dataRow("Rgls 135") = FormatNumber(Val(reader.Item("pRegalias135")), 2)
                    If Val(reader.Item("pInt102305")) > 0 Then dataRow("Int 3.05") = FormatNumber(Val(reader.Item("pInt102305")), 2)
                    If Val(reader.Item("pDivFoLey8")) > 0 Then dataRow("Div Ley8") = FormatNumber(Val(reader.Item("pDivFoLey8")), 2)
                    If Val(reader.Item("pDistPlnPen")) > 0 Then dataRow("Dis PPen") = FormatNumber(Val(reader.Item("pDistPlnPen")), 2)
                    If Val(reader.Item("pRemEqDep")) > 0 Then dataRow("Rem Eq Dp") = FormatNumber(Val(reader.Item("pRemEqDep")), 2)
                    If Val(reader.Item("pInt102304")) > 0 Then dataRow("Int 3.04") = FormatNumber(Val(reader.Item("pInt102304")), 2)
                    If Val(reader.Item("pDiv102325")) > 0 Then dataRow("Div 1023.25") = FormatNumber(Val(reader.Item("pDiv102325")), 2)
                    If Val(reader.Item("pDiv106211")) > 0 Then dataRow("Div 1062.11") = FormatNumber(Val(reader.Item("pDiv106211")), 2)
                    If Val(reader.Item("pDiv106208")) > 0 Then dataRow("Div 1062.08") = FormatNumber(Val(reader.Item("pDiv106208")), 2)
                    If Val(reader.Item("pDiv1112")) > 0 Then dataRow("Div 1112.01") = FormatNumber(Val(reader.Item("pDiv1112")), 2)
                    If Val(reader.Item("pConDeuda")) > 0 Then dataRow("Cond Deuda") = FormatNumber(Val(reader.Item("pConDeuda")), 2)
                    If Val(reader.Item("pPrimaSeg")) > 0 Then dataRow("Prima Seg") = FormatNumber(Val(reader.Item("pPrimaSeg")), 2)
                    If Val(reader.Item("pTelecomu")) > 0 Then dataRow("Telecomu") = FormatNumber(Val(reader.Item("pTelecomu")), 2)
                    If Val(reader.Item("pAnuncios")) > 0 Then dataRow("Anuncios") = FormatNumber(Val(reader.Item("pAnuncios")), 2)
                    If Val(reader.Item("pEnergiaEle")) > 0 Then dataRow("Energ Eléc") = FormatNumber(Val(reader.Item("pEnergiaEle")), 2)
                    If Val(reader.Item("pAguaAlcant")) > 0 Then dataRow("Agua Alcan") = FormatNumber(Val(reader.Item("pAguaAlcant")), 2)
                    If Val(reader.Item("pCuotasCole")) > 0 Then dataRow("Cuotas Colg") = FormatNumber(Val(reader.Item("pCuotasCole")), 2)
                    If Val(reader.Item("pEducProfOf")) > 0 Then dataRow("Ed Continua") = FormatNumber(Val(reader.Item("pEducProfOf")), 2)
                    If Val(reader.Item("pMantAsocCo")) > 0 Then dataRow("Cuota Mant") = FormatNumber(Val(reader.Item("pMantAsocCo")), 2)
                    If Val(reader.Item("pDivLey1417")) > 0 Then dataRow("D.Ley 14-17") = FormatNumber(Val(reader.Item("pDivLey1417")), 2)
                    If Val(reader.Item("pDiviSuj15p")) > 0 Then dataRow("D.Suj 15%") = FormatNumber(Val(reader.Item("pDiviSuj15p")), 2)
                    If Val(reader.Item("pContrIndep")) > 0 Then dataRow("Contr Ind") = FormatNumber(Val(reader.Item("pContrIndep")), 2)
                    If Val(reader.Item("pDivPrefe6B")) > 0 Then dataRow("D.Suj Prf B") = FormatNumber(Val(reader.Item("pDivPrefe6B")), 2)
                    If Val(reader.Item("pDivPrefe6C")) > 0 Then dataRow("D.Suj Prf C") = FormatNumber(Val(reader.Item("pDivPrefe6C")), 2)
                    If Val(reader.Item("pNoSujaReta")) > 0 Then dataRow("P.No Suj") = FormatNumber(Val(reader.Item("pNoSujaReta")), 2)
                    If Val(reader.Item("pNoSujaRetb")) > 0 Then dataRow("P.NS(fraPR)") = FormatNumber(Val(reader.Item("pNoSujaRetb")), 2)
                    If Val(reader.Item("pOtrosInter")) > 0 Then dataRow("O.Intereses") = FormatNumber(Val(reader.Item("pOtrosInter")), 2)
                    If Val(reader.Item("pHerramient")) > 0 Then dataRow("Herramientas") = FormatNumber(Val(reader.Item("pHerramient")), 2)
                    ' Total sums every positive income field whether or not its column is
                    ' displayed, so hidden categories still count. The first term assigns rather
                    ' than adds. That is harmless only because valCal1 is zeroed before the loop
                    ' and after each row. Example: Serv Pres 1000, Comision 250, Renta -50 gives
                    ' Total 1250, since the negative Renta is skipped.
                    If Val(reader.Item("pTServPres")) > 0 Then valCal1 = Val(reader.Item("pTServPres"))
                    If Val(reader.Item("pSPresCorp")) > 0 Then valCal1 += Val(reader.Item("pSPresCorp"))
                    If Val(reader.Item("pComision")) > 0 Then valCal1 += Val(reader.Item("pComision"))
                    If Val(reader.Item("pRenta")) > 0 Then valCal1 += Val(reader.Item("pRenta"))
                    If Val(reader.Item("pDividendos")) > 0 Then valCal1 += Val(reader.Item("pDividendos"))
                    If Val(reader.Item("pDistSocie")) > 0 Then valCal1 += Val(reader.Item("pDistSocie"))
                    If Val(reader.Item("pOtrosPagos")) > 0 Then valCal1 += Val(reader.Item("pOtrosPagos"))
                    If Val(reader.Item("pReditoBruto")) > 0 Then valCal1 += Val(reader.Item("pReditoBruto"))
                    If Val(reader.Item("pPagIndem")) > 0 Then valCal1 += Val(reader.Item("pPagIndem"))
                    If Val(reader.Item("pVentaPropi")) > 0 Then valCal1 += Val(reader.Item("pVentaPropi"))
                    If Val(reader.Item("pRegalias")) > 0 Then valCal1 += Val(reader.Item("pRegalias"))
                    If Val(reader.Item("pSalarJorn")) > 0 Then valCal1 += Val(reader.Item("pSalarJorn"))
                    If Val(reader.Item("pEspectaculos")) > 0 Then valCal1 += Val(reader.Item("pEspectaculos"))
                    If Val(reader.Item("pRegalias135")) > 0 Then valCal1 += Val(reader.Item("pRegalias135"))
                    If Val(reader.Item("pInt102305")) > 0 Then valCal1 += Val(reader.Item("pInt102305"))
                    If Val(reader.Item("pDivFoLey8")) > 0 Then valCal1 += Val(reader.Item("pDivFoLey8"))
                    If Val(reader.Item("pDistPlnPen")) > 0 Then valCal1 += Val(reader.Item("pDistPlnPen"))
                    If Val(reader.Item("pRemEqDep")) > 0 Then valCal1 += Val(reader.Item("pRemEqDep"))
                    If Val(reader.Item("pInt102304")) > 0 Then valCal1 += Val(reader.Item("pInt102304"))
                    If Val(reader.Item("pDiv102325")) > 0 Then valCal1 += Val(reader.Item("pDiv102325"))
                    If Val(reader.Item("pDiv106211")) > 0 Then valCal1 += Val(reader.Item("pDiv106211"))
                    If Val(reader.Item("pDiv106208")) > 0 Then valCal1 += Val(reader.Item("pDiv106208"))
                    If Val(reader.Item("pDiv1112")) > 0 Then valCal1 += Val(reader.Item("pDiv1112"))
                    If Val(reader.Item("pConDeuda")) > 0 Then valCal1 += Val(reader.Item("pConDeuda"))
                    If Val(reader.Item("pPrimaSeg")) > 0 Then valCal1 += Val(reader.Item("pPrimaSeg"))
                    If Val(reader.Item("pTelecomu")) > 0 Then valCal1 += Val(reader.Item("pTelecomu"))
                    If Val(reader.Item("pAnuncios")) > 0 Then valCal1 += Val(reader.Item("pAnuncios"))
                    If Val(reader.Item("pEnergiaEle")) > 0 Then valCal1 += Val(reader.Item("pEnergiaEle"))
                    If Val(reader.Item("pAguaAlcant")) > 0 Then valCal1 += Val(reader.Item("pAguaAlcant"))
                    If Val(reader.Item("pCuotasCole")) > 0 Then valCal1 += Val(reader.Item("pCuotasCole"))
                    If Val(reader.Item("pEducProfOf")) > 0 Then valCal1 += Val(reader.Item("pEducProfOf"))
                    If Val(reader.Item("pMantAsocCo")) > 0 Then valCal1 += Val(reader.Item("pMantAsocCo"))
                    If Val(reader.Item("pDivLey1417")) > 0 Then valCal1 += Val(reader.Item("pDivLey1417"))
                    If Val(reader.Item("pDiviSuj15p")) > 0 Then valCal1 += Val(reader.Item("pDiviSuj15p"))
                    If Val(reader.Item("pContrIndep")) > 0 Then valCal1 += Val(reader.Item("pContrIndep"))
                    If Val(reader.Item("pDivPrefe6B")) > 0 Then valCal1 += Val(reader.Item("pDivPrefe6B"))
                    If Val(reader.Item("pDivPrefe6C")) > 0 Then valCal1 += Val(reader.Item("pDivPrefe6C"))
                    If Val(reader.Item("pNoSujaReta")) > 0 Then valCal1 += Val(reader.Item("pNoSujaReta"))
                    If Val(reader.Item("pNoSujaRetb")) > 0 Then valCal1 += Val(reader.Item("pNoSujaRetb"))
                    If Val(reader.Item("pOtrosInter")) > 0 Then valCal1 += Val(reader.Item("pOtrosInter"))
                    If Val(reader.Item("pHerramient")) > 0 Then valCal1 += Val(reader.Item("pHerramient"))
                    ' Total is stored rounded to two decimals, while TotTmp(20) accumulates the
                    ' unrounded valCal1.
                    dataRow("Total") = FormatNumber(valCal1, 2)
                    ' TotTmp(20) keeps the running Total across all rows of the date.
                    TotTmp(20) = Val(TotTmp(20)) + Convert.ToDouble(valCal1)
                    ' The retention sum adds the R fields without a positivity filter, so a
                    ' negative retention lowers it. Only the 27 fields listed contribute. Income
                    ' such as Div 1112.01, Cond Deuda and the categories through Herramientas adds
                    ' to Total but has no retention term here.
                    valCal2 = Val(reader.Item("pServPresR")) + Val(reader.Item("pSPresCorpR")) + Val(reader.Item("pComisionR")) +
                              Val(reader.Item("pRentaR")) + Val(reader.Item("pDividendosR")) + Val(reader.Item("pDistSocieR")) +
                              Val(reader.Item("pOtrosPagosR")) + Val(reader.Item("pReditoBrutoR")) + Val(reader.Item("pPagIndemR")) +
                              Val(reader.Item("pVentaPropiR")) + Val(reader.Item("pRegaliasR")) + Val(reader.Item("pSalarJornR")) +
                              Val(reader.Item("pEspectaculosR")) + Val(reader.Item("pRegalias135R")) + Val(reader.Item("pInt102305R")) +
                              Val(reader.Item("pDivFoLey8R")) + Val(reader.Item("pDistPlnPenR")) + Val(reader.Item("pRemEqDepR")) +
                              Val(reader.Item("pInt102304R")) + Val(reader.Item("pDiv102325R")) + Val(reader.Item("pDiv106211R")) +
                              Val(reader.Item("pDiv106208R")) + Val(reader.Item("pDiviSuj15pR")) + Val(reader.Item("pDivLey1417R")) +
                              Val(reader.Item("pContrIndepR")) + Val(reader.Item("pDivPrefe6BR")) + Val(reader.Item("pDivPrefe6CR"))
                    ' Despite its header, "%" receives the summed retention amount, not a
                    ' percentage. Example: retentions of 100 and 25 give 125.00.
                    dataRow("%") = FormatNumber(valCal2, 2)
                    ' TotTmp(21) accumulates retentions across the date.
                    TotTmp(21) = Val(TotTmp(21)) + Convert.ToDouble(valCal2)
                    ' Each additional payment is shown and added to its TotTmp slot, 22 to 25,
                    ' only when positive, the same rule as the income cells.
                    If Val(reader.Item("pPagAdic1")) > 0 Then
                        dataRow("PAdic 1") = FormatNumber(Val(reader.Item("pPagAdic1")), 2)
                        TotTmp(22) = Val(TotTmp(22)) + Val(reader.Item("pPagAdic1"))
                    End If
                    If Val(reader.Item("pPagAdic2")) > 0 Then
                        dataRow("PAdic 2") = FormatNumber(Val(reader.Item("pPagAdic2")), 2)
                        TotTmp(23) = Val(TotTmp(23)) + Val(reader.Item("pPagAdic2"))
                    End If
                    If Val(reader.Item("pPagAdic3")) > 0 Then
                        dataRow("PAdic 3") = FormatNumber(Val(reader.Item("pPagAdic3")), 2)
                        TotTmp(24) = Val(TotTmp(24)) + Val(reader.Item("pPagAdic3"))
                    End If
                    If Val(reader.Item("pPagAdic4")) > 0 Then
                        dataRow("PAdic 4") = FormatNumber(Val(reader.Item("pPagAdic4")), 2)
                        TotTmp(25) = Val(TotTmp(25)) + Val(reader.Item("pPagAdic4"))
                    End If
                    ' TotPAd sums all four additional payments without a positivity filter.
                    ' Example: PAdic 1 = 100 and PAdic 2 = -30 give TotPAd 70, while the PAdic 2
                    ' cell stays blank.
                    valCal3 = Val(reader.Item("pPagAdic1")) + Val(reader.Item("pPagAdic2")) + Val(reader.Item("pPagAdic3")) +
                         Val(reader.Item("pPagAdic4"))
                    ' TotPAd is shown and accumulated into TotTmp(26) only when the combined
                    ' figure is positive. A net-zero or negative sum leaves the cell empty.
                    If valCal3 > 0 Then
                        dataRow("TotPAd") = FormatNumber(valCal3, 2)
                        TotTmp(26) = Val(TotTmp(26)) + Convert.ToDouble(valCal3)
                    End If
                    ' Fixed deductions follow the positive-only rule for display and for TotTmp
                    ' slots 27 to 30. The net calculation below still uses their raw values.
                    If Val(reader.Item("pDedFij1")) > 0 Then
                        dataRow("DedFja1") = FormatNumber(Val(reader.Item("pDedFij1")), 2)
                        TotTmp(27) = Val(TotTmp(27)) + Val(reader.Item("pDedFij1"))
                    End If
                    If Val(reader.Item("pDedFij2")) > 0 Then
                        dataRow("DedFja2") = FormatNumber(Val(reader.Item("pDedFij2")), 2)
                        TotTmp(28) = Val(TotTmp(28)) + Val(reader.Item("pDedFij2"))
                    End If
                    If Val(reader.Item("pDedFij3")) > 0 Then
                        dataRow("DedFja3") = FormatNumber(Val(reader.Item("pDedFij3")), 2)
                        TotTmp(29) = Val(TotTmp(29)) + Val(reader.Item("pDedFij3"))
                    End If
                    If Val(reader.Item("pDedFij4")) > 0 Then
                        dataRow("DedFja4") = FormatNumber(Val(reader.Item("pDedFij4")), 2)
                        TotTmp(30) = Val(TotTmp(30)) + Val(reader.Item("pDedFij4"))
                    End If
                    ' Net equals Total plus additional payments minus retentions and all four
                    ' fixed deductions, whatever their sign. Example: Total 1250, TotPAd 70,
                    ' retentions 125 and deductions 20 give 1250 + 70 - (125 + 20) = 1175.
                    valCal4 = Convert.ToDouble(valCal1 + valCal3) - (Convert.ToDouble(valCal2) + Val(reader.Item("pDedFij1")) +
                              Val(reader.Item("pDedFij2")) + Val(reader.Item("pDedFij3")) + Val(reader.Item("pDedFij4")))
                    ' TotNeto is always written, even when it is zero or negative, unlike the
                    ' category cells.
                    dataRow("TotNeto") = FormatNumber(valCal4, 2)
                    ' TotTmp(31) accumulates the unrounded net across the date.
                    TotTmp(31) = Val(TotTmp(31)) + Convert.ToDouble(valCal4)
                    ' The row is added only after every field is set, so a row whose processing
                    ' throws part-way is never added to the table.
                    dataTable.Rows.Add(dataRow)
                    ' Resetting here keeps each row's figures independent. If pTServPres is zero
                    ' on the next row, valCal1 would otherwise keep this row's Total and the +=
                    ' terms would add onto it.
                    valCal1 = 0 : valCal2 = 0 : valCal3 = 0 : valCal4 = 0
                End While
                ' Closing the reader before the command and connection are disposed leaves nothing
                ' open on the shared field once the method returns.
                reader.Close()
            End Using
        End Using
        ' The same dataTable object is rebound after its schema and rows were rebuilt. DataBind
        ' makes the grid pick up the new columns and rows.
        UltraGrid1.DataSource = dataTable
        UltraGrid1.DataBind()
        ' The label shows the grid's top-level row count with group separators and no decimals,
        ' e.g. 1234 becomes "1,234".
        lbCant.Text = UltraGrid1.Rows.Count.ToString("N0")
        ' Panel2 is made visible and raised above overlapping controls so the filled grid is in
        ' front.
        Panel2.Visible = True
        Panel2.BringToFront()
        ' The cursor returns to the default only after the grid is bound and shown.
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub
End Class
