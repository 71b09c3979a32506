Imports System.Data.SqlClient
Imports System.Data.SqlServerCe

Partial Public Class Pagos
    Inherits System.Windows.Forms.Form

    Private Sub ub4_Click(sender As Object, e As EventArgs) Handles ub4.Click
        If FlagStart Then Exit Sub
        FlagStart = True
        Dim Loc As Int16
        ' The previously locked provider is released before add mode starts, so only one code is
        ' held at a time.
        If CodigoEnUso <> "" Then
            UnlockContratado(CodigoEnUso)
            CodigoEnUso = ""
        End If
        CheckCbox()
        ' An answer of 127 after CheckCbox stops the handler before any screen state changes.
        If answer = 127 Then
            FlagStart = False
            Exit Sub
        End If
        ResetPorcPrefEsp()
        ModoEntry = 1
        i2 = 0
        lbCodigos.Items.Clear()
        lbCodigos.Height = 500
        SetDisableUpButtons()
        CleanScr()
        lbCodigos.BringToFront()
        tbCodigo.Enabled = True

        ' i2 runs in step with i and copies each active provider from ConActiveList into the list
        ' box in order.
        For i = 0 To TotEmpActive - 1
            lbCodigos.Items.Add(ConActiveList(i2))
            i2 = i2 + 1
        Next
        Loc = 10

        If TotEmpActive = 0 Then
            TotEmpActive = 0
            FlagStart = False
        Else
            ' The list is sized to its contents: one item gives a height of lh plus Loc, otherwise
            ' count times lh plus Loc. For example, if lh were 20, 5 items would give 110. The result is
            ' capped at 500.
            If (lbCodigos.Items.Count - 1) > -1 Then
                b = lbCodigos.Items(0).ToString
                Call ResizelbDepList(b)
                b = lbCodigos.Items.Count.ToString
                ' b holds the count as a string and is converted back for this comparison.
                If b = 1 Then
                    lbCodigos.Height = lh + Loc
                Else
                    lbCodigos.Height = CDbl(b) * lh + Loc
                End If
                If lbCodigos.Height > 500 Then lbCodigos.Height = 500
            End If
            lbCodigos.Visible = True
            tbCodigo.Focus()
            FlagStart = False
        End If
    End Sub

    Private Sub ub5_Click(sender As Object, e As EventArgs) Handles ub5.Click
        If FlagStart Then Exit Sub
        If CodigoEnUso <> "" Then
            UnlockContratado(CodigoEnUso)
            CodigoEnUso = ""
        End If
        CheckCbox()
        If answer = 127 Then Exit Sub
        ModoEntry = 2
        ResetPorcPrefEsp()
        Call GetPagosExistentes()
    End Sub

    Private Sub ub6_Click(sender As Object, e As EventArgs) Handles ub6.Click
        If FlagStart Then Exit Sub
        If CodigoEnUso <> "" Then
            UnlockContratado(CodigoEnUso)
            CodigoEnUso = ""
        End If
        CheckCbox()
        If answer = 127 Then Exit Sub
        ModoEntry = 3
        Call GetPagosExistentes()
    End Sub

    Private Sub ub7_Click(sender As Object, e As EventArgs) Handles ub7.Click
        If FlagStart Then Exit Sub
        ' If any of tbP02 to tbP09 is visible, the withholding check below is skipped entirely.
        If tbP02.Visible = True Or tbP03.Visible = True Or tbP04.Visible = True Or tbP05.Visible = True Or _
            tbP06.Visible = True Or tbP07.Visible = True Or tbP08.Visible = True Or tbP09.Visible = True Then
        ElseIf CDbl(Mid(FechaEnUso, 1, 4)) >= 2019 And Val(tbPorcRet.Text) < 10 And FlgV(2) <> "1" And Not Exen Then
            MsgId = "PorDebajoDel7"
            ErrMsgDialog.ShowDialog()
            If answer = 1 Then Exit Sub
        End If
        ChangedMP = True
        ChangedMC = True
        CheckCbox()
        If answer = 127 Then Exit Sub
        MsgId = "PagoAdicRCtaQBW"
        If tbPA1.Text <> "" And compdata.CtaQbw1 = "" Then
            ErrMsgDialog.ShowDialog()
            Exit Sub
        ElseIf tbPA2.Text <> "" And compdata.CtaQbw2 = "" Then
            ErrMsgDialog.ShowDialog()
            Exit Sub
        ElseIf tbPA3.Text <> "" And compdata.CtaQbw3 = "" Then
            ErrMsgDialog.ShowDialog()
            Exit Sub
        ElseIf tbPA4.Text <> "" And compdata.CtaQbw4 = "" Then
            ErrMsgDialog.ShowDialog()
            Exit Sub
        End If
        ' Add and edit paths signal a failure with answer 97. It is reset to 0 so the value does
        ' not affect later dialogs. Other modes go straight to saving.
        If ModoEntry = 1 Then
            Call ProcesarAnadirEntry()
            If answer = 97 Then
                answer = 0
                Exit Sub
            End If
        End If
        If ModoEntry = 2 Then
            Call ProcesarEditEntry()
            If answer = 97 Then
                answer = 0
                Exit Sub
            End If
        End If
        ' Settings are saved after the entry, so accounts assigned through ub11 during this entry
        ' are stored with it.
        CompdataXmlSaveNormal()
        lbCodigos.SetSelected(0, False)
        lbCodigos.Visible = True
        tbCodigo.Enabled = True
        tbCodigo.Focus()
    End Sub

    Private Sub ub8_Click(sender As Object, e As EventArgs) Handles ub8.Click
        FlagStart = True
        ' Both the print date and the payment date pass through FormatFecha into valor5 and valor6
        ' before the print dialog opens. The cheque font is built from the stored font name and
        ' size.
        valor5 = mbFecImp.Text
        valor5 = FormatFecha(valor5)
        valor6 = tbFechaP.Text
        valor6 = FormatFecha(valor6)
        valor = "Imprimir Cheques"
        FormToPrint = "PrintCksOne"
        FontDef = New Drawing.Font(compdata.CkFuentes, CSng(compdata.CkPitchs))
        FlagStart = False
        Imprimir.ShowDialog()
    End Sub

    Private Sub ub9_Click(sender As Object, e As EventArgs) Handles ub9.Click
        FlagStart = True
        ' The current provider is released after the screen is cancelled.
        CancelarEsc()
        UnlockContratado(CodigoEnUso)
        FlagStart = False
    End Sub

    Private Sub ub10_Click(sender As Object, e As EventArgs) Handles ub10.Click
        If FlagStart Then Exit Sub
        CleanScr()
        setEnableButtons()
        Ms = 0
        up1.Visible = False
        ub10.Enabled = False
        ub9.Focus()
        ' Sets the UI thread culture to en-US, so later CDbl conversions and date formatting on
        ' this thread follow en-US rules.
        System.Threading.Thread.CurrentThread.CurrentCulture = System.Globalization.CultureInfo.CreateSpecificCulture("en-US")
        FlagStart = False
    End Sub

    ''' <summary>
    ''' Accepts the typed account for the slot in CualCta. It stores the account in compdata and
    ''' mirrors it into the matching tbCtaPA box, then moves focus to that line's description.
    ''' </summary>
    Private Sub ub11_Click(sender As Object, e As EventArgs) Handles ub11.Click
        SetEnabledUpButtons()
        setEnableButtons()
        If BOn Then ub7.Enabled = True
        ub11.Enabled = False
        ub12.Enabled = False
        ug3.Visible = False
        If CualCta = 1 Then
            compdata.CtaQbw1 = tbCtaQBW1.Text
            tbCtaPA1.Text = tbCtaQBW1.Text
            tbPADes1.Focus()
        End If
        If CualCta = 2 Then
            compdata.CtaQbw2 = tbCtaQBW2.Text
            tbCtaPA2.Text = tbCtaQBW2.Text
            tbPADes2.Focus()
        End If
        If CualCta = 3 Then
            compdata.CtaQbw3 = tbCtaQBW3.Text
            tbCtaPA3.Text = tbCtaQBW3.Text
            tbPADes3.Focus()
        End If
        If CualCta = 4 Then
            compdata.CtaQbw4 = tbCtaQBW4.Text
            tbCtaPA4.Text = tbCtaQBW4.Text
            tbPADes4.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Closes the account panel without storing anything, restores the buttons and returns focus to
    ''' the slot's description box.
    ''' </summary>
    Private Sub ub12_Click(sender As Object, e As EventArgs) Handles ub12.Click
        SetEnabledUpButtons()
        setEnableButtons()
        If BOn Then ub7.Enabled = True
        ub11.Enabled = False
        ub12.Enabled = False
        ug3.Visible = False
        If CualCta = 1 Then
            tbPADes1.Focus()
        End If
        If CualCta = 2 Then
            tbPADes2.Focus()
        End If
        If CualCta = 3 Then
            tbPADes3.Focus()
        End If
        If CualCta = 4 Then
            tbPADes4.Focus()
        End If
        SetTbEnabledTrue()
        setEnableButtons()
    End Sub

    Private Sub ub13_Click(sender As Object, e As EventArgs) Handles ub13.Click
        ' A confirmation is asked only when a provider name is showing. An answer of 1 keeps the
        ' current accounts.
        If tbNombre.Text <> "" Then
            MsgId = "ReadyToResetCtas"
            ErrMsgDialog.ShowDialog()
            If answer = 1 Then Exit Sub
        End If
        FillComboNames()
    End Sub

    Private Sub ub14_Click(sender As Object, e As EventArgs) Handles ub14.Click
        MsgId = "PorcEsp"
        ErrMsgDialog.ShowDialog()
    End Sub

    Private Sub ub15_Click(sender As Object, e As EventArgs) Handles ub15.Click
        ' After the delete, the existing-payments view is reloaded so the removed entry no longer
        ' appears.
        BorrarTrans()
        UnlockContratado(CodigoEnUso)
        CodigoEnUso = ""
        ug4.Visible = False
        Call GetPagosExistentes()
    End Sub

    Private Sub ub16_Click(sender As Object, e As EventArgs) Handles ub16.Click
        UnlockContratado(CodigoEnUso)
        CodigoEnUso = ""
        ug4.Visible = False
        Call GetPagosExistentes()
    End Sub

    ''' <summary>
    ''' Shared by three buttons: it hides the date panel and restores the buttons without changing
    ''' the date.
    ''' </summary>
    Private Sub ub17_Click(sender As Object, e As EventArgs) Handles ub17.Click, UltraButton4.Click, UltraButton2.Click
        setEnableButtons()
        SetEnabledUpButtons()
        up3.Visible = False
    End Sub

    ''' <summary>
    ''' Shared by three buttons to apply the chosen date.
    ''' </summary>
    Private Sub ub18_Click(sender As Object, e As EventArgs) Handles ub18.Click, UltraButton3.Click, UltraButton1.Click
        valor = lbFechaR.Text
        ' With no payments the dialog has no date to apply; Salir closes it.
        If valor = "" Then Exit Sub
        tbFechaP.Text = valor
        ' FechaCorrec is expected to give MMddyyyy. For example, "03152019" becomes FechaEnUso
        ' "20190315" and the text "03/15/2019".
        valor = FechaCorrec(valor, 1)
        valor8 = valor
        FechaEnUso = Mid(valor, 5, 4) & Mid(valor, 1, 2) & Mid(valor, 3, 2)
        tbFechaP.Text = valor.Substring(0, 2) + "/" + valor.Substring(2, 2) + "/" + valor.Substring(4, 4)
        ' The year split matches the 2019 boundary used in ub7: 2018 and earlier set UC(7) and
        ' UC(8) to "7.00" and "1500", later years to "10.00" and "500".
        If CDbl(valor.Substring(4, 4)) <= 2018 Then
            UC(7) = "7.00"
            UC(8) = "1500"
        Else
            UC(7) = "10.00"
            UC(8) = "500"
        End If
        setEnableButtons()
        SetEnabledUpButtons()
        valor8 = valor
        ' Only Repetir Pagos (mode 4) goes on to the calendar; Traer Pagos Previos (mode 5) just
        ' switches to the date, as the double-click does.
        If ModoEntry = 4 Then ShowCalendars()
        up3.Visible = False
    End Sub

    Private Sub ub26_Click(sender As Object, e As EventArgs) Handles ub26.Click
        ' The lock is released and the main screen is refreshed before this form closes.
        If CodigoEnUso <> "" Then
            UnlockContratado(CodigoEnUso)
            CodigoEnUso = ""
        End If
        MainScreen.RefreshMain()
        Me.Close()
    End Sub

    Private Sub ub19_Click(sender As Object, e As EventArgs) Handles ub19.Click
        ' Each of ub19 to ub22 prepares the account panel first and then records its slot in
        ' CualCta, which ub11 and ub12 need later.
        PrepareToCtaQBW()
        CualCta = 1
        tbCtaQBW1.Focus()
    End Sub

    Private Sub ub20_Click(sender As Object, e As EventArgs) Handles ub20.Click
        PrepareToCtaQBW()
        CualCta = 2
        tbCtaQBW2.Focus()
    End Sub

    Private Sub ub21_Click(sender As Object, e As EventArgs) Handles ub21.Click
        PrepareToCtaQBW()
        CualCta = 3
        tbCtaQBW3.Focus()
    End Sub

    Private Sub ub22_Click(sender As Object, e As EventArgs) Handles ub22.Click
        PrepareToCtaQBW()
        CualCta = 4
        tbCtaQBW4.Focus()
    End Sub

End Class
