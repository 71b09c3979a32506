''' <summary>
''' "¿Qué hay de nuevo?": muestra el texto de esta revisión, que se instala junto al programa en
''' QueHayDeNuevo.txt.
''' </summary>
Public Class QueHayDeNuevo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' On Load, the notes file is read as UTF-8 from the program's base directory into a read-only
    ''' scrolling box, or a fixed message is shown if it is absent; Cerrar, or Esc through
    ''' CancelButton, closes the dialog.
    ''' </summary>
    Friend WithEvents tbTexto As New System.Windows.Forms.TextBox()
    Friend WithEvents btnCerrar As New System.Windows.Forms.Button()

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        tbTexto.Name = "tbTexto"
        tbTexto.Multiline = True
        tbTexto.ReadOnly = True
        tbTexto.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        tbTexto.Location = New System.Drawing.Point(12, 12)
        tbTexto.Size = New System.Drawing.Size(560, 300)
        btnCerrar.Name = "btnCerrar"
        btnCerrar.Text = "Cerrar"
        btnCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        btnCerrar.Location = New System.Drawing.Point(462, 322)
        btnCerrar.Size = New System.Drawing.Size(110, 30)
        Me.Controls.Add(tbTexto)
        Me.Controls.Add(btnCerrar)
        Me.CancelButton = btnCerrar
        Me.ClientSize = New System.Drawing.Size(584, 364)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "QueHayDeNuevo"
        Me.Text = "¿Qué hay de nuevo?"
    End Sub

    Private Sub QueHayDeNuevo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim archivo As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "QueHayDeNuevo.txt")
        If IO.File.Exists(archivo) Then
            tbTexto.Text = IO.File.ReadAllText(archivo, System.Text.Encoding.UTF8)
        Else
            tbTexto.Text = "No hay notas para esta revisión."
        End If
        ' Focus starts on Cerrar, so Enter closes the dialog at once.
        Me.ActiveControl = btnCerrar
    End Sub

    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        Me.Close()
    End Sub
End Class
