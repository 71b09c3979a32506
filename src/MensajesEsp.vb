''' <summary>
''' Shows Valor1 to Valor3 in labels and, when i5 is 127, a link to Valor4; the button sets Answer
''' to 0 and closes.
''' </summary>
Public Class MensajesEsp

    Public Sub _Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ReSize1.Enabled = True

        Lb1.Text = Valor1
        lb2.Text = Valor2
        lb3.Text = Valor3

        If i5 = 127 Then
            LinkLabel1.Text = Valor4
            LinkLabel1.Visible = True
            ' Resetting i5 means the link shows on only one load, until i5 is set to 127 again.
            i5 = 0
        End If

    End Sub

    Private Sub bt0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt0.Click
        Answer = 0
        Me.Close()
        MyBase.Dispose()
    End Sub


    Private Sub LinkLabel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel1.Click
        ' Answer is left unchanged on this path.
        AbrirDireccion(Valor4)
        Me.Close()
        ' Disposed once the click is over: Mono's LinkLabel still repaints the link after Click.
        BeginInvoke(New MethodInvoker(AddressOf MyBase.Dispose))
    End Sub

End Class
