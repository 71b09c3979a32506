''' <summary>
''' The program's own message box, used like MsgBox: the text, the icon and the buttons that the
''' MsgBoxStyle asks for (captions in Spanish), and the button pressed comes back as a
''' MsgBoxResult. The dialog is a Form named "DratavioErrorMsg"; closing it without a button gives
''' the last button's result (Cancelar, No or Aceptar).
''' </summary>
Public NotInheritable Class DratavioErrorMsg

    ''' <summary>
    ''' The private constructor prevents instances; only the shared methods are used.
    ''' </summary>
    Private Sub New()
    End Sub

    Public Shared Function Show(message As String, style As MsgBoxStyle, title As String) As MsgBoxResult
        Return ShowOwned(Nothing, message, style, title)
    End Function

    Public Shared Function ShowOwned(owner As IWin32Window, message As String, style As MsgBoxStyle, title As String) As MsgBoxResult
        Dim botones As (Texto As String, Resultado As MsgBoxResult)()
        ' The low three bits choose the button set; OkOnly (0) and the unused values 6 and 7 fall
        ' to the single Aceptar button.
        Select Case style And &H7
            Case MsgBoxStyle.OkCancel : botones = {("Aceptar", MsgBoxResult.Ok), ("Cancelar", MsgBoxResult.Cancel)}
            Case MsgBoxStyle.AbortRetryIgnore : botones = {("Anular", MsgBoxResult.Abort), ("Reintentar", MsgBoxResult.Retry), ("Omitir", MsgBoxResult.Ignore)}
            Case MsgBoxStyle.YesNoCancel : botones = {("Sí", MsgBoxResult.Yes), ("No", MsgBoxResult.No), ("Cancelar", MsgBoxResult.Cancel)}
            Case MsgBoxStyle.YesNo : botones = {("Sí", MsgBoxResult.Yes), ("No", MsgBoxResult.No)}
            Case MsgBoxStyle.RetryCancel : botones = {("Reintentar", MsgBoxResult.Retry), ("Cancelar", MsgBoxResult.Cancel)}
            Case Else : botones = {("Aceptar", MsgBoxResult.Ok)}
        End Select
        Dim icono As Icon = Nothing
        ' Bits &H70 pick the icon (16, 32, 48, 64); any other value shows no icon.
        Select Case style And &H70
            Case MsgBoxStyle.Critical : icono = SystemIcons.Error
            Case MsgBoxStyle.Question : icono = SystemIcons.Question
            Case MsgBoxStyle.Exclamation : icono = SystemIcons.Warning
            Case MsgBoxStyle.Information : icono = SystemIcons.Information
        End Select
        ' Starting with the last button's result means closing the window without a button returns
        ' Cancelar, No, Omitir or Aceptar.
        Dim resultado As MsgBoxResult = botones(botones.Length - 1).Resultado

        Using dlg As New Form()
            dlg.Name = "DratavioErrorMsg"
            dlg.Text = If(title, "")
            dlg.FormBorderStyle = FormBorderStyle.FixedDialog
            dlg.MaximizeBox = False
            dlg.MinimizeBox = False
            dlg.ShowInTaskbar = False
            dlg.StartPosition = If(owner Is Nothing, FormStartPosition.CenterScreen, FormStartPosition.CenterParent)
            If (style And MsgBoxStyle.SystemModal) <> 0 Then dlg.TopMost = True

            Dim izq As Integer = 14
            If icono IsNot Nothing Then
                dlg.Controls.Add(New PictureBox With {.Image = icono.ToBitmap(), .Location = New Point(14, 14), .Size = New Size(32, 32)})
                ' With an icon, the text starts at 58: a 14 margin, the 32 icon and a 12 gap.
                izq = 58
            End If
            Dim texto As String = If(message, "")
            ' Text wraps at 420 pixels; a height of 0 leaves the height unconstrained.
            Dim medida As Size = TextRenderer.MeasureText(texto, dlg.Font, New Size(420, 0), TextFormatFlags.WordBreak)
            dlg.Controls.Add(New Label With {.Text = texto, .Location = New Point(izq, 16), .Size = New Size(medida.Width + 8, medida.Height + 4)})

            ' Buttons sit 16 below whichever is lower, the text or the icon: a 13-high text gives
            ' 33, so with an icon 46 wins and the top is 62.
            Dim arriba As Integer = Math.Max(16 + medida.Height + 4, If(icono Is Nothing, 0, 46)) + 16
            ' For three buttons: 3*94+20 = 302, which beats a 200-wide text at 58 (280) and the
            ' 240 minimum.
            Dim ancho As Integer = Math.Max(Math.Max(izq + medida.Width + 22, botones.Length * 94 + 20), 240)
            ' Bits &H300 give the default index (DefaultButton2 to 1, DefaultButton3 to 2),
            ' clamped so that YesNo with DefaultButton3 uses index 1.
            Dim defecto As Integer = Math.Min(CInt((style And &H300) \ &H100), botones.Length - 1)
            For k As Integer = 0 To botones.Length - 1
                ' Copying the result inside the loop gives each lambda its own button's value.
                Dim elegido As MsgBoxResult = botones(k).Resultado
                Dim bt As New Button With {.Text = botones(k).Texto, .Size = New Size(88, 26), .Name = "bt" & k,
                    .Location = New Point(ancho - (botones.Length - k) * 94 - 6, arriba)}
                AddHandler bt.Click, Sub()
                                         resultado = elegido
                                         dlg.Close()
                                     End Sub
                dlg.Controls.Add(bt)
                If k = defecto Then dlg.AcceptButton = bt
            Next
            ' The height adds 40 below the buttons' top: 26 for the button plus a 14 margin.
            dlg.ClientSize = New Size(ancho, arriba + 40)
            dlg.ShowDialog(owner)
        End Using
        ' The lambda wrote into resultado, so it still holds the choice after the Using block
        ' disposes the form.
        Return resultado
    End Function

End Class
