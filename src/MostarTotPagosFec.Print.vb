Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win

Partial Public Class MostarTotPagosFec
    Inherits System.Windows.Forms.Form

    Private Sub Ug1_InitializePrintPreview(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CancelablePrintPreviewEventArgs) Handles ug1.InitializePrintPreview

        ' Opens the preview at 92% zoom.
        e.PrintPreviewSettings.Zoom = 0.92

        ' The preview and print handlers set their page settings separately, so a layout change
        ' has to be made in both. The top margin is 40 here but 25 in InitializePrint.
        e.PrintDocument.DefaultPageSettings.Landscape = True
        e.PrintDocument.DefaultPageSettings.Margins.Top = 40
        e.PrintDocument.DefaultPageSettings.Margins.Left = 25
        e.PrintDocument.DefaultPageSettings.Margins.Right = 40
        e.PrintDocument.DefaultPageSettings.Margins.Bottom = 40
        ' Sizes the preview dialog to the screen's working area, which excludes the taskbar, so it
        ' opens filling the usable screen.
        e.PrintPreviewSettings.DialogLeft = SystemInformation.WorkingArea.X
        e.PrintPreviewSettings.DialogTop = SystemInformation.WorkingArea.Y
        e.PrintPreviewSettings.DialogWidth = SystemInformation.WorkingArea.Width
        e.PrintPreviewSettings.DialogHeight = SystemInformation.WorkingArea.Height

        ' Scales the grid so all columns fit across a single page width, however many columns
        ' there are.
        e.DefaultLogicalPageLayoutInfo.FitWidthToPages = 1
        e.DefaultLogicalPageLayoutInfo.PageHeader = "MostarTotPagosFec"
        e.DefaultLogicalPageLayoutInfo.PageHeaderHeight = 25
        e.DefaultLogicalPageLayoutInfo.PageHeaderAppearance.FontData.SizeInPoints = 14
        e.DefaultLogicalPageLayoutInfo.PageHeaderAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        ' The <#> token is replaced with the current page number on each page.
        e.DefaultLogicalPageLayoutInfo.PageFooter = "Página <#>."
        e.DefaultLogicalPageLayoutInfo.PageFooterHeight = 40
        e.DefaultLogicalPageLayoutInfo.PageFooterAppearance.TextHAlign = Infragistics.Win.HAlign.Right
        e.DefaultLogicalPageLayoutInfo.PageFooterAppearance.FontData.Italic = Infragistics.Win.DefaultableBoolean.False
        e.DefaultLogicalPageLayoutInfo.PageFooterBorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        ' Both header background colors are transparent, so no shaded band is drawn behind the
        ' title.
        e.DefaultLogicalPageLayoutInfo.PageHeaderAppearance.BackColor = Color.Transparent
        e.DefaultLogicalPageLayoutInfo.PageHeaderAppearance.BackColor2 = Color.Transparent
        e.DefaultLogicalPageLayoutInfo.ClippingOverride = Infragistics.Win.UltraWinGrid.ClippingOverride.Yes
        e.PrintDocument.DocumentName = "MostarTotPagosFec"

    End Sub
    Private Sub UG1_InitializePrint(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CancelablePrintEventArgs) Handles ug1.InitializePrint

        e.PrintDocument.DocumentName = "MostarTotPagosFec"

        e.PrintDocument.DefaultPageSettings.Landscape = True
        e.PrintDocument.DefaultPageSettings.Margins.Top = 25
        e.PrintDocument.DefaultPageSettings.Margins.Left = 25
        e.PrintDocument.DefaultPageSettings.Margins.Right = 40
        e.PrintDocument.DefaultPageSettings.Margins.Bottom = 40

        e.DefaultLogicalPageLayoutInfo.FitWidthToPages = 1
        e.DefaultLogicalPageLayoutInfo.PageHeader = "MostarTotPagosFec"
        e.DefaultLogicalPageLayoutInfo.PageHeaderHeight = 25
        e.DefaultLogicalPageLayoutInfo.PageHeaderAppearance.FontData.SizeInPoints = 14
        e.DefaultLogicalPageLayoutInfo.PageHeaderAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        e.DefaultLogicalPageLayoutInfo.PageHeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        e.DefaultLogicalPageLayoutInfo.PageFooter = "Página <#>."
        e.DefaultLogicalPageLayoutInfo.PageFooterHeight = 40
        e.DefaultLogicalPageLayoutInfo.PageFooterAppearance.TextHAlign = Infragistics.Win.HAlign.Right
        ' Unlike the preview, the printed footer is italic, and the header gets a solid border.
        e.DefaultLogicalPageLayoutInfo.PageFooterAppearance.FontData.Italic = Infragistics.Win.DefaultableBoolean.True
        e.DefaultLogicalPageLayoutInfo.PageFooterBorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        e.DefaultLogicalPageLayoutInfo.ClippingOverride = Infragistics.Win.UltraWinGrid.ClippingOverride.Yes

        ' Reads the shared answer field that ub1_Click sets. Only the value 112 gives the coloured
        ' header with alternating row shading. Any other value, including the 121 or 131 that
        ' ub1_Click holds while PrintTotalesPorFecha runs, gives a black-on-transparent header
        ' with white cells.
        If answer <> 112 Then

            e.PrintLayout.Bands(0).Header.Appearance.BackColor = System.Drawing.Color.Transparent
            e.PrintLayout.Bands(0).Header.Appearance.ForeColor = System.Drawing.Color.Black
            e.PrintLayout.Bands(0).Override.CellAppearance.BackColor = System.Drawing.Color.White
        Else
            e.PrintLayout.Bands(0).Header.Appearance.BackColor = System.Drawing.Color.CornflowerBlue
            e.PrintLayout.Bands(0).Header.Appearance.ForeColor = System.Drawing.Color.White
            e.PrintLayout.Override.RowAppearance.BackColor = System.Drawing.Color.WhiteSmoke
            e.PrintLayout.Override.RowAlternateAppearance.BackColor = Color.FromArgb(254, 228, 209)

        End If

    End Sub

    Private Sub ck18_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ck18.Click
        ' While FlagStart is True the handler returns before changing Compdata, so nothing is
        ' saved or reloaded.
        If FlagStart = True Then
            Exit Sub
        End If

        If ck18.Checked = True Then
            Compdata.Mdesde = 1
        Else
            Compdata.Mdesde = 0
        End If
        ' The preference is saved before ShowStartGrid and ShowPagosFecha rebuild and refill the
        ' grid.
        CompdataXmlSaveNormal()
        ShowStartGrid()
        ShowPagosFecha()
        ' Focus returns to the grid so keyboard navigation continues there after the click.
        ug1.Focus()

    End Sub


    Private Sub ub1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ub1.Click


        ' Builds FontDef from the family name in Compdata.CkFuentes, with CkPitchs converted to
        ' Single as the size in points.
        FontDef = New Font(Compdata.CkFuentes, CSng(Compdata.CkPitchs))

        ' Setting 221 before the dialog means that if Imprimir leaves answer unchanged, the Else
        ' branch runs, nothing is printed, and answer is reset.
        answer = 221    '111 Cerrar // 121 grilla // 131 dataset

        FormToPrint = ""
        Imprimir.ShowDialog()

        If answer = 111 Then
            answer = 0
            ug1.Focus()

        Else
            ' Only 121 and 131 lead to printing. answer is cleared only after PrintTotalesPorFecha
            ' returns, so code it runs still sees 121 or 131.
            If answer = 121 Or answer = 131 Then PrintTotalesPorFecha()
            ' Resetting answer to 0 keeps a stale choice from affecting a later InitializePrint or
            ' dialog round.
            answer = 0
            ug1.Focus()
        End If

    End Sub
    Private Sub ub2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ub2.Click
        ' Closes the form; any unsaved state other than the saved checkbox preference is lost.
        Me.Close()
    End Sub

End Class
