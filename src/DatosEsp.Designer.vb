<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DatosEsp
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
        Me.lbEspNom = New System.Windows.Forms.Label()
        Me.tbEspNom = New System.Windows.Forms.TextBox()
        Me.lbEspTitulo = New System.Windows.Forms.Label()
        Me.tbEspTitulo = New System.Windows.Forms.TextBox()
        Me.lbEspDir1 = New System.Windows.Forms.Label()
        Me.tbEspDir1 = New System.Windows.Forms.TextBox()
        Me.lbEspDir2 = New System.Windows.Forms.Label()
        Me.tbEspDir2 = New System.Windows.Forms.TextBox()
        Me.lbEspMun = New System.Windows.Forms.Label()
        Me.tbEspMun = New System.Windows.Forms.TextBox()
        Me.lbEspPais = New System.Windows.Forms.Label()
        Me.tbEspPais = New System.Windows.Forms.TextBox()
        Me.lbEspZip = New System.Windows.Forms.Label()
        Me.tbEspZip = New System.Windows.Forms.TextBox()
        Me.lbEspTel = New System.Windows.Forms.Label()
        Me.tbEspTel = New System.Windows.Forms.TextBox()
        Me.lbEspSS = New System.Windows.Forms.Label()
        Me.tbEspSS = New System.Windows.Forms.TextBox()
        Me.lbEspReg = New System.Windows.Forms.Label()
        Me.tbEspReg = New System.Windows.Forms.TextBox()
        Me.lbEspPTIN = New System.Windows.Forms.Label()
        Me.tbEspPTIN = New System.Windows.Forms.TextBox()
        Me.lbEspNomPatr = New System.Windows.Forms.Label()
        Me.tbEspNomPatr = New System.Windows.Forms.TextBox()
        Me.lbEspSSPatr = New System.Windows.Forms.Label()
        Me.tbEspSSPatr = New System.Windows.Forms.TextBox()
        Me.lbEspUsername = New System.Windows.Forms.Label()
        Me.tbEspUsername = New System.Windows.Forms.TextBox()
        Me.lbEspPassword = New System.Windows.Forms.Label()
        Me.tbEspPassword = New System.Windows.Forms.TextBox()
        Me.lbPersonaContacto = New System.Windows.Forms.Label()
        Me.tbPersonaContacto = New System.Windows.Forms.TextBox()
        Me.lbTelContactoVox = New System.Windows.Forms.Label()
        Me.tbTelContactoVox = New System.Windows.Forms.TextBox()
        Me.lbTelContactoExt = New System.Windows.Forms.Label()
        Me.tbTelContactoExt = New System.Windows.Forms.TextBox()
        Me.lbTelContactoFax = New System.Windows.Forms.Label()
        Me.tbTelContactoFax = New System.Windows.Forms.TextBox()
        Me.lbPersonaEmail = New System.Windows.Forms.Label()
        Me.tbPersonaEmail = New System.Windows.Forms.TextBox()
        Me.ckEspCProp = New System.Windows.Forms.CheckBox()
        Me.ckEspImpDatos = New System.Windows.Forms.CheckBox()
        Me.btnGuardar = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Brown
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(760, 30)
        Me.Label1.Text = "Datos del Especialista"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbEspNom
        '
        Me.lbEspNom.Location = New System.Drawing.Point(12, 53)
        Me.lbEspNom.Name = "lbEspNom"
        Me.lbEspNom.Size = New System.Drawing.Size(140, 20)
        Me.lbEspNom.Text = "Nombre o Razón Social:"
        '
        'tbEspNom
        '
        Me.tbEspNom.Location = New System.Drawing.Point(157, 50)
        Me.tbEspNom.Name = "tbEspNom"
        Me.tbEspNom.Size = New System.Drawing.Size(225, 20)
        Me.tbEspNom.TabIndex = 0
        '
        'lbEspTitulo
        '
        Me.lbEspTitulo.Location = New System.Drawing.Point(402, 53)
        Me.lbEspTitulo.Name = "lbEspTitulo"
        Me.lbEspTitulo.Size = New System.Drawing.Size(140, 20)
        Me.lbEspTitulo.Text = "Título Oficial:"
        '
        'tbEspTitulo
        '
        Me.tbEspTitulo.Location = New System.Drawing.Point(547, 50)
        Me.tbEspTitulo.Name = "tbEspTitulo"
        Me.tbEspTitulo.Size = New System.Drawing.Size(225, 20)
        Me.tbEspTitulo.TabIndex = 1
        '
        'lbEspDir1
        '
        Me.lbEspDir1.Location = New System.Drawing.Point(12, 83)
        Me.lbEspDir1.Name = "lbEspDir1"
        Me.lbEspDir1.Size = New System.Drawing.Size(140, 20)
        Me.lbEspDir1.Text = "Dirección 1:"
        '
        'tbEspDir1
        '
        Me.tbEspDir1.Location = New System.Drawing.Point(157, 80)
        Me.tbEspDir1.Name = "tbEspDir1"
        Me.tbEspDir1.Size = New System.Drawing.Size(225, 20)
        Me.tbEspDir1.TabIndex = 2
        '
        'lbEspDir2
        '
        Me.lbEspDir2.Location = New System.Drawing.Point(402, 83)
        Me.lbEspDir2.Name = "lbEspDir2"
        Me.lbEspDir2.Size = New System.Drawing.Size(140, 20)
        Me.lbEspDir2.Text = "Dirección 2:"
        '
        'tbEspDir2
        '
        Me.tbEspDir2.Location = New System.Drawing.Point(547, 80)
        Me.tbEspDir2.Name = "tbEspDir2"
        Me.tbEspDir2.Size = New System.Drawing.Size(225, 20)
        Me.tbEspDir2.TabIndex = 3
        '
        'lbEspMun
        '
        Me.lbEspMun.Location = New System.Drawing.Point(12, 113)
        Me.lbEspMun.Name = "lbEspMun"
        Me.lbEspMun.Size = New System.Drawing.Size(140, 20)
        Me.lbEspMun.Text = "Municipio o Ciudad:"
        '
        'tbEspMun
        '
        Me.tbEspMun.Location = New System.Drawing.Point(157, 110)
        Me.tbEspMun.Name = "tbEspMun"
        Me.tbEspMun.Size = New System.Drawing.Size(225, 20)
        Me.tbEspMun.TabIndex = 4
        '
        'lbEspPais
        '
        Me.lbEspPais.Location = New System.Drawing.Point(402, 113)
        Me.lbEspPais.Name = "lbEspPais"
        Me.lbEspPais.Size = New System.Drawing.Size(140, 20)
        Me.lbEspPais.Text = "País:"
        '
        'tbEspPais
        '
        Me.tbEspPais.Location = New System.Drawing.Point(547, 110)
        Me.tbEspPais.Name = "tbEspPais"
        Me.tbEspPais.Size = New System.Drawing.Size(225, 20)
        Me.tbEspPais.TabIndex = 5
        '
        'lbEspZip
        '
        Me.lbEspZip.Location = New System.Drawing.Point(12, 143)
        Me.lbEspZip.Name = "lbEspZip"
        Me.lbEspZip.Size = New System.Drawing.Size(140, 20)
        Me.lbEspZip.Text = "Zip:"
        '
        'tbEspZip
        '
        Me.tbEspZip.Location = New System.Drawing.Point(157, 140)
        Me.tbEspZip.Name = "tbEspZip"
        Me.tbEspZip.Size = New System.Drawing.Size(225, 20)
        Me.tbEspZip.TabIndex = 6
        '
        'lbEspTel
        '
        Me.lbEspTel.Location = New System.Drawing.Point(402, 143)
        Me.lbEspTel.Name = "lbEspTel"
        Me.lbEspTel.Size = New System.Drawing.Size(140, 20)
        Me.lbEspTel.Text = "Teléfono:"
        '
        'tbEspTel
        '
        Me.tbEspTel.Location = New System.Drawing.Point(547, 140)
        Me.tbEspTel.Name = "tbEspTel"
        Me.tbEspTel.Size = New System.Drawing.Size(225, 20)
        Me.tbEspTel.TabIndex = 7
        '
        'lbEspSS
        '
        Me.lbEspSS.Location = New System.Drawing.Point(12, 173)
        Me.lbEspSS.Name = "lbEspSS"
        Me.lbEspSS.Size = New System.Drawing.Size(140, 20)
        Me.lbEspSS.Text = "Seguro Social:"
        '
        'tbEspSS
        '
        Me.tbEspSS.Location = New System.Drawing.Point(157, 170)
        Me.tbEspSS.Name = "tbEspSS"
        Me.tbEspSS.Size = New System.Drawing.Size(225, 20)
        Me.tbEspSS.TabIndex = 8
        '
        'lbEspReg
        '
        Me.lbEspReg.Location = New System.Drawing.Point(402, 173)
        Me.lbEspReg.Name = "lbEspReg"
        Me.lbEspReg.Size = New System.Drawing.Size(140, 20)
        Me.lbEspReg.Text = "Número de Registro:"
        '
        'tbEspReg
        '
        Me.tbEspReg.Location = New System.Drawing.Point(547, 170)
        Me.tbEspReg.Name = "tbEspReg"
        Me.tbEspReg.Size = New System.Drawing.Size(225, 20)
        Me.tbEspReg.TabIndex = 9
        '
        'lbEspPTIN
        '
        Me.lbEspPTIN.Location = New System.Drawing.Point(12, 203)
        Me.lbEspPTIN.Name = "lbEspPTIN"
        Me.lbEspPTIN.Size = New System.Drawing.Size(140, 20)
        Me.lbEspPTIN.Text = "PTIN:"
        '
        'tbEspPTIN
        '
        Me.tbEspPTIN.Location = New System.Drawing.Point(157, 200)
        Me.tbEspPTIN.Name = "tbEspPTIN"
        Me.tbEspPTIN.Size = New System.Drawing.Size(225, 20)
        Me.tbEspPTIN.TabIndex = 10
        '
        'lbEspNomPatr
        '
        Me.lbEspNomPatr.Location = New System.Drawing.Point(402, 203)
        Me.lbEspNomPatr.Name = "lbEspNomPatr"
        Me.lbEspNomPatr.Size = New System.Drawing.Size(140, 20)
        Me.lbEspNomPatr.Text = "Nombre de Corporación:"
        '
        'tbEspNomPatr
        '
        Me.tbEspNomPatr.Location = New System.Drawing.Point(547, 200)
        Me.tbEspNomPatr.Name = "tbEspNomPatr"
        Me.tbEspNomPatr.Size = New System.Drawing.Size(225, 20)
        Me.tbEspNomPatr.TabIndex = 11
        '
        'lbEspSSPatr
        '
        Me.lbEspSSPatr.Location = New System.Drawing.Point(12, 233)
        Me.lbEspSSPatr.Name = "lbEspSSPatr"
        Me.lbEspSSPatr.Size = New System.Drawing.Size(140, 20)
        Me.lbEspSSPatr.Text = "Seguro Social Patronal:"
        '
        'tbEspSSPatr
        '
        Me.tbEspSSPatr.Location = New System.Drawing.Point(157, 230)
        Me.tbEspSSPatr.Name = "tbEspSSPatr"
        Me.tbEspSSPatr.Size = New System.Drawing.Size(225, 20)
        Me.tbEspSSPatr.TabIndex = 12
        '
        'lbEspUsername
        '
        Me.lbEspUsername.Location = New System.Drawing.Point(402, 233)
        Me.lbEspUsername.Name = "lbEspUsername"
        Me.lbEspUsername.Size = New System.Drawing.Size(140, 20)
        Me.lbEspUsername.Text = "Usuario:"
        '
        'tbEspUsername
        '
        Me.tbEspUsername.Location = New System.Drawing.Point(547, 230)
        Me.tbEspUsername.Name = "tbEspUsername"
        Me.tbEspUsername.Size = New System.Drawing.Size(225, 20)
        Me.tbEspUsername.TabIndex = 13
        '
        'lbEspPassword
        '
        Me.lbEspPassword.Location = New System.Drawing.Point(12, 263)
        Me.lbEspPassword.Name = "lbEspPassword"
        Me.lbEspPassword.Size = New System.Drawing.Size(140, 20)
        Me.lbEspPassword.Text = "Contraseña:"
        '
        'tbEspPassword
        '
        Me.tbEspPassword.Location = New System.Drawing.Point(157, 260)
        Me.tbEspPassword.Name = "tbEspPassword"
        Me.tbEspPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.tbEspPassword.Size = New System.Drawing.Size(225, 20)
        Me.tbEspPassword.TabIndex = 14
        '
        'lbPersonaContacto
        '
        Me.lbPersonaContacto.Location = New System.Drawing.Point(402, 263)
        Me.lbPersonaContacto.Name = "lbPersonaContacto"
        Me.lbPersonaContacto.Size = New System.Drawing.Size(140, 20)
        Me.lbPersonaContacto.Text = "Persona Contacto:"
        '
        'tbPersonaContacto
        '
        Me.tbPersonaContacto.Location = New System.Drawing.Point(547, 260)
        Me.tbPersonaContacto.Name = "tbPersonaContacto"
        Me.tbPersonaContacto.Size = New System.Drawing.Size(225, 20)
        Me.tbPersonaContacto.TabIndex = 15
        '
        'lbTelContactoVox
        '
        Me.lbTelContactoVox.Location = New System.Drawing.Point(12, 293)
        Me.lbTelContactoVox.Name = "lbTelContactoVox"
        Me.lbTelContactoVox.Size = New System.Drawing.Size(140, 20)
        Me.lbTelContactoVox.Text = "Teléfono Contacto:"
        '
        'tbTelContactoVox
        '
        Me.tbTelContactoVox.Location = New System.Drawing.Point(157, 290)
        Me.tbTelContactoVox.Name = "tbTelContactoVox"
        Me.tbTelContactoVox.Size = New System.Drawing.Size(225, 20)
        Me.tbTelContactoVox.TabIndex = 16
        '
        'lbTelContactoExt
        '
        Me.lbTelContactoExt.Location = New System.Drawing.Point(402, 293)
        Me.lbTelContactoExt.Name = "lbTelContactoExt"
        Me.lbTelContactoExt.Size = New System.Drawing.Size(140, 20)
        Me.lbTelContactoExt.Text = "Extensión:"
        '
        'tbTelContactoExt
        '
        Me.tbTelContactoExt.Location = New System.Drawing.Point(547, 290)
        Me.tbTelContactoExt.Name = "tbTelContactoExt"
        Me.tbTelContactoExt.Size = New System.Drawing.Size(225, 20)
        Me.tbTelContactoExt.TabIndex = 17
        '
        'lbTelContactoFax
        '
        Me.lbTelContactoFax.Location = New System.Drawing.Point(12, 323)
        Me.lbTelContactoFax.Name = "lbTelContactoFax"
        Me.lbTelContactoFax.Size = New System.Drawing.Size(140, 20)
        Me.lbTelContactoFax.Text = "Fax:"
        '
        'tbTelContactoFax
        '
        Me.tbTelContactoFax.Location = New System.Drawing.Point(157, 320)
        Me.tbTelContactoFax.Name = "tbTelContactoFax"
        Me.tbTelContactoFax.Size = New System.Drawing.Size(225, 20)
        Me.tbTelContactoFax.TabIndex = 18
        '
        'lbPersonaEmail
        '
        Me.lbPersonaEmail.Location = New System.Drawing.Point(402, 323)
        Me.lbPersonaEmail.Name = "lbPersonaEmail"
        Me.lbPersonaEmail.Size = New System.Drawing.Size(140, 20)
        Me.lbPersonaEmail.Text = "Email:"
        '
        'tbPersonaEmail
        '
        Me.tbPersonaEmail.Location = New System.Drawing.Point(547, 320)
        Me.tbPersonaEmail.Name = "tbPersonaEmail"
        Me.tbPersonaEmail.Size = New System.Drawing.Size(225, 20)
        Me.tbPersonaEmail.TabIndex = 19
        '
        'ckEspCProp
        '
        Me.ckEspCProp.Location = New System.Drawing.Point(12, 350)
        Me.ckEspCProp.Name = "ckEspCProp"
        Me.ckEspCProp.Size = New System.Drawing.Size(370, 22)
        Me.ckEspCProp.TabIndex = 20
        Me.ckEspCProp.Text = "Se prepara para otro patrono"
        '
        'ckEspImpDatos
        '
        Me.ckEspImpDatos.Location = New System.Drawing.Point(402, 350)
        Me.ckEspImpDatos.Name = "ckEspImpDatos"
        Me.ckEspImpDatos.Size = New System.Drawing.Size(370, 22)
        Me.ckEspImpDatos.TabIndex = 21
        Me.ckEspImpDatos.Text = "Imprimir los datos del especialista en las formas"
        '
        'btnGuardar
        '
        Me.btnGuardar.Location = New System.Drawing.Point(542, 390)
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Size = New System.Drawing.Size(110, 30)
        Me.btnGuardar.TabIndex = 22
        Me.btnGuardar.Text = "Guardar"
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.Location = New System.Drawing.Point(662, 390)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(110, 30)
        Me.btnCancelar.TabIndex = 23
        Me.btnCancelar.Text = "Cancelar"
        '
        'DatosEsp
        '
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(784, 435)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lbEspNom)
        Me.Controls.Add(Me.tbEspNom)
        Me.Controls.Add(Me.lbEspTitulo)
        Me.Controls.Add(Me.tbEspTitulo)
        Me.Controls.Add(Me.lbEspDir1)
        Me.Controls.Add(Me.tbEspDir1)
        Me.Controls.Add(Me.lbEspDir2)
        Me.Controls.Add(Me.tbEspDir2)
        Me.Controls.Add(Me.lbEspMun)
        Me.Controls.Add(Me.tbEspMun)
        Me.Controls.Add(Me.lbEspPais)
        Me.Controls.Add(Me.tbEspPais)
        Me.Controls.Add(Me.lbEspZip)
        Me.Controls.Add(Me.tbEspZip)
        Me.Controls.Add(Me.lbEspTel)
        Me.Controls.Add(Me.tbEspTel)
        Me.Controls.Add(Me.lbEspSS)
        Me.Controls.Add(Me.tbEspSS)
        Me.Controls.Add(Me.lbEspReg)
        Me.Controls.Add(Me.tbEspReg)
        Me.Controls.Add(Me.lbEspPTIN)
        Me.Controls.Add(Me.tbEspPTIN)
        Me.Controls.Add(Me.lbEspNomPatr)
        Me.Controls.Add(Me.tbEspNomPatr)
        Me.Controls.Add(Me.lbEspSSPatr)
        Me.Controls.Add(Me.tbEspSSPatr)
        Me.Controls.Add(Me.lbEspUsername)
        Me.Controls.Add(Me.tbEspUsername)
        Me.Controls.Add(Me.lbEspPassword)
        Me.Controls.Add(Me.tbEspPassword)
        Me.Controls.Add(Me.lbPersonaContacto)
        Me.Controls.Add(Me.tbPersonaContacto)
        Me.Controls.Add(Me.lbTelContactoVox)
        Me.Controls.Add(Me.tbTelContactoVox)
        Me.Controls.Add(Me.lbTelContactoExt)
        Me.Controls.Add(Me.tbTelContactoExt)
        Me.Controls.Add(Me.lbTelContactoFax)
        Me.Controls.Add(Me.tbTelContactoFax)
        Me.Controls.Add(Me.lbPersonaEmail)
        Me.Controls.Add(Me.tbPersonaEmail)
        Me.Controls.Add(Me.ckEspCProp)
        Me.Controls.Add(Me.ckEspImpDatos)
        Me.Controls.Add(Me.btnGuardar)
        Me.Controls.Add(Me.btnCancelar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DatosEsp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Datos Especialista"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbEspNom As System.Windows.Forms.Label
    Friend WithEvents tbEspNom As System.Windows.Forms.TextBox
    Friend WithEvents lbEspTitulo As System.Windows.Forms.Label
    Friend WithEvents tbEspTitulo As System.Windows.Forms.TextBox
    Friend WithEvents lbEspDir1 As System.Windows.Forms.Label
    Friend WithEvents tbEspDir1 As System.Windows.Forms.TextBox
    Friend WithEvents lbEspDir2 As System.Windows.Forms.Label
    Friend WithEvents tbEspDir2 As System.Windows.Forms.TextBox
    Friend WithEvents lbEspMun As System.Windows.Forms.Label
    Friend WithEvents tbEspMun As System.Windows.Forms.TextBox
    Friend WithEvents lbEspPais As System.Windows.Forms.Label
    Friend WithEvents tbEspPais As System.Windows.Forms.TextBox
    Friend WithEvents lbEspZip As System.Windows.Forms.Label
    Friend WithEvents tbEspZip As System.Windows.Forms.TextBox
    Friend WithEvents lbEspTel As System.Windows.Forms.Label
    Friend WithEvents tbEspTel As System.Windows.Forms.TextBox
    Friend WithEvents lbEspSS As System.Windows.Forms.Label
    Friend WithEvents tbEspSS As System.Windows.Forms.TextBox
    Friend WithEvents lbEspReg As System.Windows.Forms.Label
    Friend WithEvents tbEspReg As System.Windows.Forms.TextBox
    Friend WithEvents lbEspPTIN As System.Windows.Forms.Label
    Friend WithEvents tbEspPTIN As System.Windows.Forms.TextBox
    Friend WithEvents lbEspNomPatr As System.Windows.Forms.Label
    Friend WithEvents tbEspNomPatr As System.Windows.Forms.TextBox
    Friend WithEvents lbEspSSPatr As System.Windows.Forms.Label
    Friend WithEvents tbEspSSPatr As System.Windows.Forms.TextBox
    Friend WithEvents lbEspUsername As System.Windows.Forms.Label
    Friend WithEvents tbEspUsername As System.Windows.Forms.TextBox
    Friend WithEvents lbEspPassword As System.Windows.Forms.Label
    Friend WithEvents tbEspPassword As System.Windows.Forms.TextBox
    Friend WithEvents lbPersonaContacto As System.Windows.Forms.Label
    Friend WithEvents tbPersonaContacto As System.Windows.Forms.TextBox
    Friend WithEvents lbTelContactoVox As System.Windows.Forms.Label
    Friend WithEvents tbTelContactoVox As System.Windows.Forms.TextBox
    Friend WithEvents lbTelContactoExt As System.Windows.Forms.Label
    Friend WithEvents tbTelContactoExt As System.Windows.Forms.TextBox
    Friend WithEvents lbTelContactoFax As System.Windows.Forms.Label
    Friend WithEvents tbTelContactoFax As System.Windows.Forms.TextBox
    Friend WithEvents lbPersonaEmail As System.Windows.Forms.Label
    Friend WithEvents tbPersonaEmail As System.Windows.Forms.TextBox
    Friend WithEvents ckEspCProp As System.Windows.Forms.CheckBox
    Friend WithEvents ckEspImpDatos As System.Windows.Forms.CheckBox
    Friend WithEvents btnGuardar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
End Class
