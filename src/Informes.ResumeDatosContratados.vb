Imports System.IO.Compression
Imports Gnostice.PDFOne
Imports Gnostice.PDFOne.PDFPrinter
Imports MySqlConnector
Imports Gnostice.PDFOne.Windows.PDFViewer
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid

Partial Public Class Informes
    Inherits Form



    ''' <summary>
    ''' Builds the totals grid. It styles ug2 and rebuilds dataTable2's schema from nine fixed
    ''' columns, up to three optional category columns chosen by c1, c2 and c3, and three closing
    ''' total columns. It then binds a single blank row. ug1's visibility is left as it was.
    ''' </summary>
    Private Sub ShowPagoFechaResume()

        ug2.Visible = True

        tn = 10
        With ug2.DisplayLayout.Bands(0)
        End With


        With ug2.DisplayLayout

            With .Bands(0)
                .HeaderVisible = True
                .Header.Caption = "MOSTRAR TOTALES POR PAGOS ESCOGIDOS"
                .Header.Appearance.BackColor = Color.CornflowerBlue
                .Header.Appearance.ForeColor = Color.White
                ' The grid is read-only and shows no built-in row summaries, so any figures must
                ' come from the bound table itself.
                .Override.AllowUpdate = DefaultableBoolean.False
                .Override.AllowRowSummaries = AllowRowSummaries.False
            End With


            With .Override

                ' Row selectors are on for this view; the contractor view turns them off in its
                ' own grid's Override.
                .RowSelectors = DefaultableBoolean.True
                .RowSelectorAppearance.BackGradientStyle = GradientStyle.None
                .RowSelectorAppearance.BackColor = Color.Khaki

                .RowAppearance.BackColor = Color.WhiteSmoke
                .RowAlternateAppearance.BackColor = Color.FromArgb(254, 228, 209)

                ' The band-wide default is right alignment; per-column settings after binding
                ' override it for the first two columns.
                .CellAppearance.TextHAlign = HAlign.Right
                .CellAppearance.FontData.SizeInPoints = tn
                .RowAppearance.FontData.SizeInPoints = tn

                .SummaryValueAppearance.FontData.SizeInPoints = tn

            End With

        End With


        ' Rows are cleared together with the columns so the table ends with exactly the one row
        ' added after the new schema is built, whichever extra columns c1, c2 and c3 select this
        ' time.
        dataTable2.Columns.Clear()
        dataTable2.Rows.Clear()
        Dim dtc As New DataColumn

        ' Only the payment-date column holds text. Every other column is Decimal, so it holds a
        ' number or stays null.
        dtc = New DataColumn("Fecha Pago", GetType(String))
        dataTable2.Columns.Add(dtc)

        dtc = New DataColumn("Contr", GetType(Decimal))
        dataTable2.Columns.Add(dtc)

        dtc = New DataColumn("T.Serv Prs", GetType(Decimal))
        dataTable2.Columns.Add(dtc)

        dtc = New DataColumn("T.Comisión", GetType(Decimal))
        dataTable2.Columns.Add(dtc)

        dtc = New DataColumn("T.Renta", GetType(Decimal))
        dataTable2.Columns.Add(dtc)

        dtc = New DataColumn("T.Dividendos", GetType(Decimal))
        dataTable2.Columns.Add(dtc)

        dtc = New DataColumn("T.Distri Soc", GetType(Decimal))
        dataTable2.Columns.Add(dtc)

        dtc = New DataColumn("T.Otr Pagos", GetType(Decimal))
        dataTable2.Columns.Add(dtc)

        dtc = New DataColumn("T.Red Bruto", GetType(Decimal))
        dataTable2.Columns.Add(dtc)


        ' Codes 1 through 17 map to one column name each. If two of c1, c2 and c3 hold the same
        ' nonzero code, the second Add uses a name already in the table, and DataColumnCollection
        ' raises a DuplicateNameException.
        If (c1 > 0) Then
            If c1 = 1 Then
                dtc = New DataColumn("T.Indenmiza", GetType(Decimal))
                dataTable2.Columns.Add(dtc)
            End If
            If c1 = 2 Then
                dtc = New DataColumn("T.Venta Pro", GetType(Decimal))
                dataTable2.Columns.Add(dtc)
            End If
            If c1 = 3 Then
                dtc = New DataColumn("T.Regalías", GetType(Decimal))
                dataTable2.Columns.Add(dtc)
            End If
            If c1 = 4 Then
                dtc = New DataColumn("T.Sal/Jorn", GetType(Decimal))
                dataTable2.Columns.Add(dtc)
            End If
            If c1 = 5 Then
                dtc = New DataColumn("T.Espectac", GetType(Decimal))
                dataTable2.Columns.Add(dtc)
            End If
            If c1 = 6 Then
                dtc = New DataColumn("T.Int1023.05", GetType(Decimal))
                dataTable2.Columns.Add(dtc)
            End If
            If c1 = 7 Then
                dtc = New DataColumn("T.Int1023.04", GetType(Decimal))
                dataTable2.Columns.Add(dtc)
            End If
            If c1 = 8 Then
                dtc = New DataColumn("T.Plan Pens", GetType(Decimal))
                dataTable2.Columns.Add(dtc)
            End If
            If c1 = 9 Then
                dtc = New DataColumn("T.Eq. Depor", GetType(Decimal))
                dataTable2.Columns.Add(dtc)
            End If
            If c1 = 10 Then
                dtc = New DataColumn("T.Div1023.25", GetType(Decimal))
                dataTable2.Columns.Add(dtc)
            End If
            If c1 = 11 Then
                dtc = New DataColumn("T.Div1062.11", GetType(Decimal))
                dataTable2.Columns.Add(dtc)
            End If
            If c1 = 12 Then
                dtc = New DataColumn("T.Div1062.08", GetType(Decimal))
                dataTable2.Columns.Add(dtc)
            End If
            If c1 = 13 Then
                dtc = New DataColumn("T.Prima Seg", GetType(Decimal))
                dataTable2.Columns.Add(dtc)
            End If
            If c1 = 14 Then
                dtc = New DataColumn("T.Telecomu", GetType(Decimal))
                dataTable2.Columns.Add(dtc)
            End If
            If c1 = 15 Then
                dtc = New DataColumn("T.Anuncios", GetType(Decimal))
                dataTable2.Columns.Add(dtc)
            End If
            If c1 = 16 Then
                dtc = New DataColumn("T.Otr Inter", GetType(Decimal))
                dataTable2.Columns.Add(dtc)
            End If
            If c1 = 17 Then
                dtc = New DataColumn("T.Herramien", GetType(Decimal))
                dataTable2.Columns.Add(dtc)
            End If
        End If


        ' Same code table as c1, applied to c2. Its column lands after c1's, or straight after
        ' T.Red Bruto when c1 adds none.
        If (c2 > 0) Then
            If c2 = 1 Then
                dtc = New DataColumn("T.Indenmiza", GetType(Decimal))
                dataTable2.Columns.Add(dtc)
            End If
            If c2 = 2 Then
                dtc = New DataColumn("T.Venta Pro", GetType(Decimal))
                dataTable2.Columns.Add(dtc)
            End If
            If c2 = 3 Then
                dtc = New DataColumn("T.Regalías", GetType(Decimal))
                dataTable2.Columns.Add(dtc)
            End If
            If c2 = 4 Then
                dtc = New DataColumn("T.Sal/Jorn", GetType(Decimal))
                dataTable2.Columns.Add(dtc)
            End If
            If c2 = 5 Then
                dtc = New DataColumn("T.Espectac", GetType(Decimal))
                dataTable2.Columns.Add(dtc)
            End If
            If c2 = 6 Then
                dtc = New DataColumn("T.Int1023.05", GetType(Decimal))
                dataTable2.Columns.Add(dtc)
            End If
            If c2 = 7 Then
                dtc = New DataColumn("T.Int1023.04", GetType(Decimal))
                dataTable2.Columns.Add(dtc)
            End If
            If c2 = 8 Then
                dtc = New DataColumn("T.Plan Pens", GetType(Decimal))
                dataTable2.Columns.Add(dtc)
            End If
            If c2 = 9 Then
                dtc = New DataColumn("T.Eq. Depor", GetType(Decimal))
                dataTable2.Columns.Add(dtc)
            End If
            If c2 = 10 Then
                dtc = New DataColumn("T.Div1023.25", GetType(Decimal))
                dataTable2.Columns.Add(dtc)
            End If
            If c2 = 11 Then
                dtc = New DataColumn("T.Div1062.11", GetType(Decimal))
                dataTable2.Columns.Add(dtc)
            End If
            If c2 = 12 Then
                dtc = New DataColumn("T.Div1062.08", GetType(Decimal))
                dataTable2.Columns.Add(dtc)
            End If
            If c2 = 13 Then
                dtc = New DataColumn("T.Prima Seg", GetType(Decimal))
                dataTable2.Columns.Add(dtc)
            End If
            If c2 = 14 Then
                dtc = New DataColumn("T.Telecomu", GetType(Decimal))
                dataTable2.Columns.Add(dtc)
            End If
            If c2 = 15 Then
                dtc = New DataColumn("T.Anuncios", GetType(Decimal))
                dataTable2.Columns.Add(dtc)
            End If
            If c2 = 16 Then
                dtc = New DataColumn("T.Otr Inter", GetType(Decimal))
                dataTable2.Columns.Add(dtc)
            End If
            If c2 = 17 Then
                dtc = New DataColumn("T.Herramien", GetType(Decimal))
                dataTable2.Columns.Add(dtc)
            End If
        End If


        ' Same code table again for c3, placed after whatever c1 and c2 added.
        If (c3 > 0) Then
            If c3 = 1 Then
                dtc = New DataColumn("T.Indenmiza", GetType(Decimal))
                dataTable2.Columns.Add(dtc)
            End If
            If c3 = 2 Then
                dtc = New DataColumn("T.Venta Pro", GetType(Decimal))
                dataTable2.Columns.Add(dtc)
            End If
            If c3 = 3 Then
                dtc = New DataColumn("T.Regalías", GetType(Decimal))
                dataTable2.Columns.Add(dtc)
            End If
            If c3 = 4 Then
                dtc = New DataColumn("T.Sal/Jorn", GetType(Decimal))
                dataTable2.Columns.Add(dtc)
            End If
            If c3 = 5 Then
                dtc = New DataColumn("T.Espectac", GetType(Decimal))
                dataTable2.Columns.Add(dtc)
            End If
            If c3 = 6 Then
                dtc = New DataColumn("T.Int1023.05", GetType(Decimal))
                dataTable2.Columns.Add(dtc)
            End If
            If c3 = 7 Then
                dtc = New DataColumn("T.Int1023.04", GetType(Decimal))
                dataTable2.Columns.Add(dtc)
            End If
            If c3 = 8 Then
                dtc = New DataColumn("T.Plan Pens", GetType(Decimal))
                dataTable2.Columns.Add(dtc)
            End If
            If c3 = 9 Then
                dtc = New DataColumn("T.Eq. Depor", GetType(Decimal))
                dataTable2.Columns.Add(dtc)
            End If
            If c3 = 10 Then
                dtc = New DataColumn("T.Div1023.25", GetType(Decimal))
                dataTable2.Columns.Add(dtc)
            End If
            If c3 = 11 Then
                dtc = New DataColumn("T.Div1062.11", GetType(Decimal))
                dataTable2.Columns.Add(dtc)
            End If
            If c3 = 12 Then
                dtc = New DataColumn("T.Div1062.08", GetType(Decimal))
                dataTable2.Columns.Add(dtc)
            End If
            If c3 = 13 Then
                dtc = New DataColumn("T.Prima Seg", GetType(Decimal))
                dataTable2.Columns.Add(dtc)
            End If
            If c3 = 14 Then
                dtc = New DataColumn("T.Telecomu", GetType(Decimal))
                dataTable2.Columns.Add(dtc)
            End If
            If c3 = 15 Then
                dtc = New DataColumn("T.Anuncios", GetType(Decimal))
                dataTable2.Columns.Add(dtc)
            End If
            If c3 = 16 Then
                dtc = New DataColumn("T.Otr Inter", GetType(Decimal))
                dataTable2.Columns.Add(dtc)
            End If
            If c3 = 17 Then
                dtc = New DataColumn("T.Herramien", GetType(Decimal))
                dataTable2.Columns.Add(dtc)
            End If
        End If


        ' These three always close the table, so their positions move with the optional columns.
        ' With no extras T.Pagos is index 9 and Total Neto index 11; with three extras they are 12
        ' and 14.
        dtc = New DataColumn("T.Pagos", GetType(Decimal))
        dataTable2.Columns.Add(dtc)

        dtc = New DataColumn("T.Retenido", GetType(Decimal))
        dataTable2.Columns.Add(dtc)

        dtc = New DataColumn("Total Neto", GetType(Decimal))
        dataTable2.Columns.Add(dtc)

        dtc = Nothing

        ' This runs before the new table is bound, so it sizes whatever columns the grid holds at
        ' that moment. The explicit widths set after binding are what fix the first two columns.
        ug2.DisplayLayout.PerformAutoResizeColumns(True, PerformAutoSizeType.VisibleRows)

        ' Adds the single summary row with an empty string in Fecha Pago. The Decimal columns get
        ' no value and stay DBNull, so they show blank until filled.
        dataTable2.Rows.Add("")

        ug2.DataSource = dataTable2
        ug2.DataBind()

        ' Indices here are by position. Columns 2 through 10 always exist because the table has at
        ' least twelve columns. These right-alignment calls repeat the band-wide default. Index
        ' 11, 12 or 13 is touched only when c1, c2 or c3 is nonzero. Example: c1=4 with c2 and c3
        ' at 0 gives thirteen columns, with T.Sal/Jorn at index 9, T.Pagos at 10 and T.Retenido at
        ' 11.
        With ug2.DisplayLayout.Bands(0)

            ' The date and Contr columns are centred, and Contr is narrowed to 50 pixels.
            .Columns(0).CellAppearance.TextHAlign = HAlign.Center
            .Columns(0).Width = 90
            .Columns(1).CellAppearance.TextHAlign = HAlign.Center
            .Columns(1).Width = 50

            .Columns(2).CellAppearance.TextHAlign = HAlign.Right
            .Columns(3).CellAppearance.TextHAlign = HAlign.Right
            .Columns(4).CellAppearance.TextHAlign = HAlign.Right
            .Columns(5).CellAppearance.TextHAlign = HAlign.Right
            .Columns(6).CellAppearance.TextHAlign = HAlign.Right
            .Columns(7).CellAppearance.TextHAlign = HAlign.Right
            .Columns(8).CellAppearance.TextHAlign = HAlign.Right
            .Columns(9).CellAppearance.TextHAlign = HAlign.Right
            .Columns(10).CellAppearance.TextHAlign = HAlign.Right
            If (c1 > 0) Then
                .Columns(11).CellAppearance.TextHAlign = HAlign.Right
            End If
            If (c2 > 0) Then
                .Columns(12).CellAppearance.TextHAlign = HAlign.Right
            End If
            If (c3 > 0) Then
                .Columns(13).CellAppearance.TextHAlign = HAlign.Right
            End If

        End With


    End Sub


    ''' <summary>
    ''' Builds the contractor list for the working year. It hides the totals grid and rebuilds
    ''' dataTable's eleven text columns. It then reads one row per distinct set of worker and
    ''' contract values from payments dated in that year, formats each field for display, binds the
    ''' table to ug1, and fixes alignments and widths.
    ''' </summary>
    Private Sub ShowDatosPorContratados()

        ug1.Visible = True
        ug2.Visible = False
        ug1.Height = SH

        ' Set before the Override block below, which copies it into the font sizes.
        tn = 11
        ModoHorasContratados = True

        With ug1.DisplayLayout.Bands(0)
        End With


        With ug1.DisplayLayout

            With .Bands(0)
                .HeaderVisible = True
                ' The caption shows the working year from Variables.AnoInUse, the same year that
                ' bounds the query below.
                .Header.Caption = "DATOS POR CONTRATADOS (AÑO " & Variables.AnoInUse & ")"
                .Header.Appearance.BackColor = Color.CornflowerBlue
                .Header.Appearance.ForeColor = Color.White
                .Override.AllowUpdate = DefaultableBoolean.False
                .Override.AllowRowSummaries = AllowRowSummaries.False
            End With


            With .Override

                ' Turns off the row selectors, which the totals view turns on for its own grid.
                .RowSelectors = DefaultableBoolean.False

                .RowAppearance.BackColor = Color.WhiteSmoke
                .RowAlternateAppearance.BackColor = Color.FromArgb(254, 228, 209)

                .CellAppearance.TextHAlign = HAlign.Left
                .CellAppearance.FontData.SizeInPoints = tn
                .RowAppearance.FontData.SizeInPoints = tn

                .SummaryValueAppearance.FontData.SizeInPoints = tn

            End With

        End With


        ' All eleven columns are String, so numbers and dates are stored already formatted. Grid
        ' sorting on them compares text, not value, so "1,000.00" sorts before "200.00".
        dataTable.Columns.Clear()
        dataTable.Rows.Clear()
        Dim dtc As DataColumn
        dtc = New DataColumn("Código", GetType(String))
        dataTable.Columns.Add(dtc)
        dtc = New DataColumn("Nombre", GetType(String))
        dataTable.Columns.Add(dtc)
        dtc = New DataColumn("Departamento", GetType(String))
        dataTable.Columns.Add(dtc)
        dtc = New DataColumn("Proyecto", GetType(String))
        dataTable.Columns.Add(dtc)
        dtc = New DataColumn("Categoría", GetType(String))
        dataTable.Columns.Add(dtc)
        dtc = New DataColumn("Seg Social", GetType(String))
        dataTable.Columns.Add(dtc)
        dtc = New DataColumn("Fecha Ingreso", GetType(String))
        dataTable.Columns.Add(dtc)
        dtc = New DataColumn("Tipo Hora1", GetType(String))
        dataTable.Columns.Add(dtc)
        dtc = New DataColumn("Tipo Hora2", GetType(String))
        dataTable.Columns.Add(dtc)
        dtc = New DataColumn("Tipo Hora3", GetType(String))
        dataTable.Columns.Add(dtc)
        dtc = New DataColumn("Cantidad Fija", GetType(String))
        dataTable.Columns.Add(dtc)
        dtc = Nothing

        ' Each bound is the year followed by month and day digits. When pFechaSer holds text of
        ' the same eight-character year-month-day form, the inclusive range in the WHERE clause
        ' runs from the first to the last day of the year.
        Dim dtp1 As String = Variables.AnoInUse & "0101"
        Dim dtp2 As String = Variables.AnoInUse & "1231"
        Dim strSQLx As String

        ' LEFT JOIN keeps workers who have payments but no contratados row; their contract columns
        ' come back NULL and show blank. COALESCE(NULLIF(x,''), p.x) prefers the contract's
        ' department, project or category and falls back to the payment's value when the
        ' contract's is empty or NULL. DISTINCT collapses repeated payments, but a worker still
        ' gets several rows when the selected values differ, such as several contratados rows for
        ' one code. Rows are sorted by the payment table's department, not the coalesced one
        ' shown.
        strSQLx = "SELECT DISTINCT p.codigo," & _
                                  "p.pNombre,p.pInicial,p.pApePat,p.pApeMat," & _
                                  "COALESCE(NULLIF(c.cDepartamento,''), p.pDepartamento) AS pDepartamento," & _
                                  "COALESCE(NULLIF(c.cProyecto,''),     p.pProyecto)     AS pProyecto," & _
                                  "COALESCE(NULLIF(c.cCategoria,''),    p.pCategoria)    AS pCategoria," & _
                                  "c.cSegSoc AS SegSocial,c.cFechaIng AS FechaIng," & _
                                  "c.cTipo1 AS Tipo1,c.cTipo2 AS Tipo2,c.cTipo3 AS Tipo3," & _
                                  "c.cSueldo AS CantidadFija " & _
                      "FROM pagos p LEFT JOIN contratados c ON c.codigo=p.codigo " & _
                      "WHERE p.pFechaSer>=@dtp1 AND p.pFechaSer<=@dtp2 " & _
                      "ORDER BY p.pDepartamento,p.codigo"

        ' The Using blocks dispose the connection, command and reader even if a conversion below
        ' throws partway. In that case dataTable keeps the rows added so far and ug1 is not
        ' rebound.
        Using cn1 As New MySqlConnection(Database.GetMariaConString)
            cn1.Open()
            Using comm1 As New MySqlCommand(strSQLx, cn1)
                comm1.Parameters.AddWithValue("@dtp1", dtp1)
                comm1.Parameters.AddWithValue("@dtp2", dtp2)
                Using rs1 As MySqlDataReader = comm1.ExecuteReader
                    Do While rs1.Read
                        Dim prs_nombre As String = rs1("pNombre").ToString.Trim

                        Dim prs_inicial As String = rs1("pInicial").ToString.Trim
                        Dim prs_apepat As String = rs1("pApePat").ToString.Trim
                        Dim prs_apemat As String = rs1("pApeMat").ToString.Trim

                        ' Only prs_nombre is read after this call, so the name column shows
                        ' whatever text that call leaves in it.
                        DratavioFunctions.parseNombrePropio(prs_nombre, prs_inicial, prs_apepat, prs_apemat)

                        Dim nombre1 As String = prs_nombre
                        Dim dept1 As String = rs1("pDepartamento").ToString.Trim
                        Dim proy1 As String = rs1("pProyecto").ToString.Trim
                        Dim cate1 As String = rs1("pCategoria").ToString.Trim

                        ' The markers &SND, &SNP and &SNC, matched regardless of case, are shown
                        ' as blank cells.
                        If dept1.ToUpper = "&SND" Then dept1 = ""
                        If proy1.ToUpper = "&SNP" Then proy1 = ""
                        If cate1.ToUpper = "&SNC" Then cate1 = ""

                        Dim sedsocx As String = ""
                        Dim finsx As String = ""
                        Dim thtx1 As String = ""
                        Dim thtx2 As String = ""
                        Dim thtx3 As String = ""
                        Dim cfixx As String = ""

                        ' A nine-character value is split 3-2-4 with dashes, so 123456789 becomes
                        ' 123-45-6789. Any other length is shown trimmed but otherwise unchanged.
                        If Not IsDBNull(rs1("SegSocial")) Then
                            sedsocx = rs1("SegSocial").ToString.Trim
                            If sedsocx.Length = 9 Then
                                sedsocx = sedsocx.Substring(0, 3) & "-" & sedsocx.Substring(3, 2) & "-" & sedsocx.Substring(5, 4)
                            End If
                        End If

                        ' An eight-character value is read as day (positions 0-1), month (2-3) and
                        ' year (4-7) and shown as dd/mm/yyyy. This order differs from the
                        ' year-first strings used for the payment range. Other lengths pass
                        ' through trimmed.
                        If Not IsDBNull(rs1("FechaIng")) Then
                            finsx = rs1("FechaIng").ToString.Trim
                            If finsx.Length = 8 Then
                                Dim ddini As String = finsx.Substring(0, 2)
                                Dim mmini As String = finsx.Substring(2, 2)
                                Dim aaini As String = finsx.Substring(4, 4)
                                finsx = ddini & "/" & mmini & "/" & aaini
                            End If
                        End If

                        ' Each amount goes through CDec, which throws on a value it cannot convert
                        ' to Decimal. FormatNumber then applies two decimals and the current
                        ' culture's separators, so 1234.5 shows as 1,234.50 under an English
                        ' culture. NULL leaves the cell blank.
                        If Not IsDBNull(rs1("Tipo1")) Then
                            thtx1 = FormatNumber(CDec(rs1("Tipo1")), 2)
                        End If

                        If Not IsDBNull(rs1("Tipo2")) Then
                            thtx2 = FormatNumber(CDec(rs1("Tipo2")), 2)
                        End If

                        If Not IsDBNull(rs1("Tipo3")) Then
                            thtx3 = FormatNumber(CDec(rs1("Tipo3")), 2)
                        End If

                        If Not IsDBNull(rs1("CantidadFija")) Then
                            cfixx = FormatNumber(CDec(rs1("CantidadFija")), 2)
                        End If

                        ' The code is taken straight from the reader; the other cells use the
                        ' cleaned and formatted local values built above.
                        Dim dtR As DataRow = dataTable.NewRow
                        dtR("Código") = rs1("codigo").ToString.Trim
                        dtR("Nombre") = nombre1
                        dtR("Departamento") = dept1
                        dtR("Proyecto") = proy1
                        dtR("Categoría") = cate1
                        dtR("Seg Social") = sedsocx
                        dtR("Fecha Ingreso") = finsx
                        dtR("Tipo Hora1") = thtx1
                        dtR("Tipo Hora2") = thtx2
                        dtR("Tipo Hora3") = thtx3
                        dtR("Cantidad Fija") = cfixx

                        dataTable.Rows.Add(dtR)

                    Loop
                End Using
            End Using
        End Using

        ' Binding happens once, after all rows are loaded.
        ug1.DataSource = dataTable
        ug1.DataBind()

        ' Auto-sizing measures the bound rows, but the fixed widths set below cover every column,
        ' so those widths are what take effect.
        ug1.DisplayLayout.PerformAutoResizeColumns(True, PerformAutoSizeType.VisibleRows)

        With ug1.DisplayLayout.Bands(0)
            .Columns("Código").CellAppearance.TextHAlign = HAlign.Left
            .Columns("Nombre").CellAppearance.TextHAlign = HAlign.Left
            .Columns("Departamento").CellAppearance.TextHAlign = HAlign.Left
            .Columns("Proyecto").CellAppearance.TextHAlign = HAlign.Left
            .Columns("Categoría").CellAppearance.TextHAlign = HAlign.Left
            .Columns("Seg Social").CellAppearance.TextHAlign = HAlign.Center
            .Columns("Fecha Ingreso").CellAppearance.TextHAlign = HAlign.Center
            .Columns("Tipo Hora1").CellAppearance.TextHAlign = HAlign.Right
            .Columns("Tipo Hora2").CellAppearance.TextHAlign = HAlign.Right
            .Columns("Tipo Hora3").CellAppearance.TextHAlign = HAlign.Right
            .Columns("Cantidad Fija").CellAppearance.TextHAlign = HAlign.Right
            ' Widths are in pixels. Código and Nombre get 190 each, the classification columns 80,
            ' and the number and date columns 60.
            .Columns("Código").Width = 190
            .Columns("Nombre").Width = 190
            .Columns("Departamento").Width = 80
            .Columns("Proyecto").Width = 80
            .Columns("Categoría").Width = 80
            .Columns("Seg Social").Width = 60
            .Columns("Fecha Ingreso").Width = 60
            .Columns("Tipo Hora1").Width = 60
            .Columns("Tipo Hora2").Width = 60
            .Columns("Tipo Hora3").Width = 60
            .Columns("Cantidad Fija").Width = 60
        End With


    End Sub

End Class
