Imports System.Data.OleDb
Imports Infragistics.Win.UltraWinEditors
Imports Gnostice.PDFOne
Imports Gnostice.PDFOne.PDFPrinter

Partial Public Class Informes
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

    ''' <summary>
    ''' Sets up the preview window and page layout before the preview opens. These settings are
    ''' separate from UG1_InitializePrint, so a layout change made for printing must be repeated
    ''' here. For example, the preview top margin is 40 with a plain footer, while direct printing
    ''' uses 25 with an italic footer.
    ''' </summary>
    Private Sub Ug1_InitializePrintPreview(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CancelablePrintPreviewEventArgs) _
        Handles ug1.InitializePrintPreview
        ' The preview opens at 92 percent, and the margins below are in hundredths of an inch, as
        ' PageSettings uses.
        e.PrintPreviewSettings.Zoom = 0.92                                      'zooma el documento
        e.PrintDocument.DefaultPageSettings.Landscape = True
        e.PrintDocument.DefaultPageSettings.Margins.Top = 40
        e.PrintDocument.DefaultPageSettings.Margins.Left = 25
        e.PrintDocument.DefaultPageSettings.Margins.Right = 40
        e.PrintDocument.DefaultPageSettings.Margins.Bottom = 40
        ' Taking left, top, width and height from SystemInformation.WorkingArea makes the preview
        ' dialog cover the screen minus the taskbar.
        e.PrintPreviewSettings.DialogLeft = SystemInformation.WorkingArea.X                        'Obtiene o establece la distancia del borde izquierdo de la pantalla al borde
        ' izquierdo de la ventana de vista previa.de impresión
        e.PrintPreviewSettings.DialogTop = SystemInformation.WorkingArea.Y
        'Obtiene o establece la distancia del borde superior de la pantalla al borde superior de la ventana de vista previa de impresión.
        e.PrintPreviewSettings.DialogWidth = SystemInformation.WorkingArea.Width
        'Obtiene o establece la anchura de la ventana de vista previa de impresión.
        e.PrintPreviewSettings.DialogHeight = SystemInformation.WorkingArea.Height
        'Obtiene o establece la altura de la ventana de vista previa de impresión.
        With e
            .DefaultLogicalPageLayoutInfo.FitWidthToPages = 1   'Hace que todas las columnas quepan en una página
            .DefaultLogicalPageLayoutInfo.PageHeader = "Informes"
            .DefaultLogicalPageLayoutInfo.PageHeaderHeight = 25
            .DefaultLogicalPageLayoutInfo.PageHeaderAppearance.FontData.SizeInPoints = 14
            .DefaultLogicalPageLayoutInfo.PageHeaderAppearance.TextHAlign = Infragistics.Win.HAlign.Center
            ' The <#> token is replaced by the page number on each page.
            .DefaultLogicalPageLayoutInfo.PageFooter = "Página <#>."
            .DefaultLogicalPageLayoutInfo.PageFooterHeight = 40
            .DefaultLogicalPageLayoutInfo.PageFooterAppearance.TextHAlign = Infragistics.Win.HAlign.Right
            .DefaultLogicalPageLayoutInfo.PageFooterAppearance.FontData.Italic = Infragistics.Win.DefaultableBoolean.False
            .DefaultLogicalPageLayoutInfo.PageFooterBorderStyle = Infragistics.Win.UIElementBorderStyle.None
            .DefaultLogicalPageLayoutInfo.PageHeaderAppearance.BackColor = Color.Transparent
            .DefaultLogicalPageLayoutInfo.PageHeaderAppearance.BackColor2 = Color.Transparent
            .DefaultLogicalPageLayoutInfo.ClippingOverride = Infragistics.Win.UltraWinGrid.ClippingOverride.Yes
            .PrintDocument.DocumentName = "Informes"
        End With
    End Sub
    ''' <summary>
    ''' Runs when ug1 prints without a preview. It applies the landscape layout, header and footer,
    ''' then picks band colors from the shared answer value.
    ''' </summary>
    Private Sub UG1_InitializePrint(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CancelablePrintEventArgs) _
        Handles ug1.InitializePrint
        e.PrintDocument.DocumentName = "Informes"
        e.PrintDocument.DefaultPageSettings.Landscape = True
        e.PrintDocument.DefaultPageSettings.Margins.Top = 25
        e.PrintDocument.DefaultPageSettings.Margins.Left = 25
        e.PrintDocument.DefaultPageSettings.Margins.Right = 40
        e.PrintDocument.DefaultPageSettings.Margins.Bottom = 40

        With e
            .DefaultLogicalPageLayoutInfo.FitWidthToPages = 1          'Hace que todas las columnas quepan en una página
            .DefaultLogicalPageLayoutInfo.PageHeader = "Informes"
            .DefaultLogicalPageLayoutInfo.PageHeaderHeight = 25
            .DefaultLogicalPageLayoutInfo.PageHeaderAppearance.FontData.SizeInPoints = 14
            .DefaultLogicalPageLayoutInfo.PageHeaderAppearance.TextHAlign = Infragistics.Win.HAlign.Center
            .DefaultLogicalPageLayoutInfo.PageHeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.None
            .DefaultLogicalPageLayoutInfo.PageFooter = "Página <#>."
            .DefaultLogicalPageLayoutInfo.PageFooterHeight = 40
            .DefaultLogicalPageLayoutInfo.PageFooterAppearance.TextHAlign = Infragistics.Win.HAlign.Right
            .DefaultLogicalPageLayoutInfo.PageFooterAppearance.FontData.Italic = Infragistics.Win.DefaultableBoolean.True
            .DefaultLogicalPageLayoutInfo.PageFooterBorderStyle = Infragistics.Win.UIElementBorderStyle.None
            .DefaultLogicalPageLayoutInfo.ClippingOverride = Infragistics.Win.UltraWinGrid.ClippingOverride.Yes
        End With

        ' Only answer 112 gets the CornflowerBlue header with WhiteSmoke rows alternating with a
        ' peach shade. Any other value, including the 0 that ub1_Click leaves behind, prints black
        ' header text on white cells.
        If answer <> 112 Then
            e.PrintLayout.Bands(0).Header.Appearance.BackColor = Color.Transparent
            e.PrintLayout.Bands(0).Header.Appearance.ForeColor = Color.Black
            e.PrintLayout.Bands(0).Override.CellAppearance.BackColor = Color.White
        Else
            e.PrintLayout.Bands(0).Header.Appearance.BackColor = Color.CornflowerBlue
            e.PrintLayout.Bands(0).Header.Appearance.ForeColor = Color.White
            ' The alternating row colors are set on PrintLayout.Override, so they apply to every
            ' band, whereas the other branch changes only band 0.
            e.PrintLayout.Override.RowAppearance.BackColor = Color.WhiteSmoke
            e.PrintLayout.Override.RowAlternateAppearance.BackColor = Color.FromArgb(254, 228, 209)
        End If
    End Sub
    ''' <summary>
    ''' Handles the menu path. VieneDelMenu applies the report preselected in FlagM, and disabling
    ''' the timer afterwards keeps later ticks from reapplying it over whatever the user picks next.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles Timer1.Tick
        VieneDelMenu()
        Timer1.Enabled = False
    End Sub
    ''' <summary>
    ''' Selects the report whose index is in FlagM. It checks the matching radio button so that
    ''' SelectReportToPrint later agrees with what ug1 shows, and sets CurrentInforme before calling
    ''' the Show routine.
    ''' </summary>
    Private Sub VieneDelMenu()                      '1 Detalle De Ckq De Emp
        FlagStart = True
        Panel1.Visible = False
        ' With FlagM at 100 no report is selected and ub1 is left as it was. Because of this early
        ' exit, FlagStart also stays True.
        If FlagM = 100 Then Exit Sub
        ub1.Visible = True
        ' FlagM does not follow the button order. For example, FlagM 4 checks rb06 and sets
        ' CurrentInforme 2, so printing later gets valz 6 and runs PrintInformePagosAdicGrid.
        Select Case FlagM
            Case 0
                rb01.Checked = True
                CurrentInforme = 0
                ShowCksGrid()
            Case 1
                rb05.Checked = True
                CurrentInforme = 1
                ShowPagosAdicGrid()
            Case 2
                rb03.Checked = True
                CurrentInforme = 3
                ShowPagosDedFijaGrid()
            Case 3
                rb04.Checked = True
                CurrentInforme = 4
                ShowPagosDedFijaGrid()
            Case 4           'PagosAdic
                rb06.Checked = True
                CurrentInforme = 2
                ShowPagosAdicGrid()
            Case 5
                rb02.Checked = True
                CurrentInforme = 5
                ShowPagosFecha()
            Case 6
                rb07.Checked = True
                CurrentInforme = 6
                ShowDatosPorContratados()
            Case 7
                rb08.Checked = True
                CurrentInforme = 7
                ShowHorasPorContratados()
        End Select
        ug1.Focus()
        FlagStart = False
    End Sub
    ''' <summary>
    ''' Every rbNN_Click handler follows the same pattern: set Panel1 visibility, set
    ''' CurrentInforme, then call the Show routine. CurrentInforme is set first so its value is
    ''' already in place when the routine runs.
    ''' </summary>
    Private Sub rb01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles rb01.Click 'Detalle De lo Pagado En Cheques A Empleados
        Panel1.Visible = False
        CurrentInforme = 0
        ShowCksGrid()
    End Sub
    Private Sub rb02_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles rb02.Click 'Pagos Por Fecha
        ' Only the payments-by-date choice shows Panel1; every other handler and VieneDelMenu hide
        ' it.
        Panel1.Visible = True
        CurrentInforme = 5
        ShowPagosFecha()
    End Sub
    Private Sub rb03_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles rb03.Click 'Ded Fijas De Pagos 
        Panel1.Visible = False
        CurrentInforme = 3
        ShowPagosDedFijaGrid()

    End Sub
    Private Sub rb04_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles rb04.Click 'Aportes De Pagos
        Panel1.Visible = False
        CurrentInforme = 4
        ' Calls the same routine as rb03; the only difference is CurrentInforme 4 instead of 3.
        ShowPagosDedFijaGrid()

    End Sub
    Private Sub rb05_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles rb05.Click 'Adicionales de Pagos
        Panel1.Visible = False
        CurrentInforme = 1
        ShowPagosAdicGrid()

    End Sub
    Private Sub rb06_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles rb06.Click 'Provisiones de Pagos
        Panel1.Visible = False
        CurrentInforme = 2
        ' Calls the same routine as rb05, with CurrentInforme 2 instead of 1.
        ShowPagosAdicGrid()

    End Sub
    Private Sub rb07_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles rb07.Click 'Días Por Emp
        Panel1.Visible = False
        CurrentInforme = 6
        ShowDatosPorContratados()

    End Sub

    Private Sub rb08_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles rb08.Click 'Días Por Horas Emp
        Panel1.Visible = False
        CurrentInforme = 7
        ShowHorasPorContratados()

    End Sub
    ''' <summary>
    ''' Turns the checked radio button into a print code equal to its suffix. It tests rb01 to rb08
    ''' in order and returns the first one checked, or 0 if none is, and ub1_Click prints nothing
    ''' for 0. Unlike CurrentInforme, rb02 gives 2 and rb06 gives 6.
    ''' </summary>
    Private Function SelectReportToPrint(ByVal valz) As Object
        If rb01.Checked = True Then
            Return 1
        ElseIf rb02.Checked = True Then
            Return 2
        ElseIf rb03.Checked = True Then
            Return 3
        ElseIf rb04.Checked = True Then
            Return 4
        ElseIf rb05.Checked = True Then
            Return 5
        ElseIf rb06.Checked = True Then
            Return 6
        ElseIf rb07.Checked = True Then
            Return 7
        ElseIf rb08.Checked = True Then
            Return 8
        Else
            Return 0
        End If
    End Function
    ''' <summary>
    ''' Prints the selected report through the Imprimir dialog. The shared values FormToPrint,
    ''' FontDef, answer and valor are set before ShowDialog, and answer is read back afterwards to
    ''' decide whether anything is printed.
    ''' </summary>
    Private Sub ub1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ub1.Click
        valz = SelectReportToPrint(valz)
        FormToPrint = "PrintChequesDePago"
        ' Builds FontDef from Compdata.CkFuentes, using CkPitchs converted to Single as the point
        ' size.
        FontDef = New Font(Compdata.CkFuentes, CSng(Compdata.CkPitchs))
        answer = 221
        valor = "Informe Escogido"
        Imprimir.ShowDialog()
        ' 111 skips printing, 121 or 131 dispatch on valz, and any other returned value also
        ' prints nothing. Both branches reset answer to 0, so later reads, such as the one in
        ' UG1_InitializePrint, do not see a stale value.
        If answer <> 111 Then
            If answer = 121 Or answer = 131 Then
                If valz = 1 Then
                    PrintInformeChequesPagos()
                End If
                If valz = 2 Then                            'pagosporfecha
                    PrintInformeTotalesPorFechas()
                End If
                ' Codes 3 and 4 share PrintInformeDedFijaGrid, and 5 and 6 share
                ' PrintInformePagosAdicGrid, mirroring the paired Show routines.
                If valz = 3 Then
                    PrintInformeDedFijaGrid()           'ded fijas de pagos
                End If
                If valz = 4 Then
                    PrintInformeDedFijaGrid()
                End If
                If valz = 5 Then
                    PrintInformePagosAdicGrid()
                End If
                If valz = 6 Then
                    PrintInformePagosAdicGrid()
                End If
                If valz = 7 Then
                    PrintInformeDatosPorContratados()
                End If
                If valz = 8 Then
                    PrintInformeHorasPorContratados()
                End If
            End If
            answer = 0
            ug1.Focus()
        Else
            answer = 0
            ug1.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Closes the form.
    ''' </summary>
    Private Sub ub2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ub2.Click
        Me.Close()
    End Sub
End Class
