Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports MySqlConnector

Partial Public Class Informes
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Fills ug1 with one row per payment in the year in use that carries hours, styles the grid
    ''' and adds a gold footer with totals.
    ''' </summary>
    Private Sub ShowHorasPorContratados()

        ' Only ug1 is shown for this report; ug2 is hidden and ug1 takes the SH height.
        ModoHorasContratados = True
        Me.ug1.Visible = True
        Me.ug2.Visible = False
        Me.ug1.Height = SH
        tn = 9
        ' Crear banda para estilo
        Dim band1 As UltraGridBand = Me.ug1.DisplayLayout.Bands(0)

        With Me.ug1.DisplayLayout
            With .Bands(0)
                .HeaderVisible = True

                .Header.Caption = "INFORME DE HORAS POR CONTRATADOS"
                .Header.Appearance.BackColor = Color.CornflowerBlue
                .Header.Appearance.ForeColor = Color.White


                ' Editing is turned off, and the band's summary setting follows each column's data
                ' type.
                .Override.AllowUpdate = DefaultableBoolean.False
                .Override.AllowRowSummaries = AllowRowSummaries.BasedOnDataType

            End With
            With .Override
                .RowSelectors = DefaultableBoolean.False
                .RowAppearance.BackColor = Color.WhiteSmoke
                ' Rows alternate between WhiteSmoke and a light peach tone, and every cell
                ' defaults to right alignment; the text columns are switched to left alignment
                ' further down.
                .RowAlternateAppearance.BackColor = Color.FromArgb(254, 228, 209)

                .CellAppearance.TextHAlign = HAlign.Right
                .CellAppearance.FontData.SizeInPoints = tn
                .RowAppearance.FontData.SizeInPoints = tn
                .SummaryValueAppearance.FontData.SizeInPoints = tn
            End With
        End With

        ' Columns and rows are removed so the table takes the ten-column shape below even if
        ' another report used it before.
        dataTable.Columns.Clear()
        dataTable.Rows.Clear()

        Dim c As System.Data.DataColumn
        c = New System.Data.DataColumn("Código", GetType(System.String))
        dataTable.Columns.Add(c)
        c = New System.Data.DataColumn("Nombre", GetType(System.String))
        dataTable.Columns.Add(c)
        c = New System.Data.DataColumn("Departamento", GetType(System.String))
        dataTable.Columns.Add(c)
        c = New System.Data.DataColumn("Proyecto", GetType(System.String))
        dataTable.Columns.Add(c)
        c = New System.Data.DataColumn("Fecha", GetType(System.String))
        dataTable.Columns.Add(c)
        ' The four hour columns and Cant Neta are Decimal, so the grid can sum them in the footer;
        ' Fecha is kept as preformatted text.
        c = New System.Data.DataColumn("H.Sencillas", GetType(System.Decimal))
        dataTable.Columns.Add(c)
        c = New System.Data.DataColumn("H.Dobles", GetType(System.Decimal))
        dataTable.Columns.Add(c)
        c = New System.Data.DataColumn("H.TiempoMed", GetType(System.Decimal))
        dataTable.Columns.Add(c)
        c = New System.Data.DataColumn("Total Horas", GetType(System.Decimal))
        dataTable.Columns.Add(c)
        c = New System.Data.DataColumn("Cant Neta", GetType(System.Decimal))
        dataTable.Columns.Add(c)

        c = Nothing

        Me.ug1.DisplayLayout.PerformAutoResizeColumns(True, Infragistics.Win.UltraWinGrid.PerformAutoSizeType.VisibleRows)

        ' The range covers the whole year: for a year YYYY, d1 is YYYY0101 and d2 is YYYY1231,
        ' both sent as query parameters and compared with pFechaSer.
        Dim d1 As String = Variables.AnoInUse & "0101"
        Dim d2 As String = Variables.AnoInUse & "1231"
        ' Rows are filtered and ordered by service date (pFechaSer), newest first, but the Fecha
        ' column shows the payment date (pFechaPag). A row is fetched when any of the seven hour
        ' fields is above zero.
        Dim sql As String = "SELECT codigo,pNombre,pInicial,pApePat,pApeMat,pDepartamento,pProyecto,pFechaPag,pHrsSencA,pHrsSencB,pHrsSencC,pHrsDoblA,pHrsDoblB,pHrsTMeA,pHrsTMeB,pPagTotal FROM pagos WHERE pFechaSer>=@d1 AND pFechaSer<=@d2 AND (pHrsSencA>0 OR pHrsSencB>0 OR pHrsSencC>0 OR pHrsDoblA>0 OR pHrsDoblB>0 OR pHrsTMeA>0 OR pHrsTMeB>0) ORDER BY pFechaSer DESC"

        Dim hfs As Decimal
        Dim hfd As Decimal
        Dim hft As Decimal
        Dim ftä As Decimal

        ' The connection, command and reader are each in a Using block, so they are closed even if
        ' reading throws.
        Using cnn As New MySqlConnection(GetMariaConString())
            cnn.Open()
            Using command As New MySqlCommand(sql, cnn)
                command.Parameters.AddWithValue("@d1", d1)
                command.Parameters.AddWithValue("@d2", d2)
                Using dr = command.ExecuteReader
                    While dr.Read
                        ' Each hour group is the sum of its parts, read with Val, which takes the
                        ' leading number of the text and gives 0 when there is none. Example:
                        ' SencA 4, SencB 2, SencC 0, DoblA 1.5, TMeA 0 gives hfs 6, hfd 1.5, hft 0
                        ' and ftä 7.5.
                        hfs = Val(dr("pHrsSencA").ToString) + Val(dr("pHrsSencB").ToString) + Val(dr("pHrsSencC").ToString)
                        hfd = Val(dr("pHrsDoblA").ToString) + Val(dr("pHrsDoblB").ToString)
                        hft = Val(dr("pHrsTMeA").ToString) + Val(dr("pHrsTMeB").ToString)
                        ftä = hfs + hfd + hft

                        ' The SQL only requires one positive field, so negative values can still
                        ' bring the total to zero or below. For example, SencA 3 and DoblA -3
                        ' total 0, and that row is skipped.
                        If ftä <= 0 Then Continue While

                        Dim nombre As String = dr("pNombre").ToString.Trim
                        Dim inicial As String = dr("pInicial").ToString.Trim
                        Dim PatNom As String = dr("pApePat").ToString.Trim
                        Dim MatNom As String = dr("pApeMat").ToString.Trim
                        ' Only nombre is read after this call, and its value becomes the Nombre
                        ' cell.
                        parseNombrePropio(nombre, inicial, PatNom, MatNom)
                        Dim NombreCompleto As String = nombre

                        Dim dep As String = dr("pDepartamento").ToString
                        Dim proy As String = dr("pProyecto").ToString
                        ' A department or project whose trimmed, upper-cased text equals &SNP is
                        ' shown blank. Other values are kept as stored, without trimming.
                        If dep.Trim.ToUpper = "&SNP" Then dep = ""
                        If proy.Trim.ToUpper = "&SNP" Then proy = ""

                        Dim xrow = dataTable.NewRow()
                        xrow("Código") = dr("codigo").ToString
                        xrow("Nombre") = NombreCompleto
                        xrow("Departamento") = dep
                        xrow("Proyecto") = proy
                        xrow("Fecha") = FormatFecha(dr("pFechaPag"))
                        xrow("H.Sencillas") = hfs
                        xrow("H.Dobles") = hfd
                        xrow("H.TiempoMed") = hft
                        xrow("Total Horas") = ftä
                        ' The net amount also goes through Val, so text that does not start with a
                        ' number shows as 0.
                        xrow("Cant Neta") = Val(dr("pPagTotal").ToString)

                        dataTable.Rows.Add(xrow)
                    End While
                End Using
            End Using
        End Using

        ' Binding happens after all rows are added, so the grid lays out the finished table once.
        Me.ug1.DataSource = dataTable
        Me.ug1.DataBind()

        Dim band As UltraGridBand = ug1.DisplayLayout.Bands(0)
        Dim column As UltraGridColumn
        ' Each column allows row summaries, so the user can add totals of their own on top of the
        ' fixed ones below.
        For Each column In band.Columns
            column.AllowRowSummaries = AllowRowSummaries.True
        Next

        ' The existing summaries are cleared first, so showing the report again does not stack
        ' duplicate totals in the footer.
        band1.Summaries.Clear()
        Dim summary1 As SummarySettings = band1.Summaries.Add(SummaryType.Sum, band1.Columns("H.Sencillas"))
        Dim summary2 As SummarySettings = band1.Summaries.Add(SummaryType.Sum, band1.Columns("H.Dobles"))
        Dim summary3 As SummarySettings = band1.Summaries.Add(SummaryType.Sum, band1.Columns("H.TiempoMed"))
        Dim summary4 As SummarySettings = band1.Summaries.Add(SummaryType.Sum, band1.Columns("Total Horas"))
        Dim summary5 As SummarySettings = band1.Summaries.Add(SummaryType.Sum, band1.Columns("Cant Neta"))
        ' The Dummy summary on Nombre computes nothing. Its DisplayFormat places the label Totales
        ' in the footer under the names.
        Dim summary6 As SummarySettings = band1.Summaries.Add(SummaryType.Dummy, band1.Columns("Nombre"))
        ' The sums are shown as numbers with two decimals, for example 1234.5 displays as 1,234.50
        ' under a culture that uses commas for thousands.
        summary1.DisplayFormat = "{0:n2}"
        summary1.Appearance.TextHAlign = HAlign.Right
        summary2.DisplayFormat = "{0:n2}"
        summary2.Appearance.TextHAlign = HAlign.Right
        summary3.DisplayFormat = "{0:n2}"
        summary3.Appearance.TextHAlign = HAlign.Right
        summary4.DisplayFormat = "{0:n2}"
        summary4.Appearance.TextHAlign = HAlign.Right
        summary5.DisplayFormat = "{0:n2}"
        summary5.Appearance.TextHAlign = HAlign.Right
        summary6.DisplayFormat = "Totales"
        With band1
            ' The footer caption is hidden, and the footer and its values are painted gold to set
            ' the totals row apart from the alternating data rows.
            .Override.SummaryFooterCaptionVisible = DefaultableBoolean.False
            .Override.SummaryFooterAppearance.BackColor = Color.Gold
            .Override.SummaryValueAppearance.BackColor = Color.Gold
        End With

        ' Fixed widths and alignments are set after binding: text columns go to the left, Fecha is
        ' centred, and the numeric columns stay on the right.
        With Me.ug1.DisplayLayout.Bands(0)
            .Columns("Código").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
            .Columns("Código").Width = 130
            .Columns("Nombre").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
            .Columns("Nombre").Width = 180
            .Columns("Departamento").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
            .Columns("Departamento").Width = 60
            .Columns("Proyecto").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
            .Columns("Proyecto").Width = 60
            .Columns("Fecha").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
            .Columns("Fecha").Width = 90
            .Columns("H.Sencillas").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
            .Columns("H.Sencillas").Width = 90
            .Columns("H.Dobles").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
            .Columns("H.Dobles").Width = 90
            .Columns("H.TiempoMed").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
            .Columns("H.TiempoMed").Width = 90
            .Columns("Total Horas").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
            .Columns("Total Horas").Width = 100
            .Columns("Cant Neta").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
            .Columns("Cant Neta").Width = 110
        End With

    End Sub


    ''' <summary>
    ''' Checks the boxes that match the three extra columns saved in the company settings, keeps
    ''' their codes in c1 to c3, and then brings Panel1 forward.
    ''' </summary>
    Private Sub GetColAdicional()
        ' FlagStart makes CheckCk and the year handler return at once. Without it, the first box
        ' checked here would make CheckCk reset DosCol and TreCol to 0 before they are read below.
        Variables.FlagStart = True
        ' A code from 1 to 17 checks the box with that number; 0 or any other value leaves every
        ' box unchanged. If two settings hold the same code, the same box is simply checked twice.
        If FilesDef.Compdata.UnaCol = 1 Then ck1.Checked = True
        If FilesDef.Compdata.UnaCol = 2 Then ck2.Checked = True
        If FilesDef.Compdata.UnaCol = 3 Then ck3.Checked = True
        If FilesDef.Compdata.UnaCol = 4 Then ck4.Checked = True
        If FilesDef.Compdata.UnaCol = 5 Then ck5.Checked = True
        If FilesDef.Compdata.UnaCol = 6 Then ck6.Checked = True
        If FilesDef.Compdata.UnaCol = 7 Then ck7.Checked = True
        If FilesDef.Compdata.UnaCol = 8 Then ck8.Checked = True
        If FilesDef.Compdata.UnaCol = 9 Then ck9.Checked = True
        If FilesDef.Compdata.UnaCol = 10 Then ck10.Checked = True
        If FilesDef.Compdata.UnaCol = 11 Then ck11.Checked = True
        If FilesDef.Compdata.UnaCol = 12 Then ck12.Checked = True
        If FilesDef.Compdata.UnaCol = 13 Then ck13.Checked = True
        If FilesDef.Compdata.UnaCol = 14 Then ck14.Checked = True
        If FilesDef.Compdata.UnaCol = 15 Then ck15.Checked = True
        If FilesDef.Compdata.UnaCol = 16 Then ck16.Checked = True
        If FilesDef.Compdata.UnaCol = 17 Then ck17.Checked = True
        c1 = FilesDef.Compdata.UnaCol
        If FilesDef.Compdata.DosCol = 1 Then ck1.Checked = True
        If FilesDef.Compdata.DosCol = 2 Then ck2.Checked = True
        If FilesDef.Compdata.DosCol = 3 Then ck3.Checked = True
        If FilesDef.Compdata.DosCol = 4 Then ck4.Checked = True
        If FilesDef.Compdata.DosCol = 5 Then ck5.Checked = True
        If FilesDef.Compdata.DosCol = 6 Then ck6.Checked = True
        If FilesDef.Compdata.DosCol = 7 Then ck7.Checked = True
        If FilesDef.Compdata.DosCol = 8 Then ck8.Checked = True
        If FilesDef.Compdata.DosCol = 9 Then ck9.Checked = True
        If FilesDef.Compdata.DosCol = 10 Then ck10.Checked = True
        If FilesDef.Compdata.DosCol = 11 Then ck11.Checked = True
        If FilesDef.Compdata.DosCol = 12 Then ck12.Checked = True
        If FilesDef.Compdata.DosCol = 13 Then ck13.Checked = True
        If FilesDef.Compdata.DosCol = 14 Then ck14.Checked = True
        If FilesDef.Compdata.DosCol = 15 Then ck15.Checked = True
        If FilesDef.Compdata.DosCol = 16 Then ck16.Checked = True
        If FilesDef.Compdata.DosCol = 17 Then ck17.Checked = True
        c2 = FilesDef.Compdata.DosCol
        If FilesDef.Compdata.TreCol = 1 Then ck1.Checked = True
        If FilesDef.Compdata.TreCol = 2 Then ck2.Checked = True
        If FilesDef.Compdata.TreCol = 3 Then ck3.Checked = True
        If FilesDef.Compdata.TreCol = 4 Then ck4.Checked = True
        If FilesDef.Compdata.TreCol = 5 Then ck5.Checked = True
        If FilesDef.Compdata.TreCol = 6 Then ck6.Checked = True
        If FilesDef.Compdata.TreCol = 7 Then ck7.Checked = True
        If FilesDef.Compdata.TreCol = 8 Then ck8.Checked = True
        If FilesDef.Compdata.TreCol = 9 Then ck9.Checked = True
        If FilesDef.Compdata.TreCol = 10 Then ck10.Checked = True
        If FilesDef.Compdata.TreCol = 11 Then ck11.Checked = True
        If FilesDef.Compdata.TreCol = 12 Then ck12.Checked = True
        If FilesDef.Compdata.TreCol = 13 Then ck13.Checked = True
        If FilesDef.Compdata.TreCol = 14 Then ck14.Checked = True
        If FilesDef.Compdata.TreCol = 15 Then ck15.Checked = True
        If FilesDef.Compdata.TreCol = 16 Then ck16.Checked = True
        If FilesDef.Compdata.TreCol = 17 Then ck17.Checked = True
        c3 = FilesDef.Compdata.TreCol

        Panel1.BringToFront()
        Panel1.Visible = True
        ' The flag is cleared only after all three settings are applied, so later clicks by the
        ' user go through CheckCk again.
        Variables.FlagStart = False
    End Sub

    ''' <summary>
    ''' Changing the year sets AnoInUse and AnoInUseDef to the selected item and rebuilds the grid
    ''' through ShowStartGrid. This does nothing while FlagStart is set.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        If Variables.FlagStart Then Exit Sub
        Variables.AnoInUse = Me.ComboBox1.SelectedItem
        Variables.AnoInUseDef = Variables.AnoInUse
        ShowStartGrid()

        'Deselect RB's
        For Each rb As RadioButton In Me.Controls.OfType(Of RadioButton)()
            ' Like with ? matches exactly one character after rb0, for example rb01 to rb09. Only
            ' radio buttons placed directly on the form are checked, not those inside panels.
            If rb.Name Like "rb0?" Then
                rb.Checked = False
            End If
        Next

        ' Focus goes back to the grid after the radio buttons are cleared.
        Me.ug1.Focus()
    End Sub

    ''' <summary>
    ''' One handler serves all seventeen boxes. It keeps at most three checked and rewrites UnaCol,
    ''' DosCol and TreCol from the boxes that are currently checked.
    ''' </summary>
    Private Sub CheckCk(sender As Object, e As EventArgs) Handles ck17.CheckedChanged, ck16.CheckedChanged, ck15.CheckedChanged, ck14.CheckedChanged, ck13.CheckedChanged, ck12.CheckedChanged, ck11.CheckedChanged, ck10.CheckedChanged, ck9.CheckedChanged, ck8.CheckedChanged, ck7.CheckedChanged, ck6.CheckedChanged, ck5.CheckedChanged, ck4.CheckedChanged, ck3.CheckedChanged, ck2.CheckedChanged, ck1.CheckedChanged

        If Variables.FlagStart Then Exit Sub

        ' Every box is counted again on each change, rather than adjusting a running total, so the
        ' count always matches what is on screen.
        Variables.valx = 0
        If ck1.Checked Then Variables.valx += 1
        If ck2.Checked Then Variables.valx += 1
        If ck3.Checked Then Variables.valx += 1
        If ck4.Checked Then Variables.valx += 1
        If ck5.Checked Then Variables.valx += 1
        If ck6.Checked Then Variables.valx += 1
        If ck7.Checked Then Variables.valx += 1
        If ck8.Checked Then Variables.valx += 1
        If ck9.Checked Then Variables.valx += 1
        If ck10.Checked Then Variables.valx += 1
        If ck11.Checked Then Variables.valx += 1
        If ck12.Checked Then Variables.valx += 1
        If ck13.Checked Then Variables.valx += 1
        If ck14.Checked Then Variables.valx += 1
        If ck15.Checked Then Variables.valx += 1
        If ck16.Checked Then Variables.valx += 1
        If ck17.Checked Then Variables.valx += 1

        ' When three boxes are already checked, only checking a fourth can push the count above
        ' three, so the sender is the box to undo. sender.name is resolved at run time because
        ' sender is typed As Object.
        If Variables.valx > 3 Then
            ' The flag is raised while the box is unchecked, so the CheckedChanged event caused by
            ' that change returns at once instead of counting again.
            Variables.FlagStart = True
            If sender.name = "ck1" Then ck1.Checked = False
            If sender.name = "ck2" Then ck2.Checked = False
            If sender.name = "ck3" Then ck3.Checked = False
            If sender.name = "ck4" Then ck4.Checked = False
            If sender.name = "ck5" Then ck5.Checked = False
            If sender.name = "ck6" Then ck6.Checked = False
            If sender.name = "ck7" Then ck7.Checked = False
            If sender.name = "ck8" Then ck8.Checked = False
            If sender.name = "ck9" Then ck9.Checked = False
            If sender.name = "ck10" Then ck10.Checked = False
            If sender.name = "ck11" Then ck11.Checked = False
            If sender.name = "ck12" Then ck12.Checked = False
            If sender.name = "ck13" Then ck13.Checked = False
            If sender.name = "ck14" Then ck14.Checked = False
            If sender.name = "ck15" Then ck15.Checked = False
            If sender.name = "ck16" Then ck16.Checked = False
            If sender.name = "ck17" Then ck17.Checked = False
            Variables.FlagStart = False
            ' The message id is set before the dialog opens, so the dialog can show the text for
            ' more than three columns.
            Variables.MsgId = "MasDeTresCol"
            ErrMsgDialog.ShowDialog()
        Else
            ' All three slots are cleared first, so a box that was just unchecked drops out of the
            ' settings.
            FilesDef.Compdata.UnaCol = 0
            FilesDef.Compdata.DosCol = 0
            FilesDef.Compdata.TreCol = 0
            ' Slots fill in box number order, not click order. For example, with ck2, ck9 and ck14
            ' checked, UnaCol is 2, DosCol is 9 and TreCol is 14. If fewer boxes are checked, the
            ' remaining slots stay at 0.
            If ck1.Checked = True Then
                If FilesDef.Compdata.UnaCol = 0 Then
                    FilesDef.Compdata.UnaCol = 1
                ElseIf FilesDef.Compdata.DosCol = 0 Then
                    FilesDef.Compdata.DosCol = 1
                ElseIf FilesDef.Compdata.TreCol = 0 Then
                    FilesDef.Compdata.TreCol = 1
                End If
            End If
            If ck2.Checked Then
                If FilesDef.Compdata.UnaCol = 0 Then
                    FilesDef.Compdata.UnaCol = 2
                ElseIf FilesDef.Compdata.DosCol = 0 Then
                    FilesDef.Compdata.DosCol = 2
                ElseIf FilesDef.Compdata.TreCol = 0 Then
                    FilesDef.Compdata.TreCol = 2
                End If
            End If
            If ck3.Checked Then
                If FilesDef.Compdata.UnaCol = 0 Then
                    FilesDef.Compdata.UnaCol = 3
                ElseIf FilesDef.Compdata.DosCol = 0 Then
                    FilesDef.Compdata.DosCol = 3
                ElseIf FilesDef.Compdata.TreCol = 0 Then
                    FilesDef.Compdata.TreCol = 3
                End If
            End If
            If ck4.Checked Then
                If FilesDef.Compdata.UnaCol = 0 Then
                    FilesDef.Compdata.UnaCol = 4
                ElseIf FilesDef.Compdata.DosCol = 0 Then
                    FilesDef.Compdata.DosCol = 4
                ElseIf FilesDef.Compdata.TreCol = 0 Then
                    FilesDef.Compdata.TreCol = 4
                End If
            End If

            If ck5.Checked Then
                If FilesDef.Compdata.UnaCol = 0 Then
                    FilesDef.Compdata.UnaCol = 5
                ElseIf FilesDef.Compdata.DosCol = 0 Then
                    FilesDef.Compdata.DosCol = 5
                ElseIf FilesDef.Compdata.TreCol = 0 Then
                    FilesDef.Compdata.TreCol = 5
                End If
            End If
            If ck6.Checked Then
                If FilesDef.Compdata.UnaCol = 0 Then
                    FilesDef.Compdata.UnaCol = 6
                ElseIf FilesDef.Compdata.DosCol = 0 Then
                    FilesDef.Compdata.DosCol = 6
                ElseIf FilesDef.Compdata.TreCol = 0 Then
                    FilesDef.Compdata.TreCol = 6
                End If
            End If
            If ck7.Checked Then
                If FilesDef.Compdata.UnaCol = 0 Then
                    FilesDef.Compdata.UnaCol = 7
                ElseIf FilesDef.Compdata.DosCol = 0 Then
                    FilesDef.Compdata.DosCol = 7
                ElseIf FilesDef.Compdata.TreCol = 0 Then
                    FilesDef.Compdata.TreCol = 7
                End If
            End If
            If ck8.Checked Then
                If FilesDef.Compdata.UnaCol = 0 Then
                    FilesDef.Compdata.UnaCol = 8
                ElseIf FilesDef.Compdata.DosCol = 0 Then
                    FilesDef.Compdata.DosCol = 8
                ElseIf FilesDef.Compdata.TreCol = 0 Then
                    FilesDef.Compdata.TreCol = 8
                End If
            End If
            If ck9.Checked Then
                If FilesDef.Compdata.UnaCol = 0 Then
                    FilesDef.Compdata.UnaCol = 9
                ElseIf FilesDef.Compdata.DosCol = 0 Then
                    FilesDef.Compdata.DosCol = 9
                ElseIf FilesDef.Compdata.TreCol = 0 Then
                    FilesDef.Compdata.TreCol = 9
                End If
            End If
            If ck10.Checked Then
                If FilesDef.Compdata.UnaCol = 0 Then
                    FilesDef.Compdata.UnaCol = 10
                ElseIf FilesDef.Compdata.DosCol = 0 Then
                    FilesDef.Compdata.DosCol = 10
                ElseIf FilesDef.Compdata.TreCol = 0 Then
                    FilesDef.Compdata.TreCol = 10
                End If
            End If
            If ck11.Checked Then
                If FilesDef.Compdata.UnaCol = 0 Then
                    FilesDef.Compdata.UnaCol = 11
                ElseIf FilesDef.Compdata.DosCol = 0 Then
                    FilesDef.Compdata.DosCol = 11
                ElseIf FilesDef.Compdata.TreCol = 0 Then
                    FilesDef.Compdata.TreCol = 11
                End If
            End If
            If ck12.Checked Then
                If FilesDef.Compdata.UnaCol = 0 Then
                    FilesDef.Compdata.UnaCol = 12
                ElseIf FilesDef.Compdata.DosCol = 0 Then
                    FilesDef.Compdata.DosCol = 12
                ElseIf FilesDef.Compdata.TreCol = 0 Then
                    FilesDef.Compdata.TreCol = 12
                End If
            End If
            If ck13.Checked Then
                If FilesDef.Compdata.UnaCol = 0 Then
                    FilesDef.Compdata.UnaCol = 13
                ElseIf FilesDef.Compdata.DosCol = 0 Then
                    FilesDef.Compdata.DosCol = 13
                ElseIf FilesDef.Compdata.TreCol = 0 Then
                    FilesDef.Compdata.TreCol = 13
                End If
            End If
            If ck14.Checked Then
                If FilesDef.Compdata.UnaCol = 0 Then
                    FilesDef.Compdata.UnaCol = 14
                ElseIf FilesDef.Compdata.DosCol = 0 Then
                    FilesDef.Compdata.DosCol = 14
                ElseIf FilesDef.Compdata.TreCol = 0 Then
                    FilesDef.Compdata.TreCol = 14
                End If
            End If
            If ck15.Checked Then
                If FilesDef.Compdata.UnaCol = 0 Then
                    FilesDef.Compdata.UnaCol = 15
                ElseIf FilesDef.Compdata.DosCol = 0 Then
                    FilesDef.Compdata.DosCol = 15
                ElseIf FilesDef.Compdata.TreCol = 0 Then
                    FilesDef.Compdata.TreCol = 15
                End If
            End If
            If ck16.Checked Then
                If FilesDef.Compdata.UnaCol = 0 Then
                    FilesDef.Compdata.UnaCol = 16
                ElseIf FilesDef.Compdata.DosCol = 0 Then
                    FilesDef.Compdata.DosCol = 16
                ElseIf FilesDef.Compdata.TreCol = 0 Then
                    FilesDef.Compdata.TreCol = 16
                End If
            End If
            If ck17.Checked Then
                If FilesDef.Compdata.UnaCol = 0 Then
                    FilesDef.Compdata.UnaCol = 17
                ElseIf FilesDef.Compdata.DosCol = 0 Then
                    FilesDef.Compdata.DosCol = 17
                ElseIf FilesDef.Compdata.TreCol = 0 Then
                    FilesDef.Compdata.TreCol = 17
                End If
            End If
            ' The report is rebuilt with the new columns while FlagStart is raised, so handlers
            ' reached during the rebuild return at once. The flag is cleared again afterwards.
            Variables.FlagStart = True
            ShowPagosFecha()
            Variables.FlagStart = False
        End If

    End Sub
End Class
