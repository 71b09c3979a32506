<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Imprimir
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.PdfPrinter = New Gnostice.PDFOne.PDFPrinter.PDFPrinter()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ub1 = New System.Windows.Forms.Button()
        Me.ub2 = New System.Windows.Forms.Button()
        Me.ub3 = New System.Windows.Forms.Button()
        Me.ub12 = New System.Windows.Forms.Button()
        Me.ck1 = New System.Windows.Forms.CheckBox()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.ProgressBar3 = New System.Windows.Forms.ProgressBar()
        Me.SuspendLayout()
        Me.components.Add(Me.PdfPrinter)
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(396, 20)
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ub1
        '
        Me.ub1.Location = New System.Drawing.Point(12, 44)
        Me.ub1.Name = "ub1"
        Me.ub1.Size = New System.Drawing.Size(124, 30)
        Me.ub1.Text = "Vista previa"
        '
        'ub2
        '
        Me.ub2.Location = New System.Drawing.Point(148, 44)
        Me.ub2.Name = "ub2"
        Me.ub2.Size = New System.Drawing.Size(124, 30)
        Me.ub2.Text = "Imprimir"
        '
        'ub3
        '
        Me.ub3.Location = New System.Drawing.Point(284, 44)
        Me.ub3.Name = "ub3"
        Me.ub3.Size = New System.Drawing.Size(124, 30)
        Me.ub3.Text = "Cancelar"
        '
        'ck1
        '
        Me.ck1.Location = New System.Drawing.Point(12, 82)
        Me.ck1.Name = "ck1"
        Me.ck1.Size = New System.Drawing.Size(260, 22)
        Me.ck1.Text = "Imprimir directo"
        '
        'ub12
        '
        Me.ub12.Location = New System.Drawing.Point(284, 80)
        Me.ub12.Name = "ub12"
        Me.ub12.Size = New System.Drawing.Size(124, 26)
        Me.ub12.Text = "Detener"
        Me.ub12.Visible = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(12, 112)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(396, 14)
        '
        'ProgressBar3
        '
        Me.ProgressBar3.Location = New System.Drawing.Point(12, 132)
        Me.ProgressBar3.Name = "ProgressBar3"
        Me.ProgressBar3.Size = New System.Drawing.Size(396, 14)
        Me.ProgressBar3.Visible = False
        '
        'Imprimir
        '
        Me.ClientSize = New System.Drawing.Size(420, 156)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ub1)
        Me.Controls.Add(Me.ub2)
        Me.Controls.Add(Me.ub3)
        Me.Controls.Add(Me.ck1)
        Me.Controls.Add(Me.ub12)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.ProgressBar3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Imprimir"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Imprimir"
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents PdfPrinter As Gnostice.PDFOne.PDFPrinter.PDFPrinter
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ub1 As System.Windows.Forms.Button
    Friend WithEvents ub2 As System.Windows.Forms.Button
    Friend WithEvents ub3 As System.Windows.Forms.Button
    Friend WithEvents ub12 As System.Windows.Forms.Button
    Friend WithEvents ck1 As System.Windows.Forms.CheckBox
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents ProgressBar3 As System.Windows.Forms.ProgressBar
End Class
