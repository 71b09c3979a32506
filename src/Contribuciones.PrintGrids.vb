Imports Infragistics.Win.UltraWinGrid
Imports Gnostice.PDFOne
Imports Gnostice.PDFOne.PDFPrinter
Partial Public Class Contribuciones
    Inherits System.Windows.Forms.Form

    'Variables para controlar comboboxes
    ''' <summary>
    ''' Runs before ug1's print preview opens. It sizes the preview dialog to the screen's working
    ''' area (the desktop minus the taskbar) at 92% zoom, and it prints landscape with a fixed
    ''' "Totales" header and a page-number footer.
    ''' </summary>
    Private Sub ug1_InitializePrintPreview(sender As Object, e As CancelablePrintPreviewEventArgs) Handles ug1.InitializePrintPreview
        e.PrintPreviewSettings.Zoom = 0.92
        e.PrintDocument.DefaultPageSettings.Landscape = True
        ' Margins are in hundredths of an inch, so 40 is 0.4 in and 25 is 0.25 in; the preview
        ' uses a 40 top margin, while ug1_InitializePrint uses 25.
        e.PrintDocument.DefaultPageSettings.Margins.Top = 40
        e.PrintDocument.DefaultPageSettings.Margins.Left = 25
        e.PrintDocument.DefaultPageSettings.Margins.Right = 40
        e.PrintDocument.DefaultPageSettings.Margins.Bottom = 40
        e.PrintPreviewSettings.DialogLeft = SystemInformation.WorkingArea.X
        e.PrintPreviewSettings.DialogTop = SystemInformation.WorkingArea.Y
        e.PrintPreviewSettings.DialogWidth = SystemInformation.WorkingArea.Width
        e.PrintPreviewSettings.DialogHeight = SystemInformation.WorkingArea.Height
        ' Scales the grid so that all its columns fit across one page width however many columns
        ' there are; rows still flow onto further pages.
        e.DefaultLogicalPageLayoutInfo.FitWidthToPages = 1
        e.DefaultLogicalPageLayoutInfo.PageHeader = "Totales"
        e.DefaultLogicalPageLayoutInfo.PageHeaderHeight = 25
        e.DefaultLogicalPageLayoutInfo.PageHeaderAppearance.FontData.SizeInPoints = 14
        e.DefaultLogicalPageLayoutInfo.PageHeaderAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        ' The <#> token is replaced by the grid's print engine with the current page number, so
        ' page 3 prints "Página 3.".
        e.DefaultLogicalPageLayoutInfo.PageFooter = "Página <#>."
        e.DefaultLogicalPageLayoutInfo.PageFooterHeight = 40
        e.DefaultLogicalPageLayoutInfo.PageFooterAppearance.TextHAlign = Infragistics.Win.HAlign.Right
        e.DefaultLogicalPageLayoutInfo.PageFooterAppearance.FontData.Italic = Infragistics.Win.DefaultableBoolean.False
        e.DefaultLogicalPageLayoutInfo.PageFooterBorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        ' Both gradient colors are made transparent so the header band prints with no fill.
        e.DefaultLogicalPageLayoutInfo.PageHeaderAppearance.BackColor = Color.Transparent
        e.DefaultLogicalPageLayoutInfo.PageHeaderAppearance.BackColor2 = Color.Transparent
        e.DefaultLogicalPageLayoutInfo.ClippingOverride = Infragistics.Win.UltraWinGrid.ClippingOverride.Yes
        e.PrintDocument.DocumentName = "Totales"
    End Sub
    ''' <summary>
    ''' Runs before ug1 prints directly without a preview. It repeats the preview's page setup but
    ''' adds a solid header border and an italic footer, and it chooses the band colors from the
    ''' value of answer.
    ''' </summary>
    Private Sub ug1_InitializePrint(sender As Object, e As CancelablePrintEventArgs) Handles ug1.InitializePrint
        e.PrintDocument.DocumentName = "Totales"
        e.PrintDocument.DefaultPageSettings.Landscape = True
        e.PrintDocument.DefaultPageSettings.Margins.Top = 25
        e.PrintDocument.DefaultPageSettings.Margins.Left = 25
        e.PrintDocument.DefaultPageSettings.Margins.Right = 40
        e.PrintDocument.DefaultPageSettings.Margins.Bottom = 40
        e.DefaultLogicalPageLayoutInfo.FitWidthToPages = 1
        e.DefaultLogicalPageLayoutInfo.PageHeader = "Totales"
        e.DefaultLogicalPageLayoutInfo.PageHeaderHeight = 25
        e.DefaultLogicalPageLayoutInfo.PageHeaderAppearance.FontData.SizeInPoints = 14
        e.DefaultLogicalPageLayoutInfo.PageHeaderAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        e.DefaultLogicalPageLayoutInfo.PageHeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        e.DefaultLogicalPageLayoutInfo.PageFooter = "Página <#>."
        e.DefaultLogicalPageLayoutInfo.PageFooterHeight = 40
        e.DefaultLogicalPageLayoutInfo.PageFooterAppearance.TextHAlign = Infragistics.Win.HAlign.Right
        e.DefaultLogicalPageLayoutInfo.PageFooterAppearance.FontData.Italic = Infragistics.Win.DefaultableBoolean.True
        e.DefaultLogicalPageLayoutInfo.PageFooterBorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        e.DefaultLogicalPageLayoutInfo.ClippingOverride = Infragistics.Win.UltraWinGrid.ClippingOverride.Yes
        ' When answer is anything other than 112, the header and cells print black on white; only
        ' 112 gives the colored header and the alternating row colors.
        If answer <> 112 Then
            e.PrintLayout.Bands(0).Header.Appearance.BackColor = Color.Transparent
            e.PrintLayout.Bands(0).Header.Appearance.ForeColor = Color.Black
            e.PrintLayout.Bands(0).Override.CellAppearance.BackColor = Color.White
        Else
            e.PrintLayout.Bands(0).Header.Appearance.BackColor = Color.CornflowerBlue
            e.PrintLayout.Bands(0).Header.Appearance.ForeColor = Color.White
            ' These colors are set on the print layout only, so the on-screen grid keeps its own
            ' appearance.
            e.PrintLayout.Override.RowAppearance.BackColor = Color.WhiteSmoke
            e.PrintLayout.Override.RowAlternateAppearance.BackColor = Color.FromArgb(254, 228, 209)
        End If
    End Sub
    ''' <summary>
    ''' Fires once per row as rows are created or refreshed. FoUso selects the layout: 0 is the
    ''' general summary, 1 is the monthly report, and any other value leaves rows unstyled. Column
    ''' widths and alignment are band-wide, so every row reapplies the same values, while the Khaki
    ''' highlight applies only to the current row.
    ''' </summary>
    Private Sub ug1_InitializeRow(sender As Object, e As InitializeRowEventArgs) Handles ug1.InitializeRow
        'Apariencia para reporte general
        If FoUso = 0 Then
            ' The empty Catch swallows any error, such as a missing DESCRIPCION column or a failed
            ' cell comparison, so that row simply keeps its default look and the grid still loads.
            Try
                With ug1.DisplayLayout.Bands(0)
                    .Columns(0).Width = 210
                    .Columns(0).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
                    .Columns(1).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
                    .Columns(2).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
                    ' Exact text matches: a total row whose description differs in spelling or
                    ' capitalization is not highlighted.
                    If e.Row.Cells("DESCRIPCION").Value = "Total de Pagos" Then e.Row.Appearance.BackColor = Color.Khaki
                    If e.Row.Cells("DESCRIPCION").Value = "Total más Pago Adicional" Then e.Row.Appearance.BackColor = Color.Khaki
                    If e.Row.Cells("DESCRIPCION").Value = "Total Menos Ded Fija" Then e.Row.Appearance.BackColor = Color.Khaki

                End With
            Catch
            End Try
        End If
        'Apariencia para reporte Mensual
        If FoUso = 1 Then
            ' Same silent-failure pattern as the general layout; here the key column is MES.
            Try
                With ug1.DisplayLayout.Bands(0)
                    .Columns(0).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
                    .Columns(1).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
                    .Columns(2).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
                    .Columns(0).Width = 150
                    .Columns(1).Width = 180
                    ' Only the year-total row is highlighted; the month rows keep the default
                    ' color.
                    If e.Row.Cells("MES").Value = "TOTAL DEL AÑO" Then e.Row.Appearance.BackColor = Color.Khaki
                End With
            Catch
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Runs before ug2 prints directly. The page setup matches ug1's print, but no header text is
    ''' assigned here, only the header's height, font and border; the preview handler below supplies
    ''' UC(0) as the header.
    ''' </summary>
    Private Sub ug7_InitializePrint(sender As Object, e As CancelablePrintEventArgs) Handles ug2.InitializePrint
        e.PrintDocument.DefaultPageSettings.Landscape = True
        e.PrintDocument.DefaultPageSettings.Margins.Top = 25
        e.PrintDocument.DefaultPageSettings.Margins.Left = 25
        e.PrintDocument.DefaultPageSettings.Margins.Right = 40
        e.PrintDocument.DefaultPageSettings.Margins.Bottom = 40
        e.DefaultLogicalPageLayoutInfo.FitWidthToPages = 1
        e.DefaultLogicalPageLayoutInfo.PageHeaderHeight = 25
        e.DefaultLogicalPageLayoutInfo.PageHeaderAppearance.FontData.SizeInPoints = 14
        e.DefaultLogicalPageLayoutInfo.PageHeaderAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        e.DefaultLogicalPageLayoutInfo.PageHeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        e.DefaultLogicalPageLayoutInfo.PageFooter = "Página <#>."
        e.DefaultLogicalPageLayoutInfo.PageFooterHeight = 40
        e.DefaultLogicalPageLayoutInfo.PageFooterAppearance.TextHAlign = Infragistics.Win.HAlign.Right
        e.DefaultLogicalPageLayoutInfo.PageFooterAppearance.FontData.Italic = Infragistics.Win.DefaultableBoolean.True
        e.DefaultLogicalPageLayoutInfo.PageFooterBorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        e.DefaultLogicalPageLayoutInfo.ClippingOverride = Infragistics.Win.UltraWinGrid.ClippingOverride.Yes
    End Sub
    ''' <summary>
    ''' Preview setup for ug2, the same as ug1's preview except that the header text is UC(0) rather
    ''' than a fixed title.
    ''' </summary>
    Private Sub ug7_InitializePrintPreview(sender As Object, e As CancelablePrintPreviewEventArgs) Handles ug2.InitializePrintPreview
        e.PrintPreviewSettings.Zoom = 0.92
        e.PrintDocument.DefaultPageSettings.Landscape = True
        e.PrintDocument.DefaultPageSettings.Margins.Top = 40
        e.PrintDocument.DefaultPageSettings.Margins.Left = 25
        e.PrintDocument.DefaultPageSettings.Margins.Right = 40
        e.PrintDocument.DefaultPageSettings.Margins.Bottom = 40
        e.PrintPreviewSettings.DialogLeft = SystemInformation.WorkingArea.X
        e.PrintPreviewSettings.DialogTop = SystemInformation.WorkingArea.Y
        e.PrintPreviewSettings.DialogWidth = SystemInformation.WorkingArea.Width
        e.PrintPreviewSettings.DialogHeight = SystemInformation.WorkingArea.Height
        e.DefaultLogicalPageLayoutInfo.FitWidthToPages = 1
        ' UC must hold at least one element when the preview opens, or indexing it throws.
        e.DefaultLogicalPageLayoutInfo.PageHeader = UC(0)
        e.DefaultLogicalPageLayoutInfo.PageHeaderHeight = 25
        e.DefaultLogicalPageLayoutInfo.PageHeaderAppearance.FontData.SizeInPoints = 14
        e.DefaultLogicalPageLayoutInfo.PageHeaderAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        e.DefaultLogicalPageLayoutInfo.PageFooter = "Página <#>."
        e.DefaultLogicalPageLayoutInfo.PageFooterHeight = 40
        e.DefaultLogicalPageLayoutInfo.PageFooterAppearance.TextHAlign = Infragistics.Win.HAlign.Right
        e.DefaultLogicalPageLayoutInfo.PageFooterAppearance.FontData.Italic = Infragistics.Win.DefaultableBoolean.False
        e.DefaultLogicalPageLayoutInfo.PageFooterBorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        e.DefaultLogicalPageLayoutInfo.PageHeaderAppearance.BackColor = Color.Transparent
        e.DefaultLogicalPageLayoutInfo.PageHeaderAppearance.BackColor2 = Color.Transparent
        e.DefaultLogicalPageLayoutInfo.ClippingOverride = Infragistics.Win.UltraWinGrid.ClippingOverride.Yes
    End Sub
    ''' <summary>
    ''' Lays out ten columns: column 0 is a wide name column, column 1 is centered, then four pairs
    ''' of a right-aligned 40-wide column and a left-aligned 80-wide column. There is no Try here,
    ''' so a grid with fewer than ten columns or without a "Nombre" column throws on every row.
    ''' </summary>
    Private Sub ug7_InitializeRow(sender As Object, e As InitializeRowEventArgs) Handles ug2.InitializeRow
        With ug2.DisplayLayout.Bands(0)
            .Columns(0).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
            .Columns(0).Width = 120
            .Columns(1).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
            .Columns(1).Width = 50
            .Columns(2).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
            .Columns(2).Width = 40
            .Columns(3).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
            .Columns(3).Width = 80
            .Columns(4).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
            .Columns(4).Width = 40
            .Columns(5).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
            .Columns(5).Width = 80
            .Columns(6).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
            .Columns(6).Width = 40
            .Columns(7).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
            .Columns(7).Width = 80
            .Columns(8).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
            .Columns(8).Width = 40
            .Columns(9).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
            .Columns(9).Width = 80
            ' Compares the cell's displayed Text rather than its Value, so a null name compares as
            ' an empty string instead of failing.
            If e.Row.Cells("Nombre").Text = "TOTALES" Then e.Row.Appearance.BackColor = Color.Khaki
        End With
    End Sub
    ''' <summary>
    ''' Rebuilds Nbre with the fixed list of row labels for the report. New String(50) creates
    ''' indexes 0 to 50, which is exactly 51 slots, and the list fills all of them, so adding a
    ''' label without enlarging the array throws IndexOutOfRangeException.
    ''' </summary>
    Private Sub NbreArray()
        Nbre = New String(50) {}
        Dim a As Byte = 0
        ' Index 0 is the heading label; indexes 1 to 37 are the payment categories and 38 is their
        ' total.
        Nbre(a) = "Descripción"
        a += 1
        Nbre(a) = "Total Subcontratados"
        a += 1
        Nbre(a) = "Servicios Prestados"
        a += 1
        Nbre(a) = "Servicios Prest. Corp"
        a += 1
        Nbre(a) = "Comisiones"
        a += 1
        Nbre(a) = "Rentas"
        a += 1
        Nbre(a) = "Dividendos"
        a += 1
        Nbre(a) = "Dist.de Sociedades"
        a += 1
        Nbre(a) = "Otros Pagos"
        a += 1
        Nbre(a) = "Redito Bruto"
        a += 1
        Nbre(a) = "Pagos Indemnización"
        a += 1
        Nbre(a) = "Venta de Propiedades"
        a += 1
        ' Position matters: each label's index is fixed by its order here, so inserting one shifts
        ' every later index by one.
        Nbre(a) = "Regalías"
        a += 1
        Nbre(a) = "Salarios Jornales"
        a += 1
        Nbre(a) = "Espectáculos"
        a += 1
        Nbre(a) = "Regalías Ley 135"
        a += 1
        Nbre(a) = "Intereses Ley 1023.05"
        a += 1
        Nbre(a) = "Intereses Ley 1023.04"
        a += 1
        Nbre(a) = "Div Fomento Ley 8"
        a += 1
        Nbre(a) = "Dist Plan Pensiones"
        a += 1
        Nbre(a) = "Remuneración Eq. Dep"
        a += 1
        Nbre(a) = "Prima Seguro"
        a += 1
        Nbre(a) = "Telecomunicaciones"
        a += 1
        Nbre(a) = "Anuncios"
        a += 1
        Nbre(a) = "Energía Eléctrica"
        a += 1
        Nbre(a) = "Agua y Alcantarillado"
        a += 1
        Nbre(a) = "Cuotas de Colegiación"
        a += 1
        Nbre(a) = "Educación Cont. Prof y Oficina"
        a += 1
        Nbre(a) = "Mantenimiento Asoc Condominios"
        a += 1
        Nbre(a) = "Div bajo Ley 14-2017"
        a += 1
        Nbre(a) = "Div Sujetos al 15%"
        a += 1
        Nbre(a) = "Pago Contratista Independiente"
        a += 1
        Nbre(a) = "Div Tasa Prefe. Esp(480.6B)"
        a += 1
        Nbre(a) = "Div Tasa Prefe. Esp(480.6C)"
        a += 1
        Nbre(a) = "Div No Suj Retención en PR"
        a += 1
        Nbre(a) = "Div No Suj Reten Fuera PR"
        a += 1
        Nbre(a) = "Otros Intereses"
        a += 1
        Nbre(a) = "Herramientas Virt y Tecno"
        a += 1
        Nbre(a) = "Total de Pagos"
        a += 1
        ' Indexes 39 to 42 are the four additional payments, 43 is their subtotal and 44 is the
        ' grand total including them.
        Nbre(a) = "Pago Adicional 1"
        a += 1
        Nbre(a) = "Pago Adicional 2"
        a += 1
        Nbre(a) = "Pago Adicional 3"
        a += 1
        Nbre(a) = "Pago Adicional 4"
        a += 1
        Nbre(a) = "Total Pagos Adicionales"
        a += 1
        Nbre(a) = "Total Más Pagos Adicionales"
        a += 1
        ' Indexes 45 to 48 are the four fixed deductions, 49 is their subtotal and 50, the last
        ' slot, is the total after deductions.
        Nbre(a) = "Deducción Fija 1"
        a += 1
        Nbre(a) = "Deducción Fija 2"
        a += 1
        Nbre(a) = "Deducción Fija 3"
        a += 1
        Nbre(a) = "Deducción Fija 4"
        a += 1
        Nbre(a) = "Total Deducción Fija"
        a += 1
        Nbre(a) = "Total Menos Ded Fija"
    End Sub
    ''' <summary>
    ''' Starts the monthly withholding report directly, with no check of the chosen months.
    ''' </summary>
    Private Sub ub40_Click(sender As Object, e As EventArgs) Handles ub40.Click
        ProcesarRetencionMensual()
    End Sub
    ''' <summary>
    ''' Runs the deductions report only when both MC and MT are nonzero; a zero in either means a
    ''' month is not chosen yet, so it shows the "EscojaMeses" message through ErrMsgDialog and
    ''' stops. Or evaluates both operands, which is harmless since both are plain fields.
    ''' </summary>
    Private Sub Ub41_Click(sender As Object, e As EventArgs) Handles ub41.Click
        If MC = 0 Or MT = 0 Then
            MsgId = "EscojaMeses"
            My.Forms.ErrMsgDialog.ShowDialog()
        Else
            ' ComboBox1 is disabled, and FormToPrint is set to "PrintDedMensuales", before
            ' ProcesarInformeDeducciones runs, so both are already in place while the report is
            ' built; nothing in this method enables the combo box again.
            ComboBox1.Enabled = False
            FormToPrint = "PrintDedMensuales"
            ProcesarInformeDeducciones()
        End If
    End Sub
End Class
