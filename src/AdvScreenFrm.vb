''' <summary>
''' Pantalla de anuncios que abre MdiMain.openAdvScreen, en su forma más sencilla: un aviso y Cerrar.
''' </summary>
Public Class AdvScreenFrm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Its text is set once in InitializeComponent, and no code in this form changes it afterwards.
    ''' </summary>
    Friend WithEvents lbAviso As New System.Windows.Forms.Label()
    Friend WithEvents btnCerrar As New System.Windows.Forms.Button()

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        lbAviso.Name = "lbAviso"
        lbAviso.Text = "No hay anuncios en este momento."
        lbAviso.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        lbAviso.Location = New System.Drawing.Point(12, 12)
        lbAviso.Size = New System.Drawing.Size(360, 80)
        btnCerrar.Name = "btnCerrar"
        btnCerrar.Text = "Cerrar"
        btnCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        btnCerrar.Location = New System.Drawing.Point(137, 100)
        btnCerrar.Size = New System.Drawing.Size(110, 30)
        Me.Controls.Add(lbAviso)
        Me.Controls.Add(btnCerrar)
        Me.CancelButton = btnCerrar
        Me.ClientSize = New System.Drawing.Size(384, 142)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "AdvScreenFrm"
        Me.Text = "Anuncios"
    End Sub

    ''' <summary>
    ''' Pressing Escape also raises this Click, because btnCerrar is the form's CancelButton.
    ''' </summary>
    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        Me.Close()
    End Sub
End Class
