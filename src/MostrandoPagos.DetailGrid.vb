Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win
Imports MySqlConnector

Partial Public Class MostrandoPagos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Hides both panels and clears FlagStart. While FlagStart is True, ListBox1_Click ignores
    ''' every click, so this is what lets a new date be picked.
    ''' </summary>
    Private Sub CloseMostrar()
        Panel3.Visible = False
        Panel2.Visible = False
        FlagStart = False
    End Sub
    Private Sub ListBox1_Click(sender As Object, e As EventArgs) Handles ListBox1.Click
        If FlagStart = True Then Return

        ' A null SelectedItem casts to Nothing, and VB treats Nothing = "" as True, so a click on
        ' empty space returns at the check below. FechaEnUso is still overwritten before that
        ' check.
        valor = CType(ListBox1.SelectedItem, String)
        FechaEnUso = valor
        If valor = "" Then Return
        ' The query filters on valor8, the FechaCorrec result, while FechaEnUso keeps the list
        ' text for display.
        valor8 = FechaCorrec(valor, 1)
        ' ReDim without Preserve recreates the array with indices 0 to 50, all False. Flags from a
        ' previously clicked date therefore never carry over.
        ReDim ae(50)
        Using connectionMaria As New MySqlConnection(GetMariaConString())
            connectionMaria.Open()
            ' The parameterized query returns every column of each payment whose pFechaPag equals
            ' valor8.
            Using cmdM As New MySqlCommand("SELECT * FROM pagos WHERE pFechaPag=@fecha", connectionMaria)
                cmdM.Parameters.AddWithValue("@fecha", valor8)
                Using mReadear As MySqlDataReader = cmdM.ExecuteReader
                    While mReadear.Read
                        ' Val reads the leading number from the field, so "150.00" gives 150 and
                        ' sets the flag, while 0, negative or non-numeric text leaves it
                        ' unchanged. Flags only ever go from False to True. For example, three
                        ' rows with pRenta 0, 150 and 0 leave ae(4) True.
                        If Val(mReadear!pTServPres) > 0 AndAlso ae(1) = False Then ae(1) = True
                        If Val(mReadear!pSPresCorp) > 0 AndAlso ae(2) = False Then ae(2) = True
                        If Val(mReadear!pComision) > 0 AndAlso ae(3) = False Then ae(3) = True
                        If Val(mReadear!pRenta) > 0 AndAlso ae(4) = False Then ae(4) = True
                        If Val(mReadear!pDividendos) > 0 AndAlso ae(5) = False Then ae(5) = True
                        If Val(mReadear!pDistSocie) > 0 AndAlso ae(6) = False Then ae(6) = True
                        If Val(mReadear!pOtrosPagos) > 0 AndAlso ae(7) = False Then ae(7) = True
                        If Val(mReadear!pReditoBruto) > 0 AndAlso ae(8) = False Then ae(8) = True
                        If Val(mReadear!pPagIndem) > 0 AndAlso ae(9) = False Then ae(9) = True
                        If Val(mReadear!pVentaPropi) > 0 AndAlso ae(10) = False Then ae(10) = True
                        If Val(mReadear!pRegalias) > 0 AndAlso ae(11) = False Then ae(11) = True
                        If Val(mReadear!pSalarJorn) > 0 AndAlso ae(12) = False Then ae(12) = True
                        If Val(mReadear!pEspectaculos) > 0 AndAlso ae(13) = False Then ae(13) = True
                        If Val(mReadear!pRegalias135) > 0 AndAlso ae(14) = False Then ae(14) = True
                        If Val(mReadear!pInt102305) > 0 AndAlso ae(15) = False Then ae(15) = True
                        If Val(mReadear!pDivFoLey8) > 0 AndAlso ae(16) = False Then ae(16) = True
                        If Val(mReadear!pDistPlnPen) > 0 AndAlso ae(17) = False Then ae(17) = True 'Jubilaciones Pensiones
                        If Val(mReadear!pRemEqDep) > 0 AndAlso ae(18) = False Then ae(18) = True
                        If Val(mReadear!pInt102304) > 0 AndAlso ae(19) = False Then ae(19) = True
                        If Val(mReadear!pPagAdic1) > 0 AndAlso ae(20) = False Then ae(20) = True
                        If Val(mReadear!pPagAdic2) > 0 AndAlso ae(21) = False Then ae(21) = True
                        If Val(mReadear!pPagAdic3) > 0 AndAlso ae(22) = False Then ae(22) = True
                        If Val(mReadear!pPagAdic4) > 0 AndAlso ae(23) = False Then ae(23) = True
                        If Val(mReadear!pDedFij1) > 0 AndAlso ae(24) = False Then ae(24) = True
                        If Val(mReadear!pDedFij2) > 0 AndAlso ae(25) = False Then ae(25) = True
                        If Val(mReadear!pDedFij3) > 0 AndAlso ae(26) = False Then ae(26) = True
                        If Val(mReadear!pDedFij4) > 0 AndAlso ae(27) = False Then ae(27) = True
                        ' From here on each column is tested for DBNull before Val, unlike the
                        ' columns above. pNumeroCk sets ae(28) when any row carries a check number
                        ' above zero.
                        If Not IsDBNull(mReadear!pNumeroCk) Then
                            If Val(mReadear!pNumeroCk) > 0 AndAlso ae(28) = False Then ae(28) = True
                        End If
                        If Not IsDBNull(mReadear!pDiv102325) Then If Val(mReadear!pDiv102325) > 0 AndAlso ae(29) = False Then ae(29) = True
                        If Not IsDBNull(mReadear!pDiv106211) Then If Val(mReadear!pDiv106211) > 0 AndAlso ae(30) = False Then ae(30) = True
                        If Not IsDBNull(mReadear!pDiv106208) Then If Val(mReadear!pDiv106208) > 0 AndAlso ae(31) = False Then ae(31) = True
                        If Not IsDBNull(mReadear!pDiv1112) Then If Val(mReadear!pDiv1112) > 0 AndAlso ae(32) = False Then ae(32) = True
                        If Not IsDBNull(mReadear!pConDeuda) Then If Val(mReadear!pConDeuda) > 0 AndAlso ae(33) = False Then ae(33) = True
                        If Not IsDBNull(mReadear!pPrimaSeg) Then If Val(mReadear!pPrimaSeg) > 0 AndAlso ae(34) = False Then ae(34) = True
                        If Not IsDBNull(mReadear!pTelecomu) Then If Val(mReadear!pTelecomu) > 0 AndAlso ae(35) = False Then ae(35) = True
                        If Not IsDBNull(mReadear!pAnuncios) Then If Val(mReadear!pAnuncios) > 0 AndAlso ae(36) = False Then ae(36) = True
                        If Not IsDBNull(mReadear!pEnergiaEle) Then If Val(mReadear!pEnergiaEle) > 0 AndAlso ae(37) = False Then ae(37) = True
                        If Not IsDBNull(mReadear!pAguaAlcant) Then If Val(mReadear!pAguaAlcant) > 0 AndAlso ae(38) = False Then ae(38) = True
                        If Not IsDBNull(mReadear!pCuotasCole) Then If Val(mReadear!pCuotasCole) > 0 AndAlso ae(39) = False Then ae(39) = True
                        If Not IsDBNull(mReadear!pEducProfOf) Then If Val(mReadear!pEducProfOf) > 0 AndAlso ae(40) = False Then ae(40) = True
                        If Not IsDBNull(mReadear!pMantAsocCo) Then If Val(mReadear!pMantAsocCo) > 0 AndAlso ae(41) = False Then ae(41) = True
                        If Not IsDBNull(mReadear!pDivLey1417) Then If Val(mReadear!pDivLey1417) > 0 AndAlso ae(42) = False Then ae(42) = True
                        If Not IsDBNull(mReadear!pDiviSuj15p) Then If Val(mReadear!pDiviSuj15p) > 0 AndAlso ae(43) = False Then ae(43) = True
                        If Not IsDBNull(mReadear!pContrIndep) Then If Val(mReadear!pContrIndep) > 0 AndAlso ae(44) = False Then ae(44) = True
                        If Not IsDBNull(mReadear!pDivPrefe6B) Then If Val(mReadear!pDivPrefe6B) > 0 AndAlso ae(45) = False Then ae(45) = True
                        If Not IsDBNull(mReadear!pDivPrefe6C) Then If Val(mReadear!pDivPrefe6C) > 0 AndAlso ae(46) = False Then ae(46) = True
                        If Not IsDBNull(mReadear!pNoSujaReta) Then If Val(mReadear!pNoSujaReta) > 0 AndAlso ae(47) = False Then ae(47) = True
                        If Not IsDBNull(mReadear!pNoSujaRetb) Then If Val(mReadear!pNoSujaRetb) > 0 AndAlso ae(48) = False Then ae(48) = True
                        If Not IsDBNull(mReadear!pOtrosInter) Then If Val(mReadear!pOtrosInter) > 0 AndAlso ae(49) = False Then ae(49) = True
                        If Not IsDBNull(mReadear!pHerramient) Then If Val(mReadear!pHerramient) > 0 AndAlso ae(50) = False Then ae(50) = True
                    End While
                End Using
            End Using
        End Using
        ' By this point the reader, command and connection have all been disposed, so ShowPagos
        ' runs with the flags complete and no open connection.
        ShowPagos()
    End Sub
    ''' <summary>
    ''' Shared by both grids, and runs before the preview dialog opens. Its settings differ slightly
    ''' from _InitializePrint: a larger top margin, a header taken from FilesDef.UC(0), and a
    ''' non-italic footer.
    ''' </summary>
    Private Sub _InitializePrintPreview(sender As Object, e As Infragistics.Win.UltraWinGrid.CancelablePrintPreviewEventArgs) Handles UltraGrid2.InitializePrintPreview, _
    UltraGrid1.InitializePrintPreview
        ' 0.92 opens the preview at 92 percent zoom.
        e.PrintPreviewSettings.Zoom = 0.92
        e.PrintDocument.DefaultPageSettings.Landscape = True
        ' Margins are in hundredths of an inch, so 40 is 0.4 inch.
        e.PrintDocument.DefaultPageSettings.Margins.Top = 40
        e.PrintDocument.DefaultPageSettings.Margins.Left = 25
        e.PrintDocument.DefaultPageSettings.Margins.Right = 40
        e.PrintDocument.DefaultPageSettings.Margins.Bottom = 40
        ' The dialog is sized to the working area, which is the screen minus the taskbar, so it
        ' opens maximized without covering the taskbar.
        e.PrintPreviewSettings.DialogLeft = SystemInformation.WorkingArea.X
        e.PrintPreviewSettings.DialogTop = SystemInformation.WorkingArea.Y
        e.PrintPreviewSettings.DialogWidth = SystemInformation.WorkingArea.Width
        e.PrintPreviewSettings.DialogHeight = SystemInformation.WorkingArea.Height
        ' All columns are scaled to fit one page width, and rows flow onto more pages vertically.
        e.DefaultLogicalPageLayoutInfo.FitWidthToPages = 1
        e.DefaultLogicalPageLayoutInfo.PageHeader = FilesDef.UC(0)
        e.DefaultLogicalPageLayoutInfo.PageHeaderHeight = 25
        e.DefaultLogicalPageLayoutInfo.PageHeaderAppearance.FontData.SizeInPoints = 14
        e.DefaultLogicalPageLayoutInfo.PageHeaderAppearance.TextHAlign = HAlign.Center
        ' The grid replaces <#> with the current page number.
        e.DefaultLogicalPageLayoutInfo.PageFooter = "Página <#>."
        e.DefaultLogicalPageLayoutInfo.PageFooterHeight = 40
        e.DefaultLogicalPageLayoutInfo.PageFooterAppearance.TextHAlign = HAlign.Right
        e.DefaultLogicalPageLayoutInfo.PageFooterAppearance.FontData.Italic = DefaultableBoolean.False
        e.DefaultLogicalPageLayoutInfo.PageFooterBorderStyle = UIElementBorderStyle.Solid
        e.DefaultLogicalPageLayoutInfo.PageHeaderAppearance.BackColor = Color.Transparent
        e.DefaultLogicalPageLayoutInfo.PageHeaderAppearance.BackColor2 = Color.Transparent
        e.DefaultLogicalPageLayoutInfo.ClippingOverride = Infragistics.Win.UltraWinGrid.ClippingOverride.Yes
        e.PrintDocument.DocumentName = "Mostrar Pagos"
    End Sub
    ''' <summary>
    ''' Runs before a direct print of either grid, and sets its own fixed header text rather than
    ''' FilesDef.UC(0).
    ''' </summary>
    Private Sub _InitializePrint(sender As Object, e As Infragistics.Win.UltraWinGrid.CancelablePrintEventArgs) Handles UltraGrid2.InitializePrint, _
        UltraGrid1.InitializePrint
        e.PrintDocument.DocumentName = "Mostrar Pagos"
        e.PrintDocument.DefaultPageSettings.Landscape = True
        e.PrintDocument.DefaultPageSettings.Margins.Top = 25
        e.PrintDocument.DefaultPageSettings.Margins.Left = 25
        e.PrintDocument.DefaultPageSettings.Margins.Right = 40
        e.PrintDocument.DefaultPageSettings.Margins.Bottom = 40
        e.DefaultLogicalPageLayoutInfo.FitWidthToPages = 1
        e.DefaultLogicalPageLayoutInfo.PageHeader = "Mostrar Pagos"
        e.DefaultLogicalPageLayoutInfo.PageHeaderHeight = 25
        e.DefaultLogicalPageLayoutInfo.PageHeaderAppearance.FontData.SizeInPoints = 14
        e.DefaultLogicalPageLayoutInfo.PageHeaderAppearance.TextHAlign = HAlign.Center
        e.DefaultLogicalPageLayoutInfo.PageHeaderBorderStyle = UIElementBorderStyle.Solid 'porque en el designer.vb esta True y aqui se arregla
        e.DefaultLogicalPageLayoutInfo.PageFooter = "Página <#>."
        e.DefaultLogicalPageLayoutInfo.PageFooterHeight = 40
        e.DefaultLogicalPageLayoutInfo.PageFooterAppearance.TextHAlign = HAlign.Right
        e.DefaultLogicalPageLayoutInfo.PageFooterAppearance.FontData.Italic = DefaultableBoolean.True
        e.DefaultLogicalPageLayoutInfo.PageFooterBorderStyle = UIElementBorderStyle.Solid 'porque en el designer.vb esta True y aqui se arregla
        e.DefaultLogicalPageLayoutInfo.ClippingOverride = Infragistics.Win.UltraWinGrid.ClippingOverride.Yes
        ' When answer is 112, the printout keeps a colored header and the same alternating row
        ' colors that SetDetailGrid gives the screen. Any other value prints a black header on a
        ' transparent background with white cells.
        If answer <> 112 Then
            e.PrintLayout.Bands(0).Header.Appearance.BackColor = Color.Transparent
            e.PrintLayout.Bands(0).Header.Appearance.ForeColor = Color.Black
            e.PrintLayout.Bands(0).Override.CellAppearance.BackColor = Color.White
        Else
            e.PrintLayout.Bands(0).Header.Appearance.BackColor = Color.CornflowerBlue
            e.PrintLayout.Bands(0).Header.Appearance.ForeColor = Color.White
            e.PrintLayout.Override.RowAppearance.BackColor = Color.WhiteSmoke
            e.PrintLayout.Override.RowAlternateAppearance.BackColor = Color.FromArgb(CType(254, Byte), CType(228, Byte), CType(209, Byte))
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the detail grid from scratch: it styles the layout, resets dataTable2 to six string
    ''' columns and rebinds it. The grid is read-only, and cell text is right-aligned by default.
    ''' </summary>
    Private Sub SetDetailGrid()
        With UltraGrid2.DisplayLayout.Bands(0)
        End With

        With UltraGrid2.DisplayLayout
            .Bands(0).HeaderVisible = True
            .Bands(0).Override.AllowUpdate = DefaultableBoolean.False
            .Override.RowSelectors = DefaultableBoolean.False
            .Override.RowAppearance.BackColor = Color.WhiteSmoke
            .Override.RowAlternateAppearance.BackColor = Color.FromArgb(CType(254, Byte), CType(228, Byte), CType(209, Byte))
            .Override.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
        End With

        Dim col As DataColumn
        ' Columns are cleared before rows, so both the old schema and any old data are discarded
        ' before the new columns are added.
        dataTable2.Columns.Clear()
        dataTable2.Rows.Clear()

        col = New DataColumn
        ' Columns come in description/data pairs, A, B and C. The align helpers depend on this
        ' order, with even positions for descriptions and odd positions for values.
        col = New DataColumn("Descripción A", GetType(String))
        dataTable2.Columns.Add(col)
        col = New DataColumn("Datos A", GetType(String))
        dataTable2.Columns.Add(col)

        col = New DataColumn("Descripción B", GetType(String))
        dataTable2.Columns.Add(col)
        col = New DataColumn("Datos B", GetType(String))
        dataTable2.Columns.Add(col)

        col = New DataColumn("Descripción C", GetType(String))
        dataTable2.Columns.Add(col)
        col = New DataColumn("Datos C", GetType(String))
        dataTable2.Columns.Add(col)


        ' Rebinding after the schema change makes the grid pick up the new columns.
        UltraGrid2.DataSource = dataTable2
        UltraGrid2.DataBind()

        Panel3.Enabled = True
    End Sub
    ''' <summary>
    ''' Empties the detail grid and retitles its band for the current date, leaving the columns in
    ''' place.
    ''' </summary>
    Private Sub ClearGridSelectActivo()
        ' Rows.All returns an Object array, so it is cast to UltraGridRow() before every row is
        ' added to the selection.
        UltraGrid2.Selected.Rows.AddRange(CType(UltraGrid2.Rows.All, Infragistics.Win.UltraWinGrid.UltraGridRow()))
        ' Passing False skips the delete confirmation prompt. The rows are removed from the bound
        ' dataTable2.
        UltraGrid2.DeleteSelectedRows(False)
        With UltraGrid2.DisplayLayout.Bands(0)
            ' The caption is "Detalle de ", then valor, then ten spaces, then "Pagos de: " and
            ' FechaEnUso.
            .Header.Caption = "Detalle de " & valor & Space(10) & "Pagos de: " & FechaEnUso
            .Header.Appearance.TextHAlign = HAlign.Left
        End With
        Panel3.Enabled = True
    End Sub
    ''' <summary>
    ''' Formats only the active row, so the row to format must be the active one when this is
    ''' called, for example right after it is added. Description cells are left-aligned and data
    ''' cells right-aligned.
    ''' </summary>
    Private Sub AlignDetailGrid()
        With UltraGrid2
            .DisplayLayout.ActiveRow.Cells(0).Appearance.TextHAlign = HAlign.Left
            .DisplayLayout.ActiveRow.Cells(1).Appearance.TextHAlign = HAlign.Right
            .DisplayLayout.ActiveRow.Cells(2).Appearance.TextHAlign = HAlign.Left
            .DisplayLayout.ActiveRow.Cells(3).Appearance.TextHAlign = HAlign.Right
            .DisplayLayout.ActiveRow.Cells(4).Appearance.TextHAlign = HAlign.Left
            .DisplayLayout.ActiveRow.Cells(5).Appearance.TextHAlign = HAlign.Right
        End With
    End Sub

    ''' <summary>
    ''' Same as AlignDetailGrid except for the last data cell (index 5), which is left-aligned
    ''' instead of right-aligned.
    ''' </summary>
    Private Sub AlignDetailGrid2()
        With UltraGrid2
            .DisplayLayout.ActiveRow.Cells(0).Appearance.TextHAlign = HAlign.Left
            .DisplayLayout.ActiveRow.Cells(1).Appearance.TextHAlign = HAlign.Right
            .DisplayLayout.ActiveRow.Cells(2).Appearance.TextHAlign = HAlign.Left
            .DisplayLayout.ActiveRow.Cells(3).Appearance.TextHAlign = HAlign.Right
            .DisplayLayout.ActiveRow.Cells(4).Appearance.TextHAlign = HAlign.Left
            .DisplayLayout.ActiveRow.Cells(5).Appearance.TextHAlign = HAlign.Left
        End With
    End Sub
End Class
