<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CrearEditarComp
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim Label2 As System.Windows.Forms.Label
        Dim Label23 As System.Windows.Forms.Label
        Dim Label24 As System.Windows.Forms.Label
        Dim Label6 As System.Windows.Forms.Label
        Dim Label7 As System.Windows.Forms.Label
        Dim Label9 As System.Windows.Forms.Label
        Dim Label13 As System.Windows.Forms.Label
        Dim Label14 As System.Windows.Forms.Label
        Dim Label15 As System.Windows.Forms.Label
        Dim Label16 As System.Windows.Forms.Label
        Dim Label17 As System.Windows.Forms.Label
        Dim Label22 As System.Windows.Forms.Label
        Dim Label25 As System.Windows.Forms.Label
        Dim Label1 As System.Windows.Forms.Label
        Dim Label3 As System.Windows.Forms.Label
        Dim Label4 As System.Windows.Forms.Label
        Dim Label5 As System.Windows.Forms.Label
        Dim Label8 As System.Windows.Forms.Label
        Dim Label11 As System.Windows.Forms.Label
        Dim Label12 As System.Windows.Forms.Label
        Dim Label18 As System.Windows.Forms.Label
        Dim Label26 As System.Windows.Forms.Label
        Dim Label27 As System.Windows.Forms.Label
        Dim Label28 As System.Windows.Forms.Label
        Dim PictureBox2 As System.Windows.Forms.PictureBox
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CrearEditarComp))
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraButtonAppearance As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraButtonAppearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.tbNomCom = New System.Windows.Forms.TextBox()
        Me.tbDirP1 = New System.Windows.Forms.TextBox()
        Me.tbDirP2 = New System.Windows.Forms.TextBox()
        Me.mNumPat = New System.Windows.Forms.MaskedTextBox()
        Me.mTelVoz = New System.Windows.Forms.MaskedTextBox()
        Me.mZipP = New System.Windows.Forms.MaskedTextBox()
        Me.tbPaisP = New System.Windows.Forms.TextBox()
        Me.tbMunP = New System.Windows.Forms.TextBox()
        Me.tbDirF1 = New System.Windows.Forms.TextBox()
        Me.tbDirF2 = New System.Windows.Forms.TextBox()
        Me.tbMunF = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.rb5 = New System.Windows.Forms.RadioButton()
        Me.ub3 = New Infragistics.Win.Misc.UltraButton()
        Me.tbEmail = New System.Windows.Forms.TextBox()
        Me.rb4 = New System.Windows.Forms.RadioButton()
        Me.rb3 = New System.Windows.Forms.RadioButton()
        Me.rb2 = New System.Windows.Forms.RadioButton()
        Me.rb1 = New System.Windows.Forms.RadioButton()
        Me.mTelFax = New System.Windows.Forms.MaskedTextBox()
        Me.mZipF = New System.Windows.Forms.MaskedTextBox()
        Me.tbExtVoz = New System.Windows.Forms.TextBox()
        Me.tbPaisF = New System.Windows.Forms.TextBox()
        Me.tbPosPer = New System.Windows.Forms.TextBox()
        Me.tbPerCont = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ub1 = New Infragistics.Win.Misc.UltraButton()
        Me.ub2 = New Infragistics.Win.Misc.UltraButton()
        Me.ReSize1 = New LarcomAndYoung.Windows.Forms.ReSize(Me.components)
        Me.ub4 = New Infragistics.Win.Misc.UltraButton()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.ub6 = New Infragistics.Win.Misc.UltraButton()
        Me.ub7 = New Infragistics.Win.Misc.UltraButton()
        Me.ub5 = New Infragistics.Win.Misc.UltraButton()
        Label2 = New System.Windows.Forms.Label()
        Label23 = New System.Windows.Forms.Label()
        Label24 = New System.Windows.Forms.Label()
        Label6 = New System.Windows.Forms.Label()
        Label7 = New System.Windows.Forms.Label()
        Label9 = New System.Windows.Forms.Label()
        Label13 = New System.Windows.Forms.Label()
        Label14 = New System.Windows.Forms.Label()
        Label15 = New System.Windows.Forms.Label()
        Label16 = New System.Windows.Forms.Label()
        Label17 = New System.Windows.Forms.Label()
        Label22 = New System.Windows.Forms.Label()
        Label25 = New System.Windows.Forms.Label()
        Label1 = New System.Windows.Forms.Label()
        Label3 = New System.Windows.Forms.Label()
        Label4 = New System.Windows.Forms.Label()
        Label5 = New System.Windows.Forms.Label()
        Label8 = New System.Windows.Forms.Label()
        Label11 = New System.Windows.Forms.Label()
        Label12 = New System.Windows.Forms.Label()
        Label18 = New System.Windows.Forms.Label()
        Label26 = New System.Windows.Forms.Label()
        Label27 = New System.Windows.Forms.Label()
        Label28 = New System.Windows.Forms.Label()
        PictureBox2 = New System.Windows.Forms.PictureBox()
        CType(PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label2
        '
        Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label2.Location = New System.Drawing.Point(21, 19)
        Label2.Name = "Label2"
        Label2.Size = New System.Drawing.Size(179, 15)
        Label2.TabIndex = 9
        Label2.Text = "Nombre de la Compañía"
        Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label23
        '
        Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label23.Location = New System.Drawing.Point(58, 88)
        Label23.Name = "Label23"
        Label23.Size = New System.Drawing.Size(142, 18)
        Label23.TabIndex = 40
        Label23.Text = "Municipio/Ciudad"
        Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label24
        '
        Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label24.Location = New System.Drawing.Point(350, 88)
        Label24.Name = "Label24"
        Label24.Size = New System.Drawing.Size(33, 18)
        Label24.TabIndex = 43
        Label24.Text = "País"
        Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label6.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label6.Location = New System.Drawing.Point(54, 43)
        Label6.Name = "Label6"
        Label6.Size = New System.Drawing.Size(147, 15)
        Label6.TabIndex = 9
        Label6.Text = "Dirección Postal 1"
        Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label7.ForeColor = System.Drawing.Color.RoyalBlue
        Label7.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label7.Location = New System.Drawing.Point(53, 67)
        Label7.Name = "Label7"
        Label7.Size = New System.Drawing.Size(147, 15)
        Label7.TabIndex = 9
        Label7.Text = "Dirección Postal 2"
        Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label9.ForeColor = System.Drawing.Color.RoyalBlue
        Label9.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label9.Location = New System.Drawing.Point(466, 42)
        Label9.Name = "Label9"
        Label9.Size = New System.Drawing.Size(120, 15)
        Label9.TabIndex = 9
        Label9.Text = "Dirección Física 1"
        Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label13.ForeColor = System.Drawing.Color.RoyalBlue
        Label13.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label13.Location = New System.Drawing.Point(465, 66)
        Label13.Name = "Label13"
        Label13.Size = New System.Drawing.Size(120, 15)
        Label13.TabIndex = 9
        Label13.Text = "Dirección Física 2"
        Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label14.ForeColor = System.Drawing.Color.RoyalBlue
        Label14.Location = New System.Drawing.Point(470, 87)
        Label14.Name = "Label14"
        Label14.Size = New System.Drawing.Size(115, 18)
        Label14.TabIndex = 40
        Label14.Text = "Municipio/Ciudad"
        Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label15.ForeColor = System.Drawing.Color.RoyalBlue
        Label15.Location = New System.Drawing.Point(736, 87)
        Label15.Name = "Label15"
        Label15.Size = New System.Drawing.Size(33, 18)
        Label15.TabIndex = 43
        Label15.Text = "País"
        Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label16.ForeColor = System.Drawing.Color.RoyalBlue
        Label16.Location = New System.Drawing.Point(500, 113)
        Label16.Name = "Label16"
        Label16.Size = New System.Drawing.Size(85, 18)
        Label16.TabIndex = 47
        Label16.Text = "Zona Postal"
        Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label17.Location = New System.Drawing.Point(115, 113)
        Label17.Name = "Label17"
        Label17.Size = New System.Drawing.Size(85, 18)
        Label17.TabIndex = 47
        Label17.Text = "Zona Postal"
        Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label22
        '
        Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label22.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label22.Location = New System.Drawing.Point(53, 139)
        Label22.Name = "Label22"
        Label22.Size = New System.Drawing.Size(147, 15)
        Label22.TabIndex = 9
        Label22.Text = "Seguro Social Patronal"
        Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label25
        '
        Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label25.ForeColor = System.Drawing.Color.RoyalBlue
        Label25.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label25.Location = New System.Drawing.Point(457, 161)
        Label25.Name = "Label25"
        Label25.Size = New System.Drawing.Size(128, 15)
        Label25.TabIndex = 9
        Label25.Text = "Teléfono Voz"
        Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label1.ForeColor = System.Drawing.Color.RoyalBlue
        Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label1.Location = New System.Drawing.Point(457, 185)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(128, 15)
        Label1.TabIndex = 9
        Label1.Text = "Teléfono Fax"
        Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label3.ForeColor = System.Drawing.Color.RoyalBlue
        Label3.Location = New System.Drawing.Point(500, 137)
        Label3.Name = "Label3"
        Label3.Size = New System.Drawing.Size(85, 18)
        Label3.TabIndex = 47
        Label3.Text = "Email"
        Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label4.ForeColor = System.Drawing.Color.RoyalBlue
        Label4.Location = New System.Drawing.Point(3, 267)
        Label4.Name = "Label4"
        Label4.Size = New System.Drawing.Size(238, 18)
        Label4.TabIndex = 47
        Label4.Text = "Nota: Campos en Azul son Opcionales"
        Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label5.ForeColor = System.Drawing.Color.Black
        Label5.Location = New System.Drawing.Point(752, 160)
        Label5.Name = "Label5"
        Label5.Size = New System.Drawing.Size(103, 18)
        Label5.TabIndex = 47
        Label5.Text = "<Recomendado"
        Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label8.ForeColor = System.Drawing.Color.Black
        Label8.Location = New System.Drawing.Point(784, 137)
        Label8.Name = "Label8"
        Label8.Size = New System.Drawing.Size(102, 18)
        Label8.TabIndex = 47
        Label8.Text = "<Recomendado"
        Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label11.ForeColor = System.Drawing.Color.Black
        Label11.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label11.Location = New System.Drawing.Point(161, 229)
        Label11.Name = "Label11"
        Label11.Size = New System.Drawing.Size(100, 15)
        Label11.TabIndex = 9
        Label11.Text = "Tipo de Entidad"
        Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label12.ForeColor = System.Drawing.Color.Black
        Label12.Location = New System.Drawing.Point(618, 16)
        Label12.Name = "Label12"
        Label12.Size = New System.Drawing.Size(147, 18)
        Label12.TabIndex = 47
        Label12.Text = "Repetir dirección Postal"
        Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label18.ForeColor = System.Drawing.Color.RoyalBlue
        Label18.Location = New System.Drawing.Point(677, 161)
        Label18.Name = "Label18"
        Label18.Size = New System.Drawing.Size(25, 18)
        Label18.TabIndex = 43
        Label18.Text = "Ext"
        Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label26
        '
        Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label26.ForeColor = System.Drawing.Color.RoyalBlue
        Label26.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label26.Location = New System.Drawing.Point(53, 163)
        Label26.Name = "Label26"
        Label26.Size = New System.Drawing.Size(147, 15)
        Label26.TabIndex = 9
        Label26.Text = "Persona de Contacto"
        Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label27
        '
        Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label27.ForeColor = System.Drawing.Color.RoyalBlue
        Label27.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label27.Location = New System.Drawing.Point(32, 186)
        Label27.Name = "Label27"
        Label27.Size = New System.Drawing.Size(168, 15)
        Label27.TabIndex = 9
        Label27.Text = "Posición Persona Contacto"
        Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label28
        '
        Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label28.ForeColor = System.Drawing.Color.Black
        Label28.Location = New System.Drawing.Point(382, 161)
        Label28.Name = "Label28"
        Label28.Size = New System.Drawing.Size(103, 18)
        Label28.TabIndex = 47
        Label28.Text = "<Recomendado"
        Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox2
        '
        PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        PictureBox2.Location = New System.Drawing.Point(14, 3)
        PictureBox2.Name = "PictureBox2"
        PictureBox2.Size = New System.Drawing.Size(37, 35)
        PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        PictureBox2.TabIndex = 115
        PictureBox2.TabStop = False
        '
        'Label39
        '
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.MediumVioletRed
        Me.Label39.Location = New System.Drawing.Point(14, 56)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(969, 145)
        Me.Label39.TabIndex = 11
        Me.Label39.Text = resources.GetString("Label39.Text")
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label10.Font = New System.Drawing.Font("MS Reference Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label10.Location = New System.Drawing.Point(57, 7)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(799, 28)
        Me.Label10.TabIndex = 22
        Me.Label10.Text = "Crear Nuevas Compañías o Editar datos de la Compañía existente"
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.MediumSlateBlue
        Me.Label38.Location = New System.Drawing.Point(3, 42)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(987, 7)
        Me.Label38.TabIndex = 569
        '
        'tbNomCom
        '
        Me.tbNomCom.BackColor = System.Drawing.Color.Lavender
        Me.tbNomCom.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbNomCom.Location = New System.Drawing.Point(200, 16)
        Me.tbNomCom.MaxLength = 50
        Me.tbNomCom.Name = "tbNomCom"
        Me.tbNomCom.Size = New System.Drawing.Size(203, 20)
        Me.tbNomCom.TabIndex = 0
        Me.tbNomCom.Tag = "Entre el Nombre de la Compañía (se puede cambiar luego)"
        '
        'tbDirP1
        '
        Me.tbDirP1.BackColor = System.Drawing.Color.Honeydew
        Me.tbDirP1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbDirP1.Location = New System.Drawing.Point(200, 40)
        Me.tbDirP1.MaxLength = 30
        Me.tbDirP1.Name = "tbDirP1"
        Me.tbDirP1.Size = New System.Drawing.Size(252, 20)
        Me.tbDirP1.TabIndex = 1
        Me.tbDirP1.Tag = "Entre la Dirección Postal 1"
        '
        'tbDirP2
        '
        Me.tbDirP2.BackColor = System.Drawing.Color.Honeydew
        Me.tbDirP2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbDirP2.Location = New System.Drawing.Point(200, 64)
        Me.tbDirP2.MaxLength = 30
        Me.tbDirP2.Name = "tbDirP2"
        Me.tbDirP2.Size = New System.Drawing.Size(252, 20)
        Me.tbDirP2.TabIndex = 2
        Me.tbDirP2.Tag = "Entre la Dirección Postal 2"
        '
        'mNumPat
        '
        Me.mNumPat.BackColor = System.Drawing.Color.Honeydew
        Me.mNumPat.Culture = New System.Globalization.CultureInfo("es-PR")
        Me.mNumPat.Location = New System.Drawing.Point(200, 136)
        Me.mNumPat.Mask = "##-#######"
        Me.mNumPat.Name = "mNumPat"
        Me.mNumPat.Size = New System.Drawing.Size(75, 20)
        Me.mNumPat.TabIndex = 6
        Me.mNumPat.Tag = "Entre el número de Seguro Social Patronal"
        Me.mNumPat.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mNumPat.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'mTelVoz
        '
        Me.mTelVoz.BackColor = System.Drawing.Color.Honeydew
        Me.mTelVoz.Culture = New System.Globalization.CultureInfo("es-PR")
        Me.mTelVoz.Location = New System.Drawing.Point(589, 160)
        Me.mTelVoz.Mask = "(###)-###-####"
        Me.mTelVoz.Name = "mTelVoz"
        Me.mTelVoz.Size = New System.Drawing.Size(84, 20)
        Me.mTelVoz.TabIndex = 15
        Me.mTelVoz.Tag = "Entre el número de teléfono de Voz (opcional)"
        Me.mTelVoz.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mTelVoz.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'mZipP
        '
        Me.mZipP.BackColor = System.Drawing.Color.Honeydew
        Me.mZipP.Culture = New System.Globalization.CultureInfo("es-PR")
        Me.mZipP.Location = New System.Drawing.Point(200, 112)
        Me.mZipP.Mask = "#####-####"
        Me.mZipP.Name = "mZipP"
        Me.mZipP.Size = New System.Drawing.Size(73, 20)
        Me.mZipP.TabIndex = 5
        Me.mZipP.Tag = "Entre la Zona Postal (Pueden ser 5 o 9 caracteres)"
        Me.mZipP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mZipP.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'tbPaisP
        '
        Me.tbPaisP.AutoCompleteCustomSource.AddRange(New String() {"PR", "FL"})
        Me.tbPaisP.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.tbPaisP.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.tbPaisP.BackColor = System.Drawing.Color.Honeydew
        Me.tbPaisP.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbPaisP.Location = New System.Drawing.Point(386, 88)
        Me.tbPaisP.MaxLength = 2
        Me.tbPaisP.Name = "tbPaisP"
        Me.tbPaisP.Size = New System.Drawing.Size(24, 20)
        Me.tbPaisP.TabIndex = 4
        Me.tbPaisP.Tag = "Entre dos letras del Pais Ej. Puerto Rico = PR"
        '
        'tbMunP
        '
        Me.tbMunP.AutoCompleteCustomSource.AddRange(New String() {"Adjuntas", "Aguada", "Aguadilla", "Aguas Buenas", "Aguirre", "Aibonito", "Anasco", "Angeles", "Arecibo", "Arroyo", "Bajadero", "Barceloneta", "Barranquitas", "Bayamon", "Boqueron", "Cabo Rojo", "Caguas", "Camuy", "Canovanas", "Carolina", "Castaner", "Catano", "Cayey", "Ceiba", "CHRISTIANSTED", "Ciales", "Cidra", "Coamo", "Comerio", "Corozal", "Coto Laurel", "Culebra", "Dorado", "Ensenada", "Fajardo", "Florida", "Ft Buchanan", "FREDERIKSTED", "Garrochales", "Guanica", "Guayama", "Guayanilla", "Guaynabo", "Gurabo", "Hatillo", "Hormigueros", "Humacao", "Isabela", "Jayuya", "Juana Diaz", "Juncos", "KINGSHILL", "La Plata", "Lajas", "Lares", "Las Marias", "Las Piedras", "Loiza", "Luquillo", "Manati", "Maricao", "Maunabo", "Mayaguez", "Mercedita", "Moca", "Morovis", "Naguabo", "Naranjito", "Orocovis", "Palmer", "Patillas", "Penuelas", "Ponce", "Puerto Real", "Pta Santiago", "Quebradillas", "Rincon", "Rio Blanco", "Rio Grande", "Roosevelt Rd", "Rosario", "Sabana Grande", "Sabana Hoyos", "Sabana Seca", "Saint Just", "Salinas", "San Antonio", "San German", "San Juan", "San Lorenzo", "San Sebastian", "Santa Isabel", "ST JOHN", "ST THOMAS", "Toa Alta", "Toa Baja", "Trujillo Alto", "Utuado", "Vega Alta", "Vega Baja", "Vieques", "Villalba", "Yabucoa", "Yauco"})
        Me.tbMunP.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.tbMunP.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.tbMunP.BackColor = System.Drawing.Color.Honeydew
        Me.tbMunP.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbMunP.Location = New System.Drawing.Point(200, 88)
        Me.tbMunP.MaxLength = 15
        Me.tbMunP.Name = "tbMunP"
        Me.tbMunP.Size = New System.Drawing.Size(143, 20)
        Me.tbMunP.TabIndex = 3
        Me.tbMunP.Tag = "Entre el Municipio"
        '
        'tbDirF1
        '
        Me.tbDirF1.BackColor = System.Drawing.Color.Honeydew
        Me.tbDirF1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbDirF1.Location = New System.Drawing.Point(589, 40)
        Me.tbDirF1.MaxLength = 30
        Me.tbDirF1.Name = "tbDirF1"
        Me.tbDirF1.Size = New System.Drawing.Size(259, 20)
        Me.tbDirF1.TabIndex = 9
        Me.tbDirF1.Tag = "Entre la Dirección Física 1"
        '
        'tbDirF2
        '
        Me.tbDirF2.BackColor = System.Drawing.Color.Honeydew
        Me.tbDirF2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbDirF2.Location = New System.Drawing.Point(589, 64)
        Me.tbDirF2.MaxLength = 30
        Me.tbDirF2.Name = "tbDirF2"
        Me.tbDirF2.Size = New System.Drawing.Size(259, 20)
        Me.tbDirF2.TabIndex = 10
        Me.tbDirF2.Tag = "Entre la Dirección Física 2"
        '
        'tbMunF
        '
        Me.tbMunF.AutoCompleteCustomSource.AddRange(New String() {"Adjuntas", "Aguada", "Aguadilla", "Aguas Buenas", "Aguirre", "Aibonito", "Anasco", "Angeles", "Arecibo", "Arroyo", "Bajadero", "Barceloneta", "Barranquitas", "Bayamon", "Boqueron", "Cabo Rojo", "Caguas", "Camuy", "Canovanas", "Carolina", "Castaner", "Catano", "Cayey", "Ceiba", "CHRISTIANSTED", "Ciales", "Cidra", "Coamo", "Comerio", "Corozal", "Coto Laurel", "Culebra", "Dorado", "Ensenada", "Fajardo", "Florida", "Ft Buchanan", "FREDERIKSTED", "Garrochales", "Guanica", "Guayama", "Guayanilla", "Guaynabo", "Gurabo", "Hatillo", "Hormigueros", "Humacao", "Isabela", "Jayuya", "Juana Diaz", "Juncos", "KINGSHILL", "La Plata", "Lajas", "Lares", "Las Marias", "Las Piedras", "Loiza", "Luquillo", "Manati", "Maricao", "Maunabo", "Mayaguez", "Mercedita", "Moca", "Morovis", "Naguabo", "Naranjito", "Orocovis", "Palmer", "Patillas", "Penuelas", "Ponce", "Puerto Real", "Pta Santiago", "Quebradillas", "Rincon", "Rio Blanco", "Rio Grande", "Roosevelt Rd", "Rosario", "Sabana Grande", "Sabana Hoyos", "Sabana Seca", "Saint Just", "Salinas", "San Antonio", "San German", "San Juan", "San Lorenzo", "San Sebastian", "Santa Isabel", "ST JOHN", "ST THOMAS", "Toa Alta", "Toa Baja", "Trujillo Alto", "Utuado", "Vega Alta", "Vega Baja", "Vieques", "Villalba", "Yabucoa", "Yauco"})
        Me.tbMunF.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.tbMunF.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.tbMunF.BackColor = System.Drawing.Color.Honeydew
        Me.tbMunF.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbMunF.Location = New System.Drawing.Point(589, 88)
        Me.tbMunF.MaxLength = 15
        Me.tbMunF.Name = "tbMunF"
        Me.tbMunF.Size = New System.Drawing.Size(143, 20)
        Me.tbMunF.TabIndex = 11
        Me.tbMunF.Tag = "Entre el Municipio"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(196, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.CausesValidation = False
        Me.Panel1.Controls.Add(Me.rb5)
        Me.Panel1.Controls.Add(Me.ub3)
        Me.Panel1.Controls.Add(Me.tbEmail)
        Me.Panel1.Controls.Add(Me.rb4)
        Me.Panel1.Controls.Add(Label4)
        Me.Panel1.Controls.Add(Me.rb3)
        Me.Panel1.Controls.Add(Label8)
        Me.Panel1.Controls.Add(Me.rb2)
        Me.Panel1.Controls.Add(Label12)
        Me.Panel1.Controls.Add(Label28)
        Me.Panel1.Controls.Add(Label5)
        Me.Panel1.Controls.Add(Me.rb1)
        Me.Panel1.Controls.Add(Me.mNumPat)
        Me.Panel1.Controls.Add(Me.mTelFax)
        Me.Panel1.Controls.Add(Me.mTelVoz)
        Me.Panel1.Controls.Add(Me.mZipF)
        Me.Panel1.Controls.Add(Me.mZipP)
        Me.Panel1.Controls.Add(Label22)
        Me.Panel1.Controls.Add(Me.tbExtVoz)
        Me.Panel1.Controls.Add(Me.tbPaisF)
        Me.Panel1.Controls.Add(Me.tbPaisP)
        Me.Panel1.Controls.Add(Me.tbMunF)
        Me.Panel1.Controls.Add(Label1)
        Me.Panel1.Controls.Add(Me.tbMunP)
        Me.Panel1.Controls.Add(Label25)
        Me.Panel1.Controls.Add(Me.tbDirF2)
        Me.Panel1.Controls.Add(Me.tbPosPer)
        Me.Panel1.Controls.Add(Me.tbDirP2)
        Me.Panel1.Controls.Add(Me.tbDirF1)
        Me.Panel1.Controls.Add(Me.tbPerCont)
        Me.Panel1.Controls.Add(Me.tbDirP1)
        Me.Panel1.Controls.Add(Label3)
        Me.Panel1.Controls.Add(Label16)
        Me.Panel1.Controls.Add(Label17)
        Me.Panel1.Controls.Add(Label18)
        Me.Panel1.Controls.Add(Label15)
        Me.Panel1.Controls.Add(Me.tbNomCom)
        Me.Panel1.Controls.Add(Label9)
        Me.Panel1.Controls.Add(Label13)
        Me.Panel1.Controls.Add(Label24)
        Me.Panel1.Controls.Add(Label14)
        Me.Panel1.Controls.Add(Label27)
        Me.Panel1.Controls.Add(Label23)
        Me.Panel1.Controls.Add(Label26)
        Me.Panel1.Controls.Add(Label7)
        Me.Panel1.Controls.Add(Label6)
        Me.Panel1.Controls.Add(Label11)
        Me.Panel1.Controls.Add(Label2)
        Me.Panel1.Location = New System.Drawing.Point(7, 10)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(904, 290)
        Me.Panel1.TabIndex = 579
        '
        'rb5
        '
        Me.rb5.BackColor = System.Drawing.Color.Transparent
        Me.rb5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb5.ForeColor = System.Drawing.Color.Red
        Me.rb5.Location = New System.Drawing.Point(634, 226)
        Me.rb5.Name = "rb5"
        Me.rb5.Size = New System.Drawing.Size(170, 20)
        Me.rb5.TabIndex = 586
        Me.rb5.Text = "Sucesión / Fideicomiso"
        Me.rb5.UseVisualStyleBackColor = False
        '
        'ub3
        '
        Appearance3.BackColor = System.Drawing.Color.LimeGreen
        Appearance3.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance3.BackGradientAlignment = CType(4, Infragistics.Win.GradientAlignment)
        Appearance3.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub3.Appearance = Appearance3
        Me.ub3.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista
        Me.ub3.Location = New System.Drawing.Point(591, 15)
        Me.ub3.Name = "ub3"
        Me.ub3.Size = New System.Drawing.Size(25, 21)
        Me.ub3.TabIndex = 582
        Me.ub3.TabStop = False
        Me.ub3.Text = "Sí"
        Me.ub3.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub3.WrapText = False
        '
        'tbEmail
        '
        Me.tbEmail.BackColor = System.Drawing.Color.Honeydew
        Me.tbEmail.Location = New System.Drawing.Point(589, 136)
        Me.tbEmail.MaxLength = 255
        Me.tbEmail.Name = "tbEmail"
        Me.tbEmail.Size = New System.Drawing.Size(194, 20)
        Me.tbEmail.TabIndex = 14
        Me.tbEmail.Tag = "Entre la dirección de Email (requiere la @ y la extension .com, .net, .edu, etc.)"
        '
        'rb4
        '
        Me.rb4.BackColor = System.Drawing.Color.Transparent
        Me.rb4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb4.ForeColor = System.Drawing.Color.Red
        Me.rb4.Location = New System.Drawing.Point(532, 226)
        Me.rb4.Name = "rb4"
        Me.rb4.Size = New System.Drawing.Size(99, 20)
        Me.rb4.TabIndex = 587
        Me.rb4.Text = "Soc Especial"
        Me.rb4.UseVisualStyleBackColor = False
        '
        'rb3
        '
        Me.rb3.BackColor = System.Drawing.Color.Transparent
        Me.rb3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb3.ForeColor = System.Drawing.Color.Red
        Me.rb3.Location = New System.Drawing.Point(450, 226)
        Me.rb3.Name = "rb3"
        Me.rb3.Size = New System.Drawing.Size(78, 20)
        Me.rb3.TabIndex = 585
        Me.rb3.Text = "Sociedad"
        Me.rb3.UseVisualStyleBackColor = False
        '
        'rb2
        '
        Me.rb2.BackColor = System.Drawing.Color.Transparent
        Me.rb2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb2.ForeColor = System.Drawing.Color.Red
        Me.rb2.Location = New System.Drawing.Point(352, 226)
        Me.rb2.Name = "rb2"
        Me.rb2.Size = New System.Drawing.Size(94, 20)
        Me.rb2.TabIndex = 583
        Me.rb2.Text = "Corporación"
        Me.rb2.UseVisualStyleBackColor = False
        '
        'rb1
        '
        Me.rb1.BackColor = System.Drawing.Color.Transparent
        Me.rb1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb1.ForeColor = System.Drawing.Color.Red
        Me.rb1.Location = New System.Drawing.Point(269, 226)
        Me.rb1.Name = "rb1"
        Me.rb1.Size = New System.Drawing.Size(78, 20)
        Me.rb1.TabIndex = 584
        Me.rb1.Text = "Individuo"
        Me.rb1.UseVisualStyleBackColor = False
        '
        'mTelFax
        '
        Me.mTelFax.BackColor = System.Drawing.Color.Honeydew
        Me.mTelFax.Culture = New System.Globalization.CultureInfo("es-PR")
        Me.mTelFax.Location = New System.Drawing.Point(589, 184)
        Me.mTelFax.Mask = "(###)-###-####"
        Me.mTelFax.Name = "mTelFax"
        Me.mTelFax.Size = New System.Drawing.Size(84, 20)
        Me.mTelFax.TabIndex = 17
        Me.mTelFax.Tag = "Entre el número de teléfono de Fax (opcional)"
        Me.mTelFax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mTelFax.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'mZipF
        '
        Me.mZipF.BackColor = System.Drawing.Color.Honeydew
        Me.mZipF.Culture = New System.Globalization.CultureInfo("es-PR")
        Me.mZipF.Location = New System.Drawing.Point(589, 112)
        Me.mZipF.Mask = "#####-####"
        Me.mZipF.Name = "mZipF"
        Me.mZipF.Size = New System.Drawing.Size(73, 20)
        Me.mZipF.TabIndex = 13
        Me.mZipF.Tag = "Entre la Zona Postal (Pueden ser 5 o 9 caracteres)"
        Me.mZipF.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mZipF.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'tbExtVoz
        '
        Me.tbExtVoz.AutoCompleteCustomSource.AddRange(New String() {"PR", "FL"})
        Me.tbExtVoz.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.tbExtVoz.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.tbExtVoz.BackColor = System.Drawing.Color.Honeydew
        Me.tbExtVoz.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbExtVoz.Location = New System.Drawing.Point(703, 160)
        Me.tbExtVoz.MaxLength = 4
        Me.tbExtVoz.Name = "tbExtVoz"
        Me.tbExtVoz.Size = New System.Drawing.Size(46, 20)
        Me.tbExtVoz.TabIndex = 16
        Me.tbExtVoz.Tag = "Entre la extensión"
        '
        'tbPaisF
        '
        Me.tbPaisF.AutoCompleteCustomSource.AddRange(New String() {"PR", "FL"})
        Me.tbPaisF.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.tbPaisF.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.tbPaisF.BackColor = System.Drawing.Color.Honeydew
        Me.tbPaisF.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbPaisF.Location = New System.Drawing.Point(771, 88)
        Me.tbPaisF.MaxLength = 2
        Me.tbPaisF.Name = "tbPaisF"
        Me.tbPaisF.Size = New System.Drawing.Size(24, 20)
        Me.tbPaisF.TabIndex = 12
        Me.tbPaisF.Tag = "Entre dos letras del Pais Ej. Puerto Rico = PR"
        '
        'tbPosPer
        '
        Me.tbPosPer.BackColor = System.Drawing.Color.Honeydew
        Me.tbPosPer.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbPosPer.Location = New System.Drawing.Point(200, 183)
        Me.tbPosPer.MaxLength = 12
        Me.tbPosPer.Name = "tbPosPer"
        Me.tbPosPer.Size = New System.Drawing.Size(101, 20)
        Me.tbPosPer.TabIndex = 8
        Me.tbPosPer.Tag = "Entre la posición que ocupa la persona de contacto"
        '
        'tbPerCont
        '
        Me.tbPerCont.BackColor = System.Drawing.Color.Honeydew
        Me.tbPerCont.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbPerCont.Location = New System.Drawing.Point(200, 160)
        Me.tbPerCont.MaxLength = 30
        Me.tbPerCont.Name = "tbPerCont"
        Me.tbPerCont.Size = New System.Drawing.Size(181, 20)
        Me.tbPerCont.TabIndex = 7
        Me.tbPerCont.Tag = "Entre el nombre de la persona de contacto"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Panel1)
        Me.Panel2.Location = New System.Drawing.Point(37, 213)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(921, 312)
        Me.Panel2.TabIndex = 580
        '
        'ub1
        '
        Appearance4.BackColor = System.Drawing.Color.LightGreen
        Appearance4.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance4.BackGradientAlignment = CType(4, Infragistics.Win.GradientAlignment)
        Appearance4.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub1.Appearance = Appearance4
        Me.ub1.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista
        Me.ub1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ub1.Location = New System.Drawing.Point(10, 13)
        Me.ub1.Name = "ub1"
        Me.ub1.Size = New System.Drawing.Size(163, 48)
        Me.ub1.TabIndex = 582
        Me.ub1.TabStop = False
        Me.ub1.Text = "Crear Compañía"
        Me.ub1.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub1.WrapText = False
        '
        'ub2
        '
        Appearance8.BackColor = System.Drawing.Color.LightGreen
        Appearance8.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance8.BackGradientAlignment = CType(4, Infragistics.Win.GradientAlignment)
        Appearance8.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub2.Appearance = Appearance8
        Me.ub2.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista
        Me.ub2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ub2.Location = New System.Drawing.Point(523, 13)
        Me.ub2.Name = "ub2"
        Me.ub2.Size = New System.Drawing.Size(163, 48)
        Me.ub2.TabIndex = 582
        Me.ub2.TabStop = False
        Me.ub2.Text = "Cerrar para Crear otra Compañía"
        Me.ub2.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        '
        'ReSize1
        '
        Me.ReSize1.About = Nothing
        Me.ReSize1.AutoCenterFormOnLoad = False
        Me.ReSize1.Enabled = False
        Me.ReSize1.InitialHostContainerHeight = 622.0R
        Me.ReSize1.InitialHostContainerWidth = 995.0R
        Me.ReSize1.Tag = Nothing
        '
        'ub4
        '
        UltraButtonAppearance.BackColor = System.Drawing.Color.LightGreen
        UltraButtonAppearance.BackColor2 = System.Drawing.Color.PowderBlue
        UltraButtonAppearance.BackGradientAlignment = CType(4, Infragistics.Win.GradientAlignment)
        UltraButtonAppearance.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub4.Appearance = UltraButtonAppearance
        Me.ub4.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista
        Me.ub4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ub4.Location = New System.Drawing.Point(181, 13)
        Me.ub4.Name = "ub4"
        Me.ub4.Size = New System.Drawing.Size(163, 48)
        Me.ub4.TabIndex = 582
        Me.ub4.TabStop = False
        Me.ub4.Text = "Convertir Compañías" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "de SP25"
        Me.ub4.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub4.WrapText = False
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.ub6)
        Me.Panel3.Controls.Add(Me.ub2)
        Me.Panel3.Controls.Add(Me.ub7)
        Me.Panel3.Controls.Add(Me.ub4)
        Me.Panel3.Controls.Add(Me.ub1)
        Me.Panel3.Location = New System.Drawing.Point(47, 536)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(906, 74)
        Me.Panel3.TabIndex = 583
        '
        'ub6
        '
        Appearance6.BackColor = System.Drawing.Color.GreenYellow
        Appearance6.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance6.BackGradientAlignment = CType(4, Infragistics.Win.GradientAlignment)
        Appearance6.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub6.Appearance = Appearance6
        Me.ub6.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista
        Me.ub6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ub6.Location = New System.Drawing.Point(733, 13)
        Me.ub6.Name = "ub6"
        Me.ub6.Size = New System.Drawing.Size(163, 48)
        Me.ub6.TabIndex = 582
        Me.ub6.TabStop = False
        Me.ub6.Text = "Pantalla Principal"
        Me.ub6.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        '
        'ub7
        '
        Appearance7.BackColor = System.Drawing.Color.LightGreen
        Appearance7.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance7.BackGradientAlignment = CType(4, Infragistics.Win.GradientAlignment)
        Appearance7.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub7.Appearance = Appearance7
        Me.ub7.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista
        Me.ub7.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ub7.Location = New System.Drawing.Point(352, 13)
        Me.ub7.Name = "ub7"
        Me.ub7.Size = New System.Drawing.Size(163, 48)
        Me.ub7.TabIndex = 582
        Me.ub7.TabStop = False
        Me.ub7.Text = "Migrar de la Versión" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2026 o mayor"
        Me.ub7.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub7.WrapText = False
        '
        'ub5
        '
        UltraButtonAppearance2.BackColor = System.Drawing.Color.LightGreen
        UltraButtonAppearance2.BackColor2 = System.Drawing.Color.PowderBlue
        UltraButtonAppearance2.BackGradientAlignment = CType(4, Infragistics.Win.GradientAlignment)
        UltraButtonAppearance2.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub5.Appearance = UltraButtonAppearance2
        Me.ub5.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista
        Me.ub5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ub5.Location = New System.Drawing.Point(842, 153)
        Me.ub5.Name = "ub5"
        Me.ub5.Size = New System.Drawing.Size(116, 48)
        Me.ub5.TabIndex = 582
        Me.ub5.TabStop = False
        Me.ub5.Text = "Hace copia DB"
        Me.ub5.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub5.Visible = False
        Me.ub5.WrapText = False
        '
        'CrearEditarComp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(196, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.CausesValidation = False
        Me.ClientSize = New System.Drawing.Size(995, 622)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.ub5)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(PictureBox2)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label39)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "CrearEditarComp"
        Me.ShowInTaskbar = False
        Me.Text = "Crear / Editar Compañías"
        CType(PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents tbNomCom As System.Windows.Forms.TextBox
    Friend WithEvents tbDirP1 As System.Windows.Forms.TextBox
    Friend WithEvents mZipP As System.Windows.Forms.MaskedTextBox
    Friend WithEvents tbPaisP As System.Windows.Forms.TextBox
    Friend WithEvents tbMunP As System.Windows.Forms.TextBox
    Friend WithEvents mTelVoz As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mNumPat As System.Windows.Forms.MaskedTextBox
    Friend WithEvents tbDirP2 As System.Windows.Forms.TextBox
    Friend WithEvents tbMunF As System.Windows.Forms.TextBox
    Friend WithEvents tbDirF2 As System.Windows.Forms.TextBox
    Friend WithEvents tbDirF1 As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents tbPaisF As System.Windows.Forms.TextBox
    Friend WithEvents Label39 As Label
    Friend WithEvents mTelFax As MaskedTextBox
    Friend WithEvents Panel2 As Panel
    Friend WithEvents tbEmail As TextBox
    Friend WithEvents mZipF As MaskedTextBox
    Friend WithEvents ub1 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents ub2 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents ReSize1 As LarcomAndYoung.Windows.Forms.ReSize
    Friend WithEvents rb5 As RadioButton
    Friend WithEvents rb4 As RadioButton
    Friend WithEvents rb3 As RadioButton
    Friend WithEvents rb2 As RadioButton
    Friend WithEvents rb1 As RadioButton
    Friend WithEvents ub3 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents tbExtVoz As TextBox
    Friend WithEvents tbPosPer As TextBox
    Friend WithEvents tbPerCont As TextBox
    Friend WithEvents ub4 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents Panel3 As Panel
    Friend WithEvents ub5 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents ub6 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents ub7 As Infragistics.Win.Misc.UltraButton
End Class
