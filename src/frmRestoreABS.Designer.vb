<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRestoreABS
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbCarpeta = New System.Windows.Forms.Label()
        Me.clbLista = New System.Windows.Forms.CheckedListBox()
        Me.btnProcesar = New System.Windows.Forms.Button()
        Me.btnBorrarBackups = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Brown
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(460, 30)
        Me.Label1.Text = "Hacer Backup"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbCarpeta
        '
        Me.lbCarpeta.AutoEllipsis = True
        Me.lbCarpeta.Location = New System.Drawing.Point(12, 44)
        Me.lbCarpeta.Name = "lbCarpeta"
        Me.lbCarpeta.Size = New System.Drawing.Size(460, 20)
        '
        'clbLista
        '
        Me.clbLista.CheckOnClick = True
        Me.clbLista.Location = New System.Drawing.Point(12, 68)
        Me.clbLista.Name = "clbLista"
        Me.clbLista.Size = New System.Drawing.Size(460, 214)
        Me.clbLista.TabIndex = 0
        '
        'btnProcesar
        '
        Me.btnProcesar.Location = New System.Drawing.Point(122, 292)
        Me.btnProcesar.Name = "btnProcesar"
        Me.btnProcesar.Size = New System.Drawing.Size(110, 30)
        Me.btnProcesar.TabIndex = 1
        Me.btnProcesar.Text = "Hacer Backup"
        '
        'btnBorrarBackups
        '
        Me.btnBorrarBackups.Location = New System.Drawing.Point(242, 292)
        Me.btnBorrarBackups.Name = "btnBorrarBackups"
        Me.btnBorrarBackups.Size = New System.Drawing.Size(110, 30)
        Me.btnBorrarBackups.TabIndex = 2
        Me.btnBorrarBackups.Text = "Borrar Backups"
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.Location = New System.Drawing.Point(362, 292)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(110, 30)
        Me.btnCancelar.TabIndex = 3
        Me.btnCancelar.Text = "Cancelar"
        '
        'frmRestoreABS
        '
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(484, 334)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lbCarpeta)
        Me.Controls.Add(Me.clbLista)
        Me.Controls.Add(Me.btnProcesar)
        Me.Controls.Add(Me.btnBorrarBackups)
        Me.Controls.Add(Me.btnCancelar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRestoreABS"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Backup / Restaurar la Data de la Compañía"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbCarpeta As System.Windows.Forms.Label
    Friend WithEvents clbLista As System.Windows.Forms.CheckedListBox
    Friend WithEvents btnProcesar As System.Windows.Forms.Button
    Friend WithEvents btnBorrarBackups As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
End Class
