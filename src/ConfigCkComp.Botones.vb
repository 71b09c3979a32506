Imports Gnostice.PDFOne
Imports Gnostice.PDFOne.PDFPrinter

Imports System.Text.Json.Serialization
Imports System.Text.Json
Imports System.Data.SqlClient

Partial Public Class ConfigCkComp
    Inherits System.Windows.Forms.Form



    ' Estructura para almacenar los datos del archivo
    Public Structure CkFileS
        Dim tPos As Integer     'Top del Campo
        Dim lPos As Integer     'Left del Campo
        Dim nCampo As String    'Nombre del Campo
        Dim EnQueParte As Integer  '1=Superior, 2=Talon1, 3=Talon2
        Dim Widt As Integer    'Ancho ajustado de cada campo impreso
    End Structure
    ' Declarar un arreglo de labels (o usar una lista)

    Private Sub ReSize1_PreResize(ByVal ControlName As String, ByVal ControlType As String, ByRef NewTop As Integer, ByRef NewLeft As Integer, ByRef NewWidth As Integer, ByRef NewHeight As Integer, ByRef NewFontSize As Single, ByRef IgnoreControl As Boolean, ByVal CurrentControl As System.Windows.Forms.Control) Handles ReSize1.PreResize
        ' The resizer skips these two panels, so they keep their designed size and position when
        ' the form is resized.
        If ControlName = "PanelTVis" Then
            IgnoreControl = True
        End If
        If ControlName = "PanelTcVis" Then
            IgnoreControl = True
        End If

    End Sub
    'CAMPOS CK
    Private Sub ub1_Click(sender As Object, e As EventArgs) Handles ub1.Click
        ' FlagStart is True only while ub8 swaps between check and voucher mode. This guard drops
        ' clicks that arrive during that swap.
        If FlagStart = True Then Exit Sub
        LoadDefaultCkConfDRATAVIO()
        Flg2 = True
    End Sub

    Private Sub ub2_Click(sender As Object, e As EventArgs) Handles ub2.Click
        If FlagStart = True Then Exit Sub
        ' The screen is cleared before saving, so the user check layout is saved as the cleared
        ' layout.
        LimpiarPantalla()
        SaveCkUsuario()
    End Sub
    Private Sub ub3_Click(sender As Object, e As EventArgs) Handles ub3.Click
        valor = "Preview del Cheque Configurado"
        ' The layout is saved before the preview, so the test print reflects what is on screen.
        ' FormToPrint tells Imprimir which test page to produce.
        SaveCkUsuario()
        FontDef = New System.Drawing.Font(Compdata.CkFuentes, CSng(Compdata.CkPitchs))
        FormToPrint = "PrintPruebaCk"
        Imprimir.ShowDialog()
    End Sub

    Private Sub ub4_Click(sender As Object, e As EventArgs) Handles ub4.Click
        ' The demo check comes before the file check, so demo installations are never told whether
        ' a default file exists.
        If Demo = "Si" Then
            DemoMensaje2()
            Exit Sub
        End If
        If Not System.IO.File.Exists(AppDir & "CkDefault.sppr") Then
            MsgId = "NoDefaultExist"
            ErrMsgDialog.ShowDialog()
            Exit Sub
        Else
            MsgId = "TraerDefault"
            ErrMsgDialog.ShowDialog()
            ' An answer of 1 from the TraerDefault dialog ends the handler without loading,
            ' leaving the current layout unchanged.
            If answer = 1 Then
                Me.Refresh()
                Exit Sub
            End If
            LoadDefaultCkConf()
            Me.Refresh()
        End If

    End Sub

    Private Sub ub5_Click(sender As Object, e As EventArgs) Handles ub5.Click
        If FlagStart = True Then Exit Sub
        ' The Flg2 check runs before the demo check. A demo user with nothing loaded from the
        ' factory layout therefore sees NothingOnTemp rather than the demo message.
        If Flg2 = False Then
            MsgId = "NothingOnTemp"
            ErrMsgDialog.ShowDialog()
            Exit Sub
        ElseIf Demo = "Si" Then
            DemoMensaje2()
            Exit Sub
        End If
        SaveCkUsuario()
        cb1.Checked = False
        MsgId = "ConfCKDone"
        ErrMsgDialog.ShowDialog()
        Flg2 = False
    End Sub

    Private Sub ub6_Click(sender As Object, e As EventArgs) Handles ub6.Click
        dlg.Font = CkFont
        If dlg.ShowDialog() <> Windows.Forms.DialogResult.OK Then
            Exit Sub
        Else
            Compdata.CkFuentes = dlg.Font.Name
            ' CInt rounds to the nearest integer with ties to even: a size of 9.75 is stored as 10
            ' and 10.5 as 10.
            Compdata.CkPitchs = CInt(dlg.Font.Size)
            CompdataXmlSaveNormal()
            GetFuenteCks()
            ' The loop below assigns CkFont only after GetFuenteCks and LoadCKCamposConf have run,
            ' so the labels get whatever font those calls leave in CkFont.
            LoadCKCamposConf()
            For i = 0 To 138 Step 1
                lbNuev(i).Font = CkFont
                lbTal1(i).Font = CkFont
                lbTal2(i).Font = CkFont
            Next
        End If
    End Sub

    Private Sub ub7_Click(sender As Object, e As EventArgs) Handles ub7.Click

        Dim Var0 As Integer

        For Var0 = 0 To 138

            ' Check-face labels return to a pale green, and stub labels to white. The three Ifs
            ' run in order, so focus ends on the last visible panel among PanelCk, PanelTal1 and
            ' PanelTal2.
            lbNuev(Var0).BackColor = System.Drawing.Color.FromArgb(&HE1, &HFD, &HD0)
            lbTal1(Var0).BackColor = Color.White
            lbTal2(Var0).BackColor = Color.White
            If PanelCk.Visible = True Then
                PanelCk.Focus()
            End If
            If PanelTal1.Visible = True Then
                PanelTal1.Focus()
            End If
            If PanelTal2.Visible = True Then
                PanelTal2.Focus()
            End If
        Next

        SetCkCmdOn()

    End Sub

    Private Sub ub8_Click(sender As Object, e As EventArgs) Handles ub8.Click
        ' FlagStart stays True for the whole swap. Handlers that test it therefore ignore events
        ' raised by the changes below, such as setting rbc1.Checked.
        FlagStart = True
        ' The button caption decides the mode, and the caption is then switched to the other mode.
        ' The button always names the mode it will open next. cuy is 0 for checks and 1 for
        ' vouchers.
        If sender.text = "Configurar Cheques" Then
            cuy = 0
            Ln = 0
            Lm = 0
            Lz = 0
            ub8.Text = "Configurar Comprobantes"
            rbc1.Checked = True
            LimpiarPantalla()
            PanelMainComprobantes.Visible = False
            PanelMainCKs.Visible = True
            PanelMainCKs.BringToFront()
            ' The field configuration is loaded before the saved check layout is applied to the
            ' labels.
            LoadCKCamposConf()
            LoadSavedCheck()
            ' ub17 is brought forward again so the close button stays above the panel that was
            ' just shown.
            ub17.BringToFront()
            ListBox1.Focus()
        Else
            cuy = 1
            Ln = 0
            ub8.Text = "Configurar Cheques"
            LimpiarPantalla()
            PanelMainCKs.Visible = False
            PanelMainComprobantes.Visible = True
            PanelMainComprobantes.BringToFront()
            LoadComprobanteCamposConf()
            LoadSavedComprobante()
            ub17.BringToFront()
            ListBox2.Focus()
        End If
        FlagStart = False
    End Sub
    'CAMPOS COMPROBANTE
    Private Sub ub10_Click(sender As Object, e As EventArgs) Handles ub10.Click
        dlg.Font = ComproFont
        If dlg.ShowDialog() <> Windows.Forms.DialogResult.OK Then
            Exit Sub
        Else
            Compdata.ComproFuentes = dlg.Font.Name
            ' As with checks, a fractional size is rounded to an integer: 11.5 becomes 12.
            Compdata.ComproPitchs = CInt(dlg.Font.Size)
            CompdataXmlSaveNormal()
            GetFuenteComprobantes()
            LoadComprobanteCamposConf()
            ' Only the single voucher label array is refreshed here, again across all 139 indices.
            For i = 0 To 138 Step 1
                lbCom(i).Font = ComproFont
            Next
        End If
    End Sub

    Private Sub ub11_Click(sender As Object, e As EventArgs) Handles ub11.Click
        If FlagStart = True Then Exit Sub
        ' Unlike ub1, this sets no flag, and ub15 saves without requiring one.
        LoadDefaultComproConfDRATAVIO()
    End Sub

    Private Sub ub12_Click(sender As Object, e As EventArgs) Handles ub12.Click
        If Demo = "Si" Then
            DemoMensaje2()
            Exit Sub
        End If
        If Not System.IO.File.Exists(AppDir & "ComproDefault.sppr") Then
            MsgId = "NoDefaultExist"
            ErrMsgDialog.ShowDialog()
            Exit Sub
        Else
            MsgId = "TraerDefault"
            ErrMsgDialog.ShowDialog()
            If answer = 1 Then
                Me.Refresh()
                Exit Sub
            End If
            LoadDefaultComproConf()
            Me.Refresh()
        End If
    End Sub
    Private Sub ub13_Click(sender As Object, e As EventArgs) Handles ub13.Click
        valor = "Preview del Comprobante Configurado"
        SaveComproUsuario()
        ' The font for the voucher preview is rebuilt from the stored name and integer size, just
        ' after the current layout is saved.
        FontDef = New System.Drawing.Font(Compdata.ComproFuentes, CSng(Compdata.ComproPitchs))
        FormToPrint = "PrintPruebaCompro"
        Imprimir.ShowDialog()
    End Sub


    Private Sub ub14_Click(sender As Object, e As EventArgs) Handles ub14.Click
        If FlagStart = True Then Exit Sub
        ' This only clears the screen. Nothing is saved until ub15 is clicked.
        LimpiarPantalla()
    End Sub

    Private Sub ub15_Click(sender As Object, e As EventArgs) Handles ub15.Click
        If FlagStart = True Then Exit Sub
        If Demo = "Si" Then
            ' Here the demo check runs before any save, and it uses DemoMensaje instead of the
            ' DemoMensaje2 used by the other handlers.
            DemoMensaje()
            Exit Sub
        End If
        SaveComproUsuario()
        ' Unchecking cb2 after a save matches ub5, which unchecks cb1 for checks.
        cb2.Checked = False
        MsgId = "ConfComproDone"
        ErrMsgDialog.ShowDialog()
    End Sub

    Private Sub ub16_Click(sender As Object, e As EventArgs) Handles ub16.Click

        Dim Var0 As Integer

        For Var0 = 0 To 138

            'Selecciona el Label
            lbCom(Var0).BackColor = Color.Beige
            ' Focus goes back to PanelCompr on every pass. Only the last call matters, leaving the
            ' voucher panel focused.
            PanelCompr.Focus()
        Next
        ' The three pmr values are zeroed after the labels are reset, before SetComprCmdOn runs.
        pmrO = 0
        pmrL = 0
        pmrT = 0
        SetComprCmdOn()
    End Sub

    Private Sub ub17_Click(sender As Object, e As EventArgs) Handles ub17.Click
        Me.Close()
    End Sub

End Class
