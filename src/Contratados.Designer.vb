Partial Class Contratados
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim PictureBox2 As System.Windows.Forms.PictureBox
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Contratados))
        Dim Label2 As System.Windows.Forms.Label
        Dim Label22 As System.Windows.Forms.Label
        Dim Label16 As System.Windows.Forms.Label
        Dim Label41 As System.Windows.Forms.Label
        Dim Label29 As System.Windows.Forms.Label
        Dim Label17 As System.Windows.Forms.Label
        Dim Label20 As System.Windows.Forms.Label
        Dim Label30 As System.Windows.Forms.Label
        Dim Label31 As System.Windows.Forms.Label
        Dim Label24 As System.Windows.Forms.Label
        Dim Label33 As System.Windows.Forms.Label
        Dim Label32 As System.Windows.Forms.Label
        Dim Label18 As System.Windows.Forms.Label
        Dim Label34 As System.Windows.Forms.Label
        Dim Label23 As System.Windows.Forms.Label
        Dim Label19 As System.Windows.Forms.Label
        Dim Label7 As System.Windows.Forms.Label
        Dim Label6 As System.Windows.Forms.Label
        Dim Label42 As System.Windows.Forms.Label
        Dim Label4 As System.Windows.Forms.Label
        Dim Label55 As System.Windows.Forms.Label
        Dim Label45 As System.Windows.Forms.Label
        Dim Label12 As System.Windows.Forms.Label
        Dim Label13 As System.Windows.Forms.Label
        Dim Label14 As System.Windows.Forms.Label
        Dim Label44 As System.Windows.Forms.Label
        Dim Label46 As System.Windows.Forms.Label
        Dim Label35 As System.Windows.Forms.Label
        Dim Label25 As System.Windows.Forms.Label
        Dim Label37 As System.Windows.Forms.Label
        Dim Label36 As System.Windows.Forms.Label
        Dim Label21 As System.Windows.Forms.Label
        Dim Label56 As System.Windows.Forms.Label
        Dim Label40 As System.Windows.Forms.Label
        Dim Label15 As System.Windows.Forms.Label
        Dim Label5 As System.Windows.Forms.Label
        Dim Label9 As System.Windows.Forms.Label
        Dim Label8 As System.Windows.Forms.Label
        Dim Label11 As System.Windows.Forms.Label
        Dim Label26 As System.Windows.Forms.Label
        Dim Label27 As System.Windows.Forms.Label
        Dim Label28 As System.Windows.Forms.Label
        Dim Label43 As System.Windows.Forms.Label
        Dim Label53 As System.Windows.Forms.Label
        Dim Label52 As System.Windows.Forms.Label
        Dim Label54 As System.Windows.Forms.Label
        Dim Label57 As System.Windows.Forms.Label
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.ub04 = New Infragistics.Win.Misc.UltraButton
        Me.Label48 = New System.Windows.Forms.Label
        Me.lbExplic = New System.Windows.Forms.Label
        Me.ub26 = New Infragistics.Win.Misc.UltraButton
        Me.tbCodigoS = New System.Windows.Forms.TextBox
        Me.ub03 = New Infragistics.Win.Misc.UltraButton
        Me.ub01 = New Infragistics.Win.Misc.UltraButton
        Me.Label50 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.ub09 = New Infragistics.Win.Misc.UltraButton
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.ListBox2 = New System.Windows.Forms.ListBox
        Me.ReSize1 = New LarcomAndYoung.Windows.Forms.ReSize(Me.components)
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.ub24 = New Infragistics.Win.Misc.UltraButton
        Me.ub25 = New Infragistics.Win.Misc.UltraButton
        Me.Panel22 = New System.Windows.Forms.Panel
        Me.mNR2 = New System.Windows.Forms.MaskedTextBox
        Me.mNR1 = New System.Windows.Forms.MaskedTextBox
        Me.Label110 = New System.Windows.Forms.Label
        Me.Label114 = New System.Windows.Forms.Label
        Me.Label111 = New System.Windows.Forms.Label
        Me.Label115 = New System.Windows.Forms.Label
        Me.Label112 = New System.Windows.Forms.Label
        Me.ckP4 = New System.Windows.Forms.CheckBox
        Me.ckP2 = New System.Windows.Forms.CheckBox
        Me.ckP3 = New System.Windows.Forms.CheckBox
        Me.ckP1 = New System.Windows.Forms.CheckBox
        Me.Label116 = New System.Windows.Forms.Label
        Me.Label113 = New System.Windows.Forms.Label
        Me.lbDep = New System.Windows.Forms.ListBox
        Me.lbProy = New System.Windows.Forms.ListBox
        Me.lbCat = New System.Windows.Forms.ListBox
        Me.tbPaisP = New System.Windows.Forms.TextBox
        Me.Label51 = New System.Windows.Forms.Label
        Me.mZipP = New System.Windows.Forms.MaskedTextBox
        Me.tbMunP = New System.Windows.Forms.TextBox
        Me.tbDirP2 = New System.Windows.Forms.TextBox
        Me.tbTipoServ = New System.Windows.Forms.TextBox
        Me.tbRelevo = New System.Windows.Forms.TextBox
        Me.tbEmail = New System.Windows.Forms.TextBox
        Me.tbDirP1 = New System.Windows.Forms.TextBox
        Me.tbDep = New System.Windows.Forms.TextBox
        Me.tbLic = New System.Windows.Forms.TextBox
        Me.tbProy = New System.Windows.Forms.TextBox
        Me.tbDedCom1 = New System.Windows.Forms.TextBox
        Me.tbDedCom3 = New System.Windows.Forms.TextBox
        Me.tbDedCom2 = New System.Windows.Forms.TextBox
        Me.tbDedCom4 = New System.Windows.Forms.TextBox
        Me.tbAnoServ = New System.Windows.Forms.TextBox
        Me.tbCat = New System.Windows.Forms.TextBox
        Me.tbNombre = New System.Windows.Forms.TextBox
        Me.mTelVoz = New System.Windows.Forms.MaskedTextBox
        Me.mTelFax = New System.Windows.Forms.MaskedTextBox
        Me.mTelEmer = New System.Windows.Forms.MaskedTextBox
        Me.tbApePat = New System.Windows.Forms.TextBox
        Me.tbApeMat = New System.Windows.Forms.TextBox
        Me.tbInicial = New System.Windows.Forms.TextBox
        Me.mNumSS = New System.Windows.Forms.MaskedTextBox
        Me.tbCodigo = New System.Windows.Forms.TextBox
        Me.tbTip1 = New System.Windows.Forms.TextBox
        Me.tbDed1 = New System.Windows.Forms.TextBox
        Me.tbDed3 = New System.Windows.Forms.TextBox
        Me.tbDed2 = New System.Windows.Forms.TextBox
        Me.tbDed4 = New System.Windows.Forms.TextBox
        Me.tbCanFij = New System.Windows.Forms.TextBox
        Me.tbTip2 = New System.Windows.Forms.TextBox
        Me.tbTip3 = New System.Windows.Forms.TextBox
        Me.mFecIng = New System.Windows.Forms.MaskedTextBox
        Me.ub07 = New Infragistics.Win.Misc.UltraButton
        Me.ub08 = New Infragistics.Win.Misc.UltraButton
        Me.ub02 = New Infragistics.Win.Misc.UltraButton
        Me.lbPanPara = New System.Windows.Forms.Label
        Me.ub06 = New Infragistics.Win.Misc.UltraButton
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.tbNuevoCod = New System.Windows.Forms.TextBox
        Me.ub11 = New Infragistics.Win.Misc.UltraButton
        Me.ub10 = New Infragistics.Win.Misc.UltraButton
        Me.rb1 = New System.Windows.Forms.RadioButton
        Me.rb2 = New System.Windows.Forms.RadioButton
        Me.ub23 = New Infragistics.Win.Misc.UltraButton
        Me.Ck1 = New System.Windows.Forms.CheckBox
        Me.Ck2 = New System.Windows.Forms.CheckBox
        Me.lbMsg = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.cb1 = New System.Windows.Forms.ComboBox
        Me.ub05 = New Infragistics.Win.Misc.UltraButton
        PictureBox2 = New System.Windows.Forms.PictureBox
        Label2 = New System.Windows.Forms.Label
        Label22 = New System.Windows.Forms.Label
        Label16 = New System.Windows.Forms.Label
        Label41 = New System.Windows.Forms.Label
        Label29 = New System.Windows.Forms.Label
        Label17 = New System.Windows.Forms.Label
        Label20 = New System.Windows.Forms.Label
        Label30 = New System.Windows.Forms.Label
        Label31 = New System.Windows.Forms.Label
        Label24 = New System.Windows.Forms.Label
        Label33 = New System.Windows.Forms.Label
        Label32 = New System.Windows.Forms.Label
        Label18 = New System.Windows.Forms.Label
        Label34 = New System.Windows.Forms.Label
        Label23 = New System.Windows.Forms.Label
        Label19 = New System.Windows.Forms.Label
        Label7 = New System.Windows.Forms.Label
        Label6 = New System.Windows.Forms.Label
        Label42 = New System.Windows.Forms.Label
        Label4 = New System.Windows.Forms.Label
        Label55 = New System.Windows.Forms.Label
        Label45 = New System.Windows.Forms.Label
        Label12 = New System.Windows.Forms.Label
        Label13 = New System.Windows.Forms.Label
        Label14 = New System.Windows.Forms.Label
        Label44 = New System.Windows.Forms.Label
        Label46 = New System.Windows.Forms.Label
        Label35 = New System.Windows.Forms.Label
        Label25 = New System.Windows.Forms.Label
        Label37 = New System.Windows.Forms.Label
        Label36 = New System.Windows.Forms.Label
        Label21 = New System.Windows.Forms.Label
        Label56 = New System.Windows.Forms.Label
        Label40 = New System.Windows.Forms.Label
        Label15 = New System.Windows.Forms.Label
        Label5 = New System.Windows.Forms.Label
        Label9 = New System.Windows.Forms.Label
        Label8 = New System.Windows.Forms.Label
        Label11 = New System.Windows.Forms.Label
        Label26 = New System.Windows.Forms.Label
        Label27 = New System.Windows.Forms.Label
        Label28 = New System.Windows.Forms.Label
        Label43 = New System.Windows.Forms.Label
        Label53 = New System.Windows.Forms.Label
        Label52 = New System.Windows.Forms.Label
        Label54 = New System.Windows.Forms.Label
        Label57 = New System.Windows.Forms.Label
        CType(PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel22.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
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
        'Label2
        '
        Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label2.Location = New System.Drawing.Point(223, 7)
        Label2.Name = "Label2"
        Label2.Size = New System.Drawing.Size(195, 15)
        Label2.TabIndex = 9
        Label2.Text = "<< Buscar un Contratado"
        Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label22
        '
        Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label22.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label22.Location = New System.Drawing.Point(80, 189)
        Label22.Name = "Label22"
        Label22.Size = New System.Drawing.Size(142, 15)
        Label22.TabIndex = 9
        Label22.Text = "Número Seguro Social"
        Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label16.ForeColor = System.Drawing.Color.MediumVioletRed
        Label16.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label16.Location = New System.Drawing.Point(551, 110)
        Label16.Name = "Label16"
        Label16.Size = New System.Drawing.Size(172, 34)
        Label16.TabIndex = 9
        Label16.Text = "Si va a pagar por horas," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "entre el Tipo (rate) por hora" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label41
        '
        Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label41.ForeColor = System.Drawing.Color.MediumVioletRed
        Label41.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label41.Location = New System.Drawing.Point(137, 345)
        Label41.Name = "Label41"
        Label41.Size = New System.Drawing.Size(252, 34)
        Label41.TabIndex = 9
        Label41.Text = "Estas cantidades se descuentan en cada" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "pago que efectue a este contratad" & _
            "o"
        Label41.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label29
        '
        Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label29.ForeColor = System.Drawing.Color.MediumVioletRed
        Label29.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label29.Location = New System.Drawing.Point(732, 110)
        Label29.Name = "Label29"
        Label29.Size = New System.Drawing.Size(170, 34)
        Label29.TabIndex = 9
        Label29.Text = "Si va a pagar una cantidad" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "fija, éntrela aquí"
        Label29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label17
        '
        Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label17.Location = New System.Drawing.Point(137, 165)
        Label17.Name = "Label17"
        Label17.Size = New System.Drawing.Size(85, 18)
        Label17.TabIndex = 47
        Label17.Text = "Zona Postal"
        Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label20
        '
        Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label20.ForeColor = System.Drawing.Color.RoyalBlue
        Label20.Location = New System.Drawing.Point(552, 146)
        Label20.Name = "Label20"
        Label20.Size = New System.Drawing.Size(97, 18)
        Label20.TabIndex = 40
        Label20.Text = "Tipo por Hora 1"
        Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label30
        '
        Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label30.ForeColor = System.Drawing.Color.RoyalBlue
        Label30.Location = New System.Drawing.Point(727, 146)
        Label30.Name = "Label30"
        Label30.Size = New System.Drawing.Size(86, 18)
        Label30.TabIndex = 40
        Label30.Text = "Cantidad Fija"
        Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label31
        '
        Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label31.ForeColor = System.Drawing.Color.RoyalBlue
        Label31.Location = New System.Drawing.Point(54, 383)
        Label31.Name = "Label31"
        Label31.Size = New System.Drawing.Size(111, 18)
        Label31.TabIndex = 40
        Label31.Text = "Deducción Fija 1"
        Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label24
        '
        Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label24.Location = New System.Drawing.Point(372, 141)
        Label24.Name = "Label24"
        Label24.Size = New System.Drawing.Size(33, 18)
        Label24.TabIndex = 43
        Label24.Text = "País"
        Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label33
        '
        Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label33.ForeColor = System.Drawing.Color.RoyalBlue
        Label33.Location = New System.Drawing.Point(54, 427)
        Label33.Name = "Label33"
        Label33.Size = New System.Drawing.Size(111, 18)
        Label33.TabIndex = 40
        Label33.Text = "Deducción Fija 3"
        Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label32
        '
        Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label32.ForeColor = System.Drawing.Color.RoyalBlue
        Label32.Location = New System.Drawing.Point(54, 405)
        Label32.Name = "Label32"
        Label32.Size = New System.Drawing.Size(111, 18)
        Label32.TabIndex = 40
        Label32.Text = "Deducción Fija 2"
        Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label18
        '
        Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label18.ForeColor = System.Drawing.Color.RoyalBlue
        Label18.Location = New System.Drawing.Point(552, 167)
        Label18.Name = "Label18"
        Label18.Size = New System.Drawing.Size(97, 18)
        Label18.TabIndex = 40
        Label18.Text = "Tipo por Hora 2"
        Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label34
        '
        Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label34.ForeColor = System.Drawing.Color.RoyalBlue
        Label34.Location = New System.Drawing.Point(54, 449)
        Label34.Name = "Label34"
        Label34.Size = New System.Drawing.Size(111, 18)
        Label34.TabIndex = 40
        Label34.Text = "Deducción Fija 4"
        Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label23
        '
        Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label23.Location = New System.Drawing.Point(80, 142)
        Label23.Name = "Label23"
        Label23.Size = New System.Drawing.Size(142, 18)
        Label23.TabIndex = 40
        Label23.Text = "Municipio/Ciudad"
        Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label19
        '
        Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label19.ForeColor = System.Drawing.Color.RoyalBlue
        Label19.Location = New System.Drawing.Point(552, 189)
        Label19.Name = "Label19"
        Label19.Size = New System.Drawing.Size(97, 18)
        Label19.TabIndex = 40
        Label19.Text = "Tipo por Hora 3"
        Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label7.ForeColor = System.Drawing.Color.RoyalBlue
        Label7.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label7.Location = New System.Drawing.Point(75, 123)
        Label7.Name = "Label7"
        Label7.Size = New System.Drawing.Size(147, 15)
        Label7.TabIndex = 9
        Label7.Text = "Dirección Postal 2"
        Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label6.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label6.Location = New System.Drawing.Point(75, 101)
        Label6.Name = "Label6"
        Label6.Size = New System.Drawing.Size(147, 15)
        Label6.TabIndex = 9
        Label6.Text = "Dirección Postal 1"
        Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label42
        '
        Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label42.ForeColor = System.Drawing.Color.RoyalBlue
        Label42.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label42.Location = New System.Drawing.Point(44, 299)
        Label42.Name = "Label42"
        Label42.Size = New System.Drawing.Size(178, 15)
        Label42.TabIndex = 9
        Label42.Text = "Tipo Servicio que Ofrece"
        Label42.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label4.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label4.Location = New System.Drawing.Point(75, 33)
        Label4.Name = "Label4"
        Label4.Size = New System.Drawing.Size(147, 15)
        Label4.TabIndex = 9
        Label4.Text = "Código de Identificación"
        Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label55
        '
        Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label55.ForeColor = System.Drawing.Color.RoyalBlue
        Label55.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label55.Location = New System.Drawing.Point(541, 394)
        Label55.Name = "Label55"
        Label55.Size = New System.Drawing.Size(178, 15)
        Label55.TabIndex = 9
        Label55.Text = "Número Relevo (si aplica)"
        Label55.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label45
        '
        Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label45.ForeColor = System.Drawing.Color.RoyalBlue
        Label45.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label45.Location = New System.Drawing.Point(178, 321)
        Label45.Name = "Label45"
        Label45.Size = New System.Drawing.Size(44, 15)
        Label45.TabIndex = 9
        Label45.Text = "Email"
        Label45.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label12.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label12.Location = New System.Drawing.Point(75, 211)
        Label12.Name = "Label12"
        Label12.Size = New System.Drawing.Size(147, 15)
        Label12.TabIndex = 9
        Label12.Text = "Fecha Ingreso"
        Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label13.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label13.Location = New System.Drawing.Point(125, 233)
        Label13.Name = "Label13"
        Label13.Size = New System.Drawing.Size(97, 15)
        Label13.TabIndex = 9
        Label13.Text = "Departamento"
        Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label14.ForeColor = System.Drawing.Color.RoyalBlue
        Label14.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label14.Location = New System.Drawing.Point(354, 233)
        Label14.Name = "Label14"
        Label14.Size = New System.Drawing.Size(62, 15)
        Label14.TabIndex = 13
        Label14.Text = "Proyecto"
        Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label44
        '
        Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label44.ForeColor = System.Drawing.Color.Crimson
        Label44.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label44.Location = New System.Drawing.Point(293, 211)
        Label44.Name = "Label44"
        Label44.Size = New System.Drawing.Size(84, 15)
        Label44.TabIndex = 13
        Label44.Text = "dd/mm/aaaa"
        Label44.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label46
        '
        Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label46.ForeColor = System.Drawing.Color.Crimson
        Label46.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label46.Location = New System.Drawing.Point(629, 316)
        Label46.Name = "Label46"
        Label46.Size = New System.Drawing.Size(49, 15)
        Label46.TabIndex = 13
        Label46.Text = "AA:MM"
        Label46.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label35
        '
        Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label35.ForeColor = System.Drawing.Color.RoyalBlue
        Label35.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label35.Location = New System.Drawing.Point(238, 385)
        Label35.Name = "Label35"
        Label35.Size = New System.Drawing.Size(79, 15)
        Label35.TabIndex = 9
        Label35.Text = "Descripción"
        Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label25
        '
        Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label25.ForeColor = System.Drawing.Color.RoyalBlue
        Label25.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label25.Location = New System.Drawing.Point(126, 255)
        Label25.Name = "Label25"
        Label25.Size = New System.Drawing.Size(97, 15)
        Label25.TabIndex = 9
        Label25.Text = "Licencia Núm."
        Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label37
        '
        Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label37.ForeColor = System.Drawing.Color.RoyalBlue
        Label37.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label37.Location = New System.Drawing.Point(238, 429)
        Label37.Name = "Label37"
        Label37.Size = New System.Drawing.Size(79, 15)
        Label37.TabIndex = 9
        Label37.Text = "Descripción"
        Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label36
        '
        Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label36.ForeColor = System.Drawing.Color.RoyalBlue
        Label36.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label36.Location = New System.Drawing.Point(238, 407)
        Label36.Name = "Label36"
        Label36.Size = New System.Drawing.Size(79, 15)
        Label36.TabIndex = 9
        Label36.Text = "Descripción"
        Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label21
        '
        Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label21.ForeColor = System.Drawing.Color.RoyalBlue
        Label21.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label21.Location = New System.Drawing.Point(457, 300)
        Label21.Name = "Label21"
        Label21.Size = New System.Drawing.Size(172, 15)
        Label21.TabIndex = 9
        Label21.Text = "Años y/o Meses de Servicio"
        Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label56
        '
        Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label56.ForeColor = System.Drawing.Color.Blue
        Label56.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label56.Location = New System.Drawing.Point(509, 415)
        Label56.Name = "Label56"
        Label56.Size = New System.Drawing.Size(397, 15)
        Label56.TabIndex = 9
        Label56.Text = "Si este contratado tiene un relevo para exención, escoja la razón "
        Label56.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label40
        '
        Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label40.ForeColor = System.Drawing.Color.RoyalBlue
        Label40.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label40.Location = New System.Drawing.Point(238, 451)
        Label40.Name = "Label40"
        Label40.Size = New System.Drawing.Size(79, 15)
        Label40.TabIndex = 9
        Label40.Text = "Descripción"
        Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label15.ForeColor = System.Drawing.Color.RoyalBlue
        Label15.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label15.Location = New System.Drawing.Point(579, 233)
        Label15.Name = "Label15"
        Label15.Size = New System.Drawing.Size(67, 15)
        Label15.TabIndex = 9
        Label15.Text = "Categoría"
        Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label5.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label5.Location = New System.Drawing.Point(222, 54)
        Label5.Name = "Label5"
        Label5.Size = New System.Drawing.Size(205, 15)
        Label5.TabIndex = 9
        Label5.Text = "Nombre Propio o de la Empresa"
        Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label9.ForeColor = System.Drawing.Color.RoyalBlue
        Label9.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label9.Location = New System.Drawing.Point(472, 52)
        Label9.Name = "Label9"
        Label9.Size = New System.Drawing.Size(205, 15)
        Label9.TabIndex = 9
        Label9.Text = "Apellido Paterno"
        Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label8.ForeColor = System.Drawing.Color.RoyalBlue
        Label8.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label8.Location = New System.Drawing.Point(427, 52)
        Label8.Name = "Label8"
        Label8.Size = New System.Drawing.Size(44, 15)
        Label8.TabIndex = 9
        Label8.Text = "Inicial"
        Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label11.ForeColor = System.Drawing.Color.RoyalBlue
        Label11.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label11.Location = New System.Drawing.Point(681, 53)
        Label11.Name = "Label11"
        Label11.Size = New System.Drawing.Size(205, 15)
        Label11.TabIndex = 9
        Label11.Text = "Apellido Materno"
        Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label26
        '
        Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label26.ForeColor = System.Drawing.Color.RoyalBlue
        Label26.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label26.Location = New System.Drawing.Point(133, 276)
        Label26.Name = "Label26"
        Label26.Size = New System.Drawing.Size(88, 15)
        Label26.TabIndex = 9
        Label26.Text = "Teléfono Voz"
        Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label27
        '
        Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label27.ForeColor = System.Drawing.Color.RoyalBlue
        Label27.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label27.Location = New System.Drawing.Point(309, 276)
        Label27.Name = "Label27"
        Label27.Size = New System.Drawing.Size(86, 15)
        Label27.TabIndex = 9
        Label27.Text = "Teléfono Fax"
        Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label28
        '
        Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label28.ForeColor = System.Drawing.Color.RoyalBlue
        Label28.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label28.Location = New System.Drawing.Point(486, 276)
        Label28.Name = "Label28"
        Label28.Size = New System.Drawing.Size(127, 15)
        Label28.TabIndex = 9
        Label28.Text = "Teléfono Emergencia"
        Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label43
        '
        Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label43.ForeColor = System.Drawing.Color.RoyalBlue
        Label43.Location = New System.Drawing.Point(746, 4)
        Label43.Name = "Label43"
        Label43.Size = New System.Drawing.Size(227, 18)
        Label43.TabIndex = 47
        Label43.Text = "Nota: Campos en Azul son Opcionales"
        Label43.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label53
        '
        Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label53.ForeColor = System.Drawing.Color.RoyalBlue
        Label53.Location = New System.Drawing.Point(12, 61)
        Label53.Name = "Label53"
        Label53.Size = New System.Drawing.Size(220, 14)
        Label53.TabIndex = 40
        Label53.Text = "Entre el nuevo código y presione OK"
        Label53.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label52
        '
        Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label52.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label52.Location = New System.Drawing.Point(3, 3)
        Label52.Name = "Label52"
        Label52.Size = New System.Drawing.Size(283, 49)
        Label52.TabIndex = 9
        Label52.Text = "Advertencia:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Al cambiar el código, previos infor" & _
            "mes impresos serán diferentes a los nuevos que imprima."
        Label52.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label54
        '
        Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label54.ForeColor = System.Drawing.Color.Crimson
        Label54.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label54.Location = New System.Drawing.Point(80, 475)
        Label54.Name = "Label54"
        Label54.Size = New System.Drawing.Size(100, 15)
        Label54.TabIndex = 585
        Label54.Text = "Tipo de Entidad"
        Label54.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label57
        '
        Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label57.ForeColor = System.Drawing.Color.Crimson
        Label57.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label57.Location = New System.Drawing.Point(590, 462)
        Label57.Name = "Label57"
        Label57.Size = New System.Drawing.Size(91, 47)
        Label57.TabIndex = 13
        Label57.Text = "aqui hay un lb message no visible"
        Label57.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Label57.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label10.Location = New System.Drawing.Point(57, 7)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(297, 26)
        Me.Label10.TabIndex = 22
        Me.Label10.Text = "Crear o Editar Contratados"
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.MediumSlateBlue
        Me.Label38.Location = New System.Drawing.Point(3, 42)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(1003, 7)
        Me.Label38.TabIndex = 569
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel4)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.ListBox1)
        Me.Panel1.Controls.Add(Me.ub04)
        Me.Panel1.Controls.Add(Me.Label48)
        Me.Panel1.Controls.Add(Me.lbExplic)
        Me.Panel1.Controls.Add(Me.ub26)
        Me.Panel1.Controls.Add(Me.tbCodigoS)
        Me.Panel1.Controls.Add(Me.ub03)
        Me.Panel1.Controls.Add(Me.ub01)
        Me.Panel1.Controls.Add(Me.Label50)
        Me.Panel1.Controls.Add(Me.Label49)
        Me.Panel1.Controls.Add(Label2)
        Me.Panel1.Location = New System.Drawing.Point(6, 52)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(987, 562)
        Me.Panel1.TabIndex = 582
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.MediumSlateBlue
        Me.Panel4.Location = New System.Drawing.Point(532, 368)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(3, 124)
        Me.Panel4.TabIndex = 584
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.DarkOrange
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Yellow
        Me.Label1.Location = New System.Drawing.Point(728, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(255, 21)
        Me.Label1.TabIndex = 583
        Me.Label1.Text = "Listado de Contratados Activos"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.MediumSlateBlue
        Me.Label3.Location = New System.Drawing.Point(2, 489)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(988, 7)
        Me.Label3.TabIndex = 569
        '
        'ListBox1
        '
        Me.ListBox1.AllowDrop = True
        Me.ListBox1.BackColor = System.Drawing.Color.LightCyan
        Me.ListBox1.CausesValidation = False
        Me.ListBox1.ColumnWidth = 120
        Me.ListBox1.Location = New System.Drawing.Point(3, 27)
        Me.ListBox1.MultiColumn = True
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(980, 342)
        Me.ListBox1.TabIndex = 0
        Me.ListBox1.TabStop = False
        Me.ListBox1.UseTabStops = False
        '
        'ub04
        '
        Appearance1.BackColor = System.Drawing.Color.Gold
        Appearance1.BackColor2 = System.Drawing.Color.Yellow
        Appearance1.BackGradientAlignment = Infragistics.Win.GradientAlignment.PerpendicularWithPaintAreaWidth
        Appearance1.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub04.Appearance = Appearance1
        Me.ub04.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista
        Me.ub04.Location = New System.Drawing.Point(8, 514)
        Me.ub04.Name = "ub04"
        Me.ub04.Size = New System.Drawing.Size(182, 30)
        Me.ub04.TabIndex = 582
        Me.ub04.TabStop = False
        Me.ub04.Text = "Listado de Contratados Inactivos"
        Me.ub04.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub04.WrapText = False
        '
        'Label48
        '
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.Color.MediumVioletRed
        Me.Label48.Location = New System.Drawing.Point(537, 402)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(452, 83)
        Me.Label48.TabIndex = 11
        Me.Label48.Text = resources.GetString("Label48.Text")
        '
        'lbExplic
        '
        Me.lbExplic.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbExplic.ForeColor = System.Drawing.Color.MediumVioletRed
        Me.lbExplic.Location = New System.Drawing.Point(7, 407)
        Me.lbExplic.Name = "lbExplic"
        Me.lbExplic.Size = New System.Drawing.Size(526, 69)
        Me.lbExplic.TabIndex = 11
        Me.lbExplic.Text = "a) Presione un sólo Click sobre el Código o..." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "b) Entre el Código en el Encasillad" & _
            "o 'Buscar Contratados' arriba y presionar ENTER o TAB"
        '
        'ub26
        '
        Appearance2.BackColor = System.Drawing.Color.MediumAquamarine
        Appearance2.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance2.BackColorDisabled = System.Drawing.Color.DarkGray
        Appearance2.BackGradientAlignment = Infragistics.Win.GradientAlignment.PerpendicularWithPaintAreaWidth
        Appearance2.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub26.Appearance = Appearance2
        Me.ub26.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista
        Me.ub26.Location = New System.Drawing.Point(869, 514)
        Me.ub26.Name = "ub26"
        Me.ub26.Size = New System.Drawing.Size(104, 30)
        Me.ub26.TabIndex = 582
        Me.ub26.TabStop = False
        Me.ub26.Text = "Pantalla Principal"
        Me.ub26.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub26.WrapText = False
        '
        'tbCodigoS
        '
        Me.tbCodigoS.BackColor = System.Drawing.Color.LightCyan
        Me.tbCodigoS.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbCodigoS.Location = New System.Drawing.Point(3, 5)
        Me.tbCodigoS.MaxLength = 50
        Me.tbCodigoS.Name = "tbCodigoS"
        Me.tbCodigoS.Size = New System.Drawing.Size(219, 20)
        Me.tbCodigoS.TabIndex = 0
        Me.tbCodigoS.Tag = "Entre el Código para Buscar al Contratado"
        '
        'ub03
        '
        Appearance3.BackColor = System.Drawing.Color.LimeGreen
        Appearance3.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance3.BackColorDisabled = System.Drawing.Color.DarkGray
        Appearance3.BackGradientAlignment = Infragistics.Win.GradientAlignment.PerpendicularWithPaintAreaWidth
        Appearance3.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub03.Appearance = Appearance3
        Me.ub03.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista
        Me.ub03.Location = New System.Drawing.Point(746, 514)
        Me.ub03.Name = "ub03"
        Me.ub03.Size = New System.Drawing.Size(93, 30)
        Me.ub03.TabIndex = 582
        Me.ub03.TabStop = False
        Me.ub03.Text = "Sortear"
        Me.ub03.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub03.WrapText = False
        '
        'ub01
        '
        Appearance5.BackColor = System.Drawing.Color.LimeGreen
        Appearance5.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance5.BackColorDisabled = System.Drawing.Color.DarkGray
        Appearance5.BackGradientAlignment = Infragistics.Win.GradientAlignment.PerpendicularWithPaintAreaWidth
        Appearance5.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub01.Appearance = Appearance5
        Me.ub01.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista
        Me.ub01.Location = New System.Drawing.Point(642, 514)
        Me.ub01.Name = "ub01"
        Me.ub01.Size = New System.Drawing.Size(93, 30)
        Me.ub01.TabIndex = 582
        Me.ub01.TabStop = False
        Me.ub01.Text = "Añadir"
        Me.ub01.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub01.WrapText = False
        '
        'Label50
        '
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label50.Location = New System.Drawing.Point(539, 379)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(226, 15)
        Me.Label50.TabIndex = 9
        Me.Label50.Text = "Para Sortear Contratados:"
        '
        'Label49
        '
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label49.Location = New System.Drawing.Point(21, 382)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(190, 20)
        Me.Label49.TabIndex = 9
        Me.Label49.Text = "Para Editar un Contratado:"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Panel3.Controls.Add(Me.ub09)
        Me.Panel3.Controls.Add(Me.Label47)
        Me.Panel3.Controls.Add(Me.Label39)
        Me.Panel3.Controls.Add(Me.ListBox2)
        Me.Panel3.Location = New System.Drawing.Point(959, 143)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(249, 563)
        Me.Panel3.TabIndex = 584
        Me.Panel3.Visible = False
        '
        'ub09
        '
        Appearance6.BackColor = System.Drawing.Color.LimeGreen
        Appearance6.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance6.BackGradientAlignment = Infragistics.Win.GradientAlignment.PerpendicularWithPaintAreaWidth
        Appearance6.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub09.Appearance = Appearance6
        Me.ub09.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista
        Me.ub09.Location = New System.Drawing.Point(4, 522)
        Me.ub09.Name = "ub09"
        Me.ub09.Size = New System.Drawing.Size(241, 39)
        Me.ub09.TabIndex = 584
        Me.ub09.TabStop = False
        Me.ub09.Text = "Presione para Cerrar esta pantalla"
        Me.ub09.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub09.WrapText = False
        '
        'Label47
        '
        Me.Label47.BackColor = System.Drawing.Color.PaleTurquoise
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(5, 481)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(238, 38)
        Me.Label47.TabIndex = 1
        Me.Label47.Text = "Doble Click sobre el campo por el que desea Sortear"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.PaleTurquoise
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(5, 5)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(238, 47)
        Me.Label39.TabIndex = 1
        Me.Label39.Text = "Campos por los que puede sortear a los contratados"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ListBox2
        '
        Me.ListBox2.BackColor = System.Drawing.Color.LightCyan
        Me.ListBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBox2.FormattingEnabled = True
        Me.ListBox2.ItemHeight = 16
        Me.ListBox2.Items.AddRange(New Object() {"Código", "Nombre Contratado", "Apellido Paterno Contratado", "Apellido Materno Contratado", "Pueblo/Ciudad", "País", "Zona Postal", "Número de Seguro Social", "Fecha de Ingreso", "Departamento", "Proyecto", "Categoría", "Tipo por Hora 1", "Tipo por Hora 2", "Tipo por Hora 3", "Cantidad Fija", "Tipo de Servicio", "Años y Meses de Servicio", "Licencia", "Teléfono Residencia", "Teléfono Fax", "Teléfono Emergencia", "Deducción Fija 1", "Deducción Fija 2", "Deducción Fija 3", "Deducción Fija 4"})
        Me.ListBox2.Location = New System.Drawing.Point(5, 58)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(238, 420)
        Me.ListBox2.TabIndex = 0
        '
        'ReSize1
        '
        Me.ReSize1.About = Nothing
        Me.ReSize1.AutoCenterFormOnLoad = False
        Me.ReSize1.Enabled = False
        Me.ReSize1.HostContainer = Me
        Me.ReSize1.InitialHostContainerHeight = 637.0R
        Me.ReSize1.InitialHostContainerWidth = 988.0R
        Me.ReSize1.Tag = Nothing
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel10.Controls.Add(Me.ub24)
        Me.Panel10.Controls.Add(Me.ub25)
        Me.Panel10.Controls.Add(Me.Panel22)
        Me.Panel10.Controls.Add(Me.Label116)
        Me.Panel10.Controls.Add(Me.Label113)
        Me.Panel10.Location = New System.Drawing.Point(977, 442)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(731, 286)
        Me.Panel10.TabIndex = 588
        Me.Panel10.Visible = False
        '
        'ub24
        '
        Appearance7.BackColor = System.Drawing.Color.Gold
        Appearance7.BackColor2 = System.Drawing.Color.Yellow
        Appearance7.BackColorDisabled = System.Drawing.Color.Silver
        Appearance7.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance7.BackGradientAlignment = Infragistics.Win.GradientAlignment.PerpendicularWithPaintAreaWidth
        Appearance7.BackGradientStyle = Infragistics.Win.GradientStyle.HorizontalOuter
        Appearance7.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub24.Appearance = Appearance7
        Me.ub24.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista
        Appearance8.BackColorDisabled = System.Drawing.Color.Silver
        Appearance8.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance8.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance8.BackHatchStyle = Infragistics.Win.BackHatchStyle.[Shell]
        Me.ub24.HotTrackAppearance = Appearance8
        Me.ub24.Location = New System.Drawing.Point(578, 236)
        Me.ub24.Name = "ub24"
        Me.ub24.Size = New System.Drawing.Size(71, 35)
        Me.ub24.TabIndex = 614
        Me.ub24.TabStop = False
        Me.ub24.Text = "Reset"
        '
        'ub25
        '
        Appearance9.BackColor = System.Drawing.Color.Gold
        Appearance9.BackColor2 = System.Drawing.Color.Yellow
        Appearance9.BackColorDisabled = System.Drawing.Color.Silver
        Appearance9.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance9.BackGradientAlignment = Infragistics.Win.GradientAlignment.PerpendicularWithPaintAreaWidth
        Appearance9.BackGradientStyle = Infragistics.Win.GradientStyle.HorizontalOuter
        Appearance9.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub25.Appearance = Appearance9
        Me.ub25.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista
        Appearance10.BackColorDisabled = System.Drawing.Color.Silver
        Appearance10.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance10.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance10.BackHatchStyle = Infragistics.Win.BackHatchStyle.[Shell]
        Me.ub25.HotTrackAppearance = Appearance10
        Me.ub25.Location = New System.Drawing.Point(653, 236)
        Me.ub25.Name = "ub25"
        Me.ub25.Size = New System.Drawing.Size(71, 35)
        Me.ub25.TabIndex = 614
        Me.ub25.TabStop = False
        Me.ub25.Text = "Salir"
        '
        'Panel22
        '
        Me.Panel22.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(211, Byte), Integer))
        Me.Panel22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel22.Controls.Add(Me.mNR2)
        Me.Panel22.Controls.Add(Me.mNR1)
        Me.Panel22.Controls.Add(Me.Label110)
        Me.Panel22.Controls.Add(Me.Label114)
        Me.Panel22.Controls.Add(Me.Label111)
        Me.Panel22.Controls.Add(Me.Label115)
        Me.Panel22.Controls.Add(Me.Label112)
        Me.Panel22.Controls.Add(Me.ckP4)
        Me.Panel22.Controls.Add(Me.ckP2)
        Me.Panel22.Controls.Add(Me.ckP3)
        Me.Panel22.Controls.Add(Me.ckP1)
        Me.Panel22.Location = New System.Drawing.Point(11, 40)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New System.Drawing.Size(714, 190)
        Me.Panel22.TabIndex = 583
        '
        'mNR2
        '
        Me.mNR2.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.mNR2.Location = New System.Drawing.Point(405, 57)
        Me.mNR2.Mask = "00009999999999999"
        Me.mNR2.Name = "mNR2"
        Me.mNR2.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.mNR2.Size = New System.Drawing.Size(122, 20)
        Me.mNR2.TabIndex = 612
        Me.mNR2.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePrompt
        '
        'mNR1
        '
        Me.mNR1.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.mNR1.Location = New System.Drawing.Point(404, 24)
        Me.mNR1.Mask = "#########"
        Me.mNR1.Name = "mNR1"
        Me.mNR1.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.mNR1.Size = New System.Drawing.Size(74, 20)
        Me.mNR1.TabIndex = 611
        Me.mNR1.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePrompt
        '
        'Label110
        '
        Me.Label110.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label110.Location = New System.Drawing.Point(292, 89)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(109, 19)
        Me.Label110.TabIndex = 610
        Me.Label110.Text = "Cuenta de:"
        Me.Label110.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label114
        '
        Me.Label114.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label114.Location = New System.Drawing.Point(17, 58)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(384, 19)
        Me.Label114.TabIndex = 610
        Me.Label114.Text = "Número de Cuenta del Empleado (17 caracteres)"
        Me.Label114.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label111
        '
        Me.Label111.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label111.Location = New System.Drawing.Point(139, 25)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(262, 19)
        Me.Label111.TabIndex = 610
        Me.Label111.Text = "Número de Ruta (9 caracteres)"
        Me.Label111.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label115
        '
        Me.Label115.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label115.ForeColor = System.Drawing.Color.BlueViolet
        Me.Label115.Location = New System.Drawing.Point(441, 128)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(266, 22)
        Me.Label115.TabIndex = 610
        Me.Label115.Text = "Al enviar la Pre Nota este campo se actualiza"
        Me.Label115.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label112
        '
        Me.Label112.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label112.Location = New System.Drawing.Point(16, 115)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(385, 45)
        Me.Label112.TabIndex = 610
        Me.Label112.Text = "El 2 indica que la Pre Nota fue enviada (el 1 que no ha sido enviada o desea envi" & _
            "arla otra vez)"
        Me.Label112.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ckP4
        '
        Me.ckP4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckP4.ForeColor = System.Drawing.Color.MediumBlue
        Me.ckP4.Location = New System.Drawing.Point(408, 141)
        Me.ckP4.Name = "ckP4"
        Me.ckP4.Size = New System.Drawing.Size(46, 19)
        Me.ckP4.TabIndex = 586
        Me.ckP4.TabStop = False
        Me.ckP4.Text = "2"
        Me.ckP4.UseVisualStyleBackColor = True
        '
        'ckP2
        '
        Me.ckP2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckP2.ForeColor = System.Drawing.Color.MediumBlue
        Me.ckP2.Location = New System.Drawing.Point(481, 89)
        Me.ckP2.Name = "ckP2"
        Me.ckP2.Size = New System.Drawing.Size(76, 19)
        Me.ckP2.TabIndex = 586
        Me.ckP2.TabStop = False
        Me.ckP2.Text = "Ahorro"
        Me.ckP2.UseVisualStyleBackColor = True
        '
        'ckP3
        '
        Me.ckP3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckP3.ForeColor = System.Drawing.Color.Maroon
        Me.ckP3.Location = New System.Drawing.Point(408, 120)
        Me.ckP3.Name = "ckP3"
        Me.ckP3.Size = New System.Drawing.Size(40, 19)
        Me.ckP3.TabIndex = 586
        Me.ckP3.TabStop = False
        Me.ckP3.Text = "1"
        Me.ckP3.UseVisualStyleBackColor = True
        '
        'ckP1
        '
        Me.ckP1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckP1.ForeColor = System.Drawing.Color.Maroon
        Me.ckP1.Location = New System.Drawing.Point(408, 89)
        Me.ckP1.Name = "ckP1"
        Me.ckP1.Size = New System.Drawing.Size(76, 19)
        Me.ckP1.TabIndex = 586
        Me.ckP1.TabStop = False
        Me.ckP1.Text = "Cheque"
        Me.ckP1.UseVisualStyleBackColor = True
        '
        'Label116
        '
        Me.Label116.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label116.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label116.Location = New System.Drawing.Point(4, 244)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(560, 19)
        Me.Label116.TabIndex = 610
        Me.Label116.Text = "Debe presionar 'Registrar' en la otra pantalla para que esta información se regist" & _
            "re"
        Me.Label116.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label113
        '
        Me.Label113.AutoSize = True
        Me.Label113.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label113.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label113.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label113.Location = New System.Drawing.Point(11, 6)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(273, 26)
        Me.Label113.TabIndex = 22
        Me.Label113.Text = "Datos para Pago Directo"
        '
        'lbDep
        '
        Me.lbDep.BackColor = System.Drawing.Color.PowderBlue
        Me.lbDep.FormattingEnabled = True
        Me.lbDep.IntegralHeight = False
        Me.lbDep.Location = New System.Drawing.Point(350, 230)
        Me.lbDep.Name = "lbDep"
        Me.lbDep.Size = New System.Drawing.Size(136, 30)
        Me.lbDep.TabIndex = 582
        Me.lbDep.Visible = False
        '
        'lbProy
        '
        Me.lbProy.BackColor = System.Drawing.Color.PowderBlue
        Me.lbProy.FormattingEnabled = True
        Me.lbProy.Location = New System.Drawing.Point(545, 230)
        Me.lbProy.Name = "lbProy"
        Me.lbProy.Size = New System.Drawing.Size(136, 30)
        Me.lbProy.TabIndex = 582
        Me.lbProy.Visible = False
        '
        'lbCat
        '
        Me.lbCat.BackColor = System.Drawing.Color.PowderBlue
        Me.lbCat.FormattingEnabled = True
        Me.lbCat.Location = New System.Drawing.Point(778, 230)
        Me.lbCat.Name = "lbCat"
        Me.lbCat.Size = New System.Drawing.Size(136, 30)
        Me.lbCat.TabIndex = 582
        Me.lbCat.Visible = False
        '
        'tbPaisP
        '
        Me.tbPaisP.AutoCompleteCustomSource.AddRange(New String() {"PR", "FL"})
        Me.tbPaisP.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.tbPaisP.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.tbPaisP.BackColor = System.Drawing.Color.Honeydew
        Me.tbPaisP.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbPaisP.Location = New System.Drawing.Point(408, 141)
        Me.tbPaisP.MaxLength = 2
        Me.tbPaisP.Name = "tbPaisP"
        Me.tbPaisP.Size = New System.Drawing.Size(24, 20)
        Me.tbPaisP.TabIndex = 8
        Me.tbPaisP.Tag = "Entre dos letras del Pais Ej. Puerto Rico = PR"
        '
        'Label51
        '
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.Color.MediumVioletRed
        Me.Label51.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label51.Location = New System.Drawing.Point(458, 33)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(119, 15)
        Me.Label51.TabIndex = 9
        Me.Label51.Text = "cambiar código"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label51.Visible = False
        '
        'mZipP
        '
        Me.mZipP.BackColor = System.Drawing.Color.Honeydew
        Me.mZipP.Culture = New System.Globalization.CultureInfo("es-PR")
        Me.mZipP.Location = New System.Drawing.Point(222, 164)
        Me.mZipP.Mask = "#####-####"
        Me.mZipP.Name = "mZipP"
        Me.mZipP.Size = New System.Drawing.Size(75, 20)
        Me.mZipP.TabIndex = 9
        Me.mZipP.Tag = "Entre la Zona Postal (Pueden ser 5 o 9 caracteres)"
        Me.mZipP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mZipP.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'tbMunP
        '
        Me.tbMunP.AutoCompleteCustomSource.AddRange(New String() {"Adjuntas", "Aguada", "Aguadilla", "Aguas Buenas", "Aguirre", "Aibonito", "Anasco", "Angeles", "Arecibo", "Arroyo", "Bajadero", "Barceloneta", "Barranquitas", "Bayamon", "Boqueron", "Cabo Rojo", "Caguas", "Camuy", "Canovanas", "Carolina", "Castaner", "Catano", "Cayey", "Ceiba", "CHRISTIANSTED", "Ciales", "Cidra", "Coamo", "Comerio", "Corozal", "Coto Laurel", "Culebra", "Dorado", "Ensenada", "Fajardo", "Florida", "Ft Buchanan", "FREDERIKSTED", "Garrochales", "Guanica", "Guayama", "Guayanilla", "Guaynabo", "Gurabo", "Hatillo", "Hormigueros", "Humacao", "Isabela", "Jayuya", "Juana Diaz", "Juncos", "KINGSHILL", "La Plata", "Lajas", "Lares", "Las Marias", "Las Piedras", "Loiza", "Luquillo", "Manati", "Maricao", "Maunabo", "Mayaguez", "Mercedita", "Moca", "Morovis", "Naguabo", "Naranjito", "Orocovis", "Palmer", "Patillas", "Penuelas", "Ponce", "Puerto Real", "Pta Santiago", "Quebradillas", "Rincon", "Rio Blanco", "Rio Grande", "Roosevelt Rd", "Rosario", "Sabana Grande", "Sabana Hoyos", "Sabana Seca", "Saint Just", "Salinas", "San Antonio", "San German", "San Juan", "San Lorenzo", "San Sebastian", "Santa Isabel", "ST JOHN", "ST THOMAS", "Toa Alta", "Toa Baja", "Trujillo Alto", "Utuado", "Vega Alta", "Vega Baja", "Vieques", "Villalba", "Yabucoa", "Yauco"})
        Me.tbMunP.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.tbMunP.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.tbMunP.BackColor = System.Drawing.Color.Honeydew
        Me.tbMunP.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbMunP.Location = New System.Drawing.Point(222, 142)
        Me.tbMunP.MaxLength = 15
        Me.tbMunP.Name = "tbMunP"
        Me.tbMunP.Size = New System.Drawing.Size(143, 20)
        Me.tbMunP.TabIndex = 7
        Me.tbMunP.Tag = "Entre el Municipio"
        '
        'tbDirP2
        '
        Me.tbDirP2.BackColor = System.Drawing.Color.Honeydew
        Me.tbDirP2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbDirP2.Location = New System.Drawing.Point(222, 120)
        Me.tbDirP2.MaxLength = 30
        Me.tbDirP2.Name = "tbDirP2"
        Me.tbDirP2.Size = New System.Drawing.Size(252, 20)
        Me.tbDirP2.TabIndex = 6
        Me.tbDirP2.Tag = "Entre la Dirección Postal 2"
        '
        'tbTipoServ
        '
        Me.tbTipoServ.BackColor = System.Drawing.Color.Honeydew
        Me.tbTipoServ.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbTipoServ.Location = New System.Drawing.Point(222, 296)
        Me.tbTipoServ.MaxLength = 15
        Me.tbTipoServ.Name = "tbTipoServ"
        Me.tbTipoServ.Size = New System.Drawing.Size(121, 20)
        Me.tbTipoServ.TabIndex = 19
        Me.tbTipoServ.Tag = "Entre la descripción del tipo de servicio ofrecido"
        '
        'tbRelevo
        '
        Me.tbRelevo.BackColor = System.Drawing.Color.Honeydew
        Me.tbRelevo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbRelevo.Location = New System.Drawing.Point(460, 392)
        Me.tbRelevo.MaxLength = 11
        Me.tbRelevo.Name = "tbRelevo"
        Me.tbRelevo.Size = New System.Drawing.Size(81, 20)
        Me.tbRelevo.TabIndex = 34
        Me.tbRelevo.Tag = "Entre la descripción del tipo de servicio ofrecido"
        '
        'tbEmail
        '
        Me.tbEmail.BackColor = System.Drawing.Color.Honeydew
        Me.tbEmail.Location = New System.Drawing.Point(222, 318)
        Me.tbEmail.MaxLength = 30
        Me.tbEmail.Name = "tbEmail"
        Me.tbEmail.Size = New System.Drawing.Size(252, 20)
        Me.tbEmail.TabIndex = 21
        Me.tbEmail.Tag = "Entre la dirección de Email (requiere la @ y la extension .com, .net, .edu, etc.)" & _
            ""
        '
        'tbDirP1
        '
        Me.tbDirP1.BackColor = System.Drawing.Color.Honeydew
        Me.tbDirP1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbDirP1.Location = New System.Drawing.Point(222, 98)
        Me.tbDirP1.MaxLength = 30
        Me.tbDirP1.Name = "tbDirP1"
        Me.tbDirP1.Size = New System.Drawing.Size(252, 20)
        Me.tbDirP1.TabIndex = 5
        Me.tbDirP1.Tag = "Entre la Dirección Postal 1"
        '
        'tbDep
        '
        Me.tbDep.BackColor = System.Drawing.Color.Honeydew
        Me.tbDep.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbDep.Location = New System.Drawing.Point(222, 230)
        Me.tbDep.MaxLength = 20
        Me.tbDep.Name = "tbDep"
        Me.tbDep.Size = New System.Drawing.Size(129, 20)
        Me.tbDep.TabIndex = 12
        Me.tbDep.Tag = "Entre el nombre del Departamento asignado"
        '
        'tbLic
        '
        Me.tbLic.BackColor = System.Drawing.Color.Honeydew
        Me.tbLic.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbLic.Location = New System.Drawing.Point(222, 252)
        Me.tbLic.MaxLength = 30
        Me.tbLic.Name = "tbLic"
        Me.tbLic.Size = New System.Drawing.Size(84, 20)
        Me.tbLic.TabIndex = 15
        Me.tbLic.Tag = "Entre el número de Licencia"
        '
        'tbProy
        '
        Me.tbProy.BackColor = System.Drawing.Color.Honeydew
        Me.tbProy.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbProy.Location = New System.Drawing.Point(416, 230)
        Me.tbProy.MaxLength = 20
        Me.tbProy.Name = "tbProy"
        Me.tbProy.Size = New System.Drawing.Size(129, 20)
        Me.tbProy.TabIndex = 13
        Me.tbProy.Tag = "Entre el nombre del proyecto asignado"
        '
        'tbDedCom1
        '
        Me.tbDedCom1.BackColor = System.Drawing.Color.Honeydew
        Me.tbDedCom1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbDedCom1.Location = New System.Drawing.Point(319, 382)
        Me.tbDedCom1.MaxLength = 20
        Me.tbDedCom1.Name = "tbDedCom1"
        Me.tbDedCom1.Size = New System.Drawing.Size(113, 20)
        Me.tbDedCom1.TabIndex = 23
        Me.tbDedCom1.Tag = "Entre la Descripción de la Deducción Fija"
        '
        'tbDedCom3
        '
        Me.tbDedCom3.BackColor = System.Drawing.Color.Honeydew
        Me.tbDedCom3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbDedCom3.Location = New System.Drawing.Point(319, 426)
        Me.tbDedCom3.MaxLength = 20
        Me.tbDedCom3.Name = "tbDedCom3"
        Me.tbDedCom3.Size = New System.Drawing.Size(113, 20)
        Me.tbDedCom3.TabIndex = 27
        Me.tbDedCom3.Tag = "Entre la Descripción de la Deducción Fija"
        '
        'tbDedCom2
        '
        Me.tbDedCom2.BackColor = System.Drawing.Color.Honeydew
        Me.tbDedCom2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbDedCom2.Location = New System.Drawing.Point(319, 404)
        Me.tbDedCom2.MaxLength = 20
        Me.tbDedCom2.Name = "tbDedCom2"
        Me.tbDedCom2.Size = New System.Drawing.Size(113, 20)
        Me.tbDedCom2.TabIndex = 25
        Me.tbDedCom2.Tag = "Entre la Descripción de la Deducción Fija"
        '
        'tbDedCom4
        '
        Me.tbDedCom4.BackColor = System.Drawing.Color.Honeydew
        Me.tbDedCom4.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbDedCom4.Location = New System.Drawing.Point(319, 448)
        Me.tbDedCom4.MaxLength = 20
        Me.tbDedCom4.Name = "tbDedCom4"
        Me.tbDedCom4.Size = New System.Drawing.Size(113, 20)
        Me.tbDedCom4.TabIndex = 29
        Me.tbDedCom4.Tag = "Entre la Descripción de la Deducción Fija"
        '
        'tbAnoServ
        '
        Me.tbAnoServ.BackColor = System.Drawing.Color.Lavender
        Me.tbAnoServ.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbAnoServ.Location = New System.Drawing.Point(629, 297)
        Me.tbAnoServ.MaxLength = 30
        Me.tbAnoServ.Name = "tbAnoServ"
        Me.tbAnoServ.ReadOnly = True
        Me.tbAnoServ.Size = New System.Drawing.Size(52, 20)
        Me.tbAnoServ.TabIndex = 20
        Me.tbAnoServ.TabStop = False
        Me.tbAnoServ.Tag = "Años y meses de servicio"
        '
        'tbCat
        '
        Me.tbCat.BackColor = System.Drawing.Color.Honeydew
        Me.tbCat.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbCat.Location = New System.Drawing.Point(649, 230)
        Me.tbCat.MaxLength = 20
        Me.tbCat.Name = "tbCat"
        Me.tbCat.Size = New System.Drawing.Size(129, 20)
        Me.tbCat.TabIndex = 14
        Me.tbCat.Tag = "Entre el nombre de la Categoría asignada"
        '
        'tbNombre
        '
        Me.tbNombre.BackColor = System.Drawing.Color.Honeydew
        Me.tbNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbNombre.Location = New System.Drawing.Point(222, 69)
        Me.tbNombre.MaxLength = 30
        Me.tbNombre.Name = "tbNombre"
        Me.tbNombre.Size = New System.Drawing.Size(205, 20)
        Me.tbNombre.TabIndex = 1
        Me.tbNombre.Tag = "Entre el Nombre del Contratado o de la empresa"
        '
        'mTelVoz
        '
        Me.mTelVoz.BackColor = System.Drawing.Color.Honeydew
        Me.mTelVoz.Culture = New System.Globalization.CultureInfo("es-PR")
        Me.mTelVoz.Location = New System.Drawing.Point(222, 274)
        Me.mTelVoz.Mask = "(###)-###-####"
        Me.mTelVoz.Name = "mTelVoz"
        Me.mTelVoz.Size = New System.Drawing.Size(84, 20)
        Me.mTelVoz.TabIndex = 16
        Me.mTelVoz.Tag = "Entre el número de teléfono de Voz"
        Me.mTelVoz.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mTelVoz.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'mTelFax
        '
        Me.mTelFax.BackColor = System.Drawing.Color.Honeydew
        Me.mTelFax.Culture = New System.Globalization.CultureInfo("es-PR")
        Me.mTelFax.Location = New System.Drawing.Point(398, 274)
        Me.mTelFax.Mask = "(###)-###-####"
        Me.mTelFax.Name = "mTelFax"
        Me.mTelFax.Size = New System.Drawing.Size(84, 20)
        Me.mTelFax.TabIndex = 17
        Me.mTelFax.Tag = "Entre el número de teléfono de Fax (opcional)"
        Me.mTelFax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mTelFax.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'mTelEmer
        '
        Me.mTelEmer.BackColor = System.Drawing.Color.Honeydew
        Me.mTelEmer.Culture = New System.Globalization.CultureInfo("es-PR")
        Me.mTelEmer.Location = New System.Drawing.Point(613, 274)
        Me.mTelEmer.Mask = "(###)-###-####"
        Me.mTelEmer.Name = "mTelEmer"
        Me.mTelEmer.Size = New System.Drawing.Size(84, 20)
        Me.mTelEmer.TabIndex = 18
        Me.mTelEmer.Tag = "Entre el número de teléfono para llamar en caso de Emergencia"
        Me.mTelEmer.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mTelEmer.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'tbApePat
        '
        Me.tbApePat.BackColor = System.Drawing.Color.Honeydew
        Me.tbApePat.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbApePat.Location = New System.Drawing.Point(472, 69)
        Me.tbApePat.MaxLength = 30
        Me.tbApePat.Name = "tbApePat"
        Me.tbApePat.Size = New System.Drawing.Size(205, 20)
        Me.tbApePat.TabIndex = 3
        Me.tbApePat.Tag = "Entre el Apellido Paterno"
        '
        'tbApeMat
        '
        Me.tbApeMat.BackColor = System.Drawing.Color.Honeydew
        Me.tbApeMat.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbApeMat.Location = New System.Drawing.Point(681, 69)
        Me.tbApeMat.MaxLength = 30
        Me.tbApeMat.Name = "tbApeMat"
        Me.tbApeMat.Size = New System.Drawing.Size(205, 20)
        Me.tbApeMat.TabIndex = 4
        Me.tbApeMat.Tag = "Entre el Apellido Materno"
        '
        'tbInicial
        '
        Me.tbInicial.BackColor = System.Drawing.Color.Honeydew
        Me.tbInicial.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbInicial.Location = New System.Drawing.Point(438, 69)
        Me.tbInicial.MaxLength = 1
        Me.tbInicial.Name = "tbInicial"
        Me.tbInicial.Size = New System.Drawing.Size(24, 20)
        Me.tbInicial.TabIndex = 2
        Me.tbInicial.Tag = "Entre la Inicial del Contratado"
        '
        'mNumSS
        '
        Me.mNumSS.BackColor = System.Drawing.Color.Honeydew
        Me.mNumSS.Culture = New System.Globalization.CultureInfo("es-PR")
        Me.mNumSS.Location = New System.Drawing.Point(222, 185)
        Me.mNumSS.Mask = "###-##-####"
        Me.mNumSS.Name = "mNumSS"
        Me.mNumSS.Size = New System.Drawing.Size(75, 20)
        Me.mNumSS.TabIndex = 10
        Me.mNumSS.Tag = "Entre el número de Seguro Social"
        Me.mNumSS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mNumSS.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'tbCodigo
        '
        Me.tbCodigo.BackColor = System.Drawing.Color.Lavender
        Me.tbCodigo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbCodigo.Location = New System.Drawing.Point(222, 30)
        Me.tbCodigo.MaxLength = 40
        Me.tbCodigo.Name = "tbCodigo"
        Me.tbCodigo.Size = New System.Drawing.Size(205, 20)
        Me.tbCodigo.TabIndex = 0
        Me.tbCodigo.Tag = "Entre el Código para Identificar este Contratado"
        '
        'tbTip1
        '
        Me.tbTip1.BackColor = System.Drawing.Color.Honeydew
        Me.tbTip1.Location = New System.Drawing.Point(649, 145)
        Me.tbTip1.MaxLength = 9
        Me.tbTip1.Name = "tbTip1"
        Me.tbTip1.Size = New System.Drawing.Size(72, 20)
        Me.tbTip1.TabIndex = 30
        Me.tbTip1.Tag = "Entre el tipo por hora (rate)"
        Me.tbTip1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbDed1
        '
        Me.tbDed1.BackColor = System.Drawing.Color.Honeydew
        Me.tbDed1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbDed1.Location = New System.Drawing.Point(165, 382)
        Me.tbDed1.MaxLength = 9
        Me.tbDed1.Name = "tbDed1"
        Me.tbDed1.Size = New System.Drawing.Size(72, 20)
        Me.tbDed1.TabIndex = 22
        Me.tbDed1.Tag = "Entre la deducción Fija que se efectuará en cada pago"
        Me.tbDed1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbDed3
        '
        Me.tbDed3.BackColor = System.Drawing.Color.Honeydew
        Me.tbDed3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbDed3.Location = New System.Drawing.Point(165, 426)
        Me.tbDed3.MaxLength = 9
        Me.tbDed3.Name = "tbDed3"
        Me.tbDed3.Size = New System.Drawing.Size(72, 20)
        Me.tbDed3.TabIndex = 26
        Me.tbDed3.Tag = "Entre la deducción Fija que se efectuará en cada pago"
        Me.tbDed3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbDed2
        '
        Me.tbDed2.BackColor = System.Drawing.Color.Honeydew
        Me.tbDed2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbDed2.Location = New System.Drawing.Point(165, 404)
        Me.tbDed2.MaxLength = 9
        Me.tbDed2.Name = "tbDed2"
        Me.tbDed2.Size = New System.Drawing.Size(72, 20)
        Me.tbDed2.TabIndex = 24
        Me.tbDed2.Tag = "Entre la deducción Fija que se efectuará en cada pago"
        Me.tbDed2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbDed4
        '
        Me.tbDed4.BackColor = System.Drawing.Color.Honeydew
        Me.tbDed4.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbDed4.Location = New System.Drawing.Point(165, 448)
        Me.tbDed4.MaxLength = 9
        Me.tbDed4.Name = "tbDed4"
        Me.tbDed4.Size = New System.Drawing.Size(72, 20)
        Me.tbDed4.TabIndex = 28
        Me.tbDed4.Tag = "Entre la deducción Fija que se efectuará en cada pago"
        Me.tbDed4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbCanFij
        '
        Me.tbCanFij.BackColor = System.Drawing.Color.Honeydew
        Me.tbCanFij.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbCanFij.Location = New System.Drawing.Point(813, 145)
        Me.tbCanFij.MaxLength = 9
        Me.tbCanFij.Name = "tbCanFij"
        Me.tbCanFij.Size = New System.Drawing.Size(72, 20)
        Me.tbCanFij.TabIndex = 33
        Me.tbCanFij.Tag = "Entre la cantidad fija que pagará a este contratado"
        Me.tbCanFij.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbTip2
        '
        Me.tbTip2.BackColor = System.Drawing.Color.Honeydew
        Me.tbTip2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbTip2.Location = New System.Drawing.Point(649, 166)
        Me.tbTip2.MaxLength = 9
        Me.tbTip2.Name = "tbTip2"
        Me.tbTip2.Size = New System.Drawing.Size(72, 20)
        Me.tbTip2.TabIndex = 31
        Me.tbTip2.Tag = "Entre el tipo por hora (rate)"
        Me.tbTip2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbTip3
        '
        Me.tbTip3.BackColor = System.Drawing.Color.Honeydew
        Me.tbTip3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbTip3.Location = New System.Drawing.Point(649, 188)
        Me.tbTip3.MaxLength = 9
        Me.tbTip3.Name = "tbTip3"
        Me.tbTip3.Size = New System.Drawing.Size(72, 20)
        Me.tbTip3.TabIndex = 32
        Me.tbTip3.Tag = "Entre el tipo por hora (rate)"
        Me.tbTip3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'mFecIng
        '
        Me.mFecIng.BackColor = System.Drawing.Color.Honeydew
        Me.mFecIng.Culture = New System.Globalization.CultureInfo("es-PR")
        Me.mFecIng.Location = New System.Drawing.Point(222, 208)
        Me.mFecIng.Mask = "##/##/####"
        Me.mFecIng.Name = "mFecIng"
        Me.mFecIng.Size = New System.Drawing.Size(72, 20)
        Me.mFecIng.TabIndex = 11
        Me.mFecIng.Tag = "Entre la Fecha de Ingreso"
        Me.mFecIng.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mFecIng.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'ub07
        '
        Appearance11.BackColor = System.Drawing.Color.Gold
        Appearance11.BackColor2 = System.Drawing.Color.Yellow
        Appearance11.BackColorDisabled = System.Drawing.Color.Silver
        Appearance11.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance11.BackGradientAlignment = Infragistics.Win.GradientAlignment.PerpendicularWithPaintAreaWidth
        Appearance11.BackGradientStyle = Infragistics.Win.GradientStyle.HorizontalOuter
        Appearance11.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub07.Appearance = Appearance11
        Me.ub07.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista
        Appearance12.BackColorDisabled = System.Drawing.Color.Silver
        Appearance12.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance12.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance12.BackHatchStyle = Infragistics.Win.BackHatchStyle.[Shell]
        Me.ub07.HotTrackAppearance = Appearance12
        Me.ub07.Location = New System.Drawing.Point(770, 534)
        Me.ub07.Name = "ub07"
        Me.ub07.Size = New System.Drawing.Size(110, 39)
        Me.ub07.TabIndex = 582
        Me.ub07.TabStop = False
        Me.ub07.Text = "Reactivar este Contratado"
        Me.ub07.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub07.Visible = False
        '
        'ub08
        '
        Appearance13.BackColor = System.Drawing.Color.Gold
        Appearance13.BackColor2 = System.Drawing.Color.Yellow
        Appearance13.BackColorDisabled = System.Drawing.Color.Silver
        Appearance13.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance13.BackGradientAlignment = Infragistics.Win.GradientAlignment.PerpendicularWithPaintAreaWidth
        Appearance13.BackGradientStyle = Infragistics.Win.GradientStyle.HorizontalOuter
        Appearance13.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub08.Appearance = Appearance13
        Me.ub08.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista
        Appearance14.BackColorDisabled = System.Drawing.Color.Silver
        Appearance14.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance14.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance14.BackHatchStyle = Infragistics.Win.BackHatchStyle.[Shell]
        Me.ub08.HotTrackAppearance = Appearance14
        Me.ub08.Location = New System.Drawing.Point(17, 534)
        Me.ub08.Name = "ub08"
        Me.ub08.Size = New System.Drawing.Size(110, 39)
        Me.ub08.TabIndex = 582
        Me.ub08.TabStop = False
        Me.ub08.Text = "Inactivar este Contratado"
        Me.ub08.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        '
        'ub02
        '
        Appearance15.BackColor = System.Drawing.Color.Gold
        Appearance15.BackColor2 = System.Drawing.Color.Yellow
        Appearance15.BackColorDisabled = System.Drawing.Color.Silver
        Appearance15.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance15.BackGradientAlignment = Infragistics.Win.GradientAlignment.PerpendicularWithPaintAreaWidth
        Appearance15.BackGradientStyle = Infragistics.Win.GradientStyle.HorizontalOuter
        Appearance15.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub02.Appearance = Appearance15
        Me.ub02.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista
        Appearance16.BackColorDisabled = System.Drawing.Color.Silver
        Appearance16.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance16.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance16.BackHatchStyle = Infragistics.Win.BackHatchStyle.[Shell]
        Me.ub02.HotTrackAppearance = Appearance16
        Me.ub02.Location = New System.Drawing.Point(430, 31)
        Me.ub02.Name = "ub02"
        Me.ub02.Size = New System.Drawing.Size(26, 18)
        Me.ub02.TabIndex = 582
        Me.ub02.TabStop = False
        Me.ub02.Text = "ok"
        Me.ub02.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub02.Visible = False
        '
        'lbPanPara
        '
        Me.lbPanPara.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbPanPara.ForeColor = System.Drawing.Color.Crimson
        Me.lbPanPara.Location = New System.Drawing.Point(6, 4)
        Me.lbPanPara.Name = "lbPanPara"
        Me.lbPanPara.Size = New System.Drawing.Size(349, 18)
        Me.lbPanPara.TabIndex = 47
        Me.lbPanPara.Text = "MODO:"
        Me.lbPanPara.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ub06
        '
        Appearance17.BackColor = System.Drawing.Color.LimeGreen
        Appearance17.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance17.BackGradientAlignment = Infragistics.Win.GradientAlignment.PerpendicularWithPaintAreaWidth
        Appearance17.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub06.Appearance = Appearance17
        Me.ub06.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista
        Me.ub06.Location = New System.Drawing.Point(882, 534)
        Me.ub06.Name = "ub06"
        Me.ub06.Size = New System.Drawing.Size(93, 39)
        Me.ub06.TabIndex = 583
        Me.ub06.TabStop = False
        Me.ub06.Text = "Salir (Esc)"
        Me.ub06.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub06.WrapText = False
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Label52)
        Me.Panel5.Controls.Add(Me.tbNuevoCod)
        Me.Panel5.Controls.Add(Me.ub11)
        Me.Panel5.Controls.Add(Me.ub10)
        Me.Panel5.Controls.Add(Label53)
        Me.Panel5.Location = New System.Drawing.Point(941, 377)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(290, 142)
        Me.Panel5.TabIndex = 584
        Me.Panel5.Visible = False
        '
        'tbNuevoCod
        '
        Me.tbNuevoCod.BackColor = System.Drawing.Color.White
        Me.tbNuevoCod.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbNuevoCod.Location = New System.Drawing.Point(12, 78)
        Me.tbNuevoCod.MaxLength = 40
        Me.tbNuevoCod.Name = "tbNuevoCod"
        Me.tbNuevoCod.Size = New System.Drawing.Size(220, 20)
        Me.tbNuevoCod.TabIndex = 0
        Me.tbNuevoCod.Tag = "Entre el Código para Identificar este Contratado"
        '
        'ub11
        '
        Appearance18.BackColor = System.Drawing.Color.Gold
        Appearance18.BackColor2 = System.Drawing.Color.Yellow
        Appearance18.BackColorDisabled = System.Drawing.Color.Silver
        Appearance18.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance18.BackGradientAlignment = Infragistics.Win.GradientAlignment.PerpendicularWithPaintAreaWidth
        Appearance18.BackGradientStyle = Infragistics.Win.GradientStyle.HorizontalOuter
        Appearance18.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub11.Appearance = Appearance18
        Me.ub11.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista
        Appearance19.BackColorDisabled = System.Drawing.Color.Silver
        Appearance19.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance19.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance19.BackHatchStyle = Infragistics.Win.BackHatchStyle.[Shell]
        Me.ub11.HotTrackAppearance = Appearance19
        Me.ub11.Location = New System.Drawing.Point(197, 104)
        Me.ub11.Name = "ub11"
        Me.ub11.Size = New System.Drawing.Size(69, 23)
        Me.ub11.TabIndex = 582
        Me.ub11.TabStop = False
        Me.ub11.Text = "Cancelar"
        Me.ub11.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        '
        'ub10
        '
        Appearance20.BackColor = System.Drawing.Color.Gold
        Appearance20.BackColor2 = System.Drawing.Color.Yellow
        Appearance20.BackColorDisabled = System.Drawing.Color.Silver
        Appearance20.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance20.BackGradientAlignment = Infragistics.Win.GradientAlignment.PerpendicularWithPaintAreaWidth
        Appearance20.BackGradientStyle = Infragistics.Win.GradientStyle.HorizontalOuter
        Appearance20.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub10.Appearance = Appearance20
        Me.ub10.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista
        Appearance21.BackColorDisabled = System.Drawing.Color.Silver
        Appearance21.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance21.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance21.BackHatchStyle = Infragistics.Win.BackHatchStyle.[Shell]
        Me.ub10.HotTrackAppearance = Appearance21
        Me.ub10.Location = New System.Drawing.Point(240, 80)
        Me.ub10.Name = "ub10"
        Me.ub10.Size = New System.Drawing.Size(26, 18)
        Me.ub10.TabIndex = 582
        Me.ub10.TabStop = False
        Me.ub10.Text = "ok"
        Me.ub10.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        '
        'rb1
        '
        Me.rb1.BackColor = System.Drawing.Color.Transparent
        Me.rb1.Checked = True
        Me.rb1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb1.Location = New System.Drawing.Point(90, 490)
        Me.rb1.Name = "rb1"
        Me.rb1.Size = New System.Drawing.Size(78, 20)
        Me.rb1.TabIndex = 587
        Me.rb1.TabStop = True
        Me.rb1.Text = "Individuo"
        Me.rb1.UseVisualStyleBackColor = False
        '
        'rb2
        '
        Me.rb2.BackColor = System.Drawing.Color.Transparent
        Me.rb2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb2.Location = New System.Drawing.Point(90, 511)
        Me.rb2.Name = "rb2"
        Me.rb2.Size = New System.Drawing.Size(341, 20)
        Me.rb2.TabIndex = 586
        Me.rb2.Text = "Corporación, Sociedad, LLC (o cualquier otra entidad)"
        Me.rb2.UseVisualStyleBackColor = False
        '
        'ub23
        '
        Me.ub23.AllowDrop = True
        Appearance22.BackColor = System.Drawing.Color.Orange
        Appearance22.BackColor2 = System.Drawing.Color.Wheat
        Appearance22.BackGradientAlignment = Infragistics.Win.GradientAlignment.PerpendicularWithPaintAreaWidth
        Appearance22.BackGradientStyle = Infragistics.Win.GradientStyle.DiagonalUpward
        Appearance22.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub23.Appearance = Appearance22
        Me.ub23.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista
        Me.ub23.Location = New System.Drawing.Point(244, 474)
        Me.ub23.Name = "ub23"
        Me.ub23.Size = New System.Drawing.Size(99, 30)
        Me.ub23.TabIndex = 589
        Me.ub23.TabStop = False
        Me.ub23.Text = "Pago Directo"
        Me.ub23.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        '
        'Ck1
        '
        Me.Ck1.AutoSize = True
        Me.Ck1.Location = New System.Drawing.Point(461, 347)
        Me.Ck1.Name = "Ck1"
        Me.Ck1.Size = New System.Drawing.Size(241, 17)
        Me.Ck1.TabIndex = 590
        Me.Ck1.Text = "Marque si es Médico Cualificado Ley 14-2017"
        Me.Ck1.UseVisualStyleBackColor = True
        '
        'Ck2
        '
        Me.Ck2.AutoSize = True
        Me.Ck2.Location = New System.Drawing.Point(461, 369)
        Me.Ck2.Name = "Ck2"
        Me.Ck2.Size = New System.Drawing.Size(223, 17)
        Me.Ck2.TabIndex = 590
        Me.Ck2.Text = "Marque si va a ofrecer Servicios de Salud"
        Me.Ck2.UseVisualStyleBackColor = True
        '
        'lbMsg
        '
        Me.lbMsg.Location = New System.Drawing.Point(472, 440)
        Me.lbMsg.Name = "lbMsg"
        Me.lbMsg.Size = New System.Drawing.Size(269, 122)
        Me.lbMsg.TabIndex = 592
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.cb1)
        Me.Panel2.Controls.Add(Me.tbAnoServ)
        Me.Panel2.Controls.Add(Label57)
        Me.Panel2.Controls.Add(Me.lbMsg)
        Me.Panel2.Controls.Add(Me.Ck2)
        Me.Panel2.Controls.Add(Me.Ck1)
        Me.Panel2.Controls.Add(Me.ub23)
        Me.Panel2.Controls.Add(Me.rb2)
        Me.Panel2.Controls.Add(Me.rb1)
        Me.Panel2.Controls.Add(Label54)
        Me.Panel2.Controls.Add(Me.Panel5)
        Me.Panel2.Controls.Add(Me.ub06)
        Me.Panel2.Controls.Add(Me.lbPanPara)
        Me.Panel2.Controls.Add(Me.ub02)
        Me.Panel2.Controls.Add(Me.ub05)
        Me.Panel2.Controls.Add(Me.ub08)
        Me.Panel2.Controls.Add(Me.ub07)
        Me.Panel2.Controls.Add(Label43)
        Me.Panel2.Controls.Add(Me.mFecIng)
        Me.Panel2.Controls.Add(Me.tbTip3)
        Me.Panel2.Controls.Add(Me.tbTip2)
        Me.Panel2.Controls.Add(Me.tbCanFij)
        Me.Panel2.Controls.Add(Me.tbDed4)
        Me.Panel2.Controls.Add(Me.tbDed2)
        Me.Panel2.Controls.Add(Me.tbDed3)
        Me.Panel2.Controls.Add(Me.tbDed1)
        Me.Panel2.Controls.Add(Me.tbTip1)
        Me.Panel2.Controls.Add(Me.tbCodigo)
        Me.Panel2.Controls.Add(Me.mNumSS)
        Me.Panel2.Controls.Add(Me.tbInicial)
        Me.Panel2.Controls.Add(Me.tbApeMat)
        Me.Panel2.Controls.Add(Me.tbApePat)
        Me.Panel2.Controls.Add(Me.mTelEmer)
        Me.Panel2.Controls.Add(Me.mTelFax)
        Me.Panel2.Controls.Add(Me.mTelVoz)
        Me.Panel2.Controls.Add(Me.tbNombre)
        Me.Panel2.Controls.Add(Me.tbCat)
        Me.Panel2.Controls.Add(Me.tbDedCom4)
        Me.Panel2.Controls.Add(Me.tbDedCom2)
        Me.Panel2.Controls.Add(Me.tbDedCom3)
        Me.Panel2.Controls.Add(Me.tbDedCom1)
        Me.Panel2.Controls.Add(Me.tbProy)
        Me.Panel2.Controls.Add(Me.tbLic)
        Me.Panel2.Controls.Add(Me.tbDep)
        Me.Panel2.Controls.Add(Me.tbDirP1)
        Me.Panel2.Controls.Add(Label28)
        Me.Panel2.Controls.Add(Me.tbEmail)
        Me.Panel2.Controls.Add(Me.tbRelevo)
        Me.Panel2.Controls.Add(Me.tbTipoServ)
        Me.Panel2.Controls.Add(Me.tbDirP2)
        Me.Panel2.Controls.Add(Label27)
        Me.Panel2.Controls.Add(Me.tbMunP)
        Me.Panel2.Controls.Add(Label26)
        Me.Panel2.Controls.Add(Label11)
        Me.Panel2.Controls.Add(Label8)
        Me.Panel2.Controls.Add(Label9)
        Me.Panel2.Controls.Add(Me.mZipP)
        Me.Panel2.Controls.Add(Label5)
        Me.Panel2.Controls.Add(Label15)
        Me.Panel2.Controls.Add(Label40)
        Me.Panel2.Controls.Add(Label56)
        Me.Panel2.Controls.Add(Label21)
        Me.Panel2.Controls.Add(Label36)
        Me.Panel2.Controls.Add(Label37)
        Me.Panel2.Controls.Add(Label25)
        Me.Panel2.Controls.Add(Label35)
        Me.Panel2.Controls.Add(Label46)
        Me.Panel2.Controls.Add(Label44)
        Me.Panel2.Controls.Add(Label14)
        Me.Panel2.Controls.Add(Label13)
        Me.Panel2.Controls.Add(Label12)
        Me.Panel2.Controls.Add(Label45)
        Me.Panel2.Controls.Add(Label55)
        Me.Panel2.Controls.Add(Label4)
        Me.Panel2.Controls.Add(Label42)
        Me.Panel2.Controls.Add(Label6)
        Me.Panel2.Controls.Add(Label7)
        Me.Panel2.Controls.Add(Label19)
        Me.Panel2.Controls.Add(Label23)
        Me.Panel2.Controls.Add(Label34)
        Me.Panel2.Controls.Add(Label18)
        Me.Panel2.Controls.Add(Label32)
        Me.Panel2.Controls.Add(Label33)
        Me.Panel2.Controls.Add(Label24)
        Me.Panel2.Controls.Add(Label31)
        Me.Panel2.Controls.Add(Label30)
        Me.Panel2.Controls.Add(Label20)
        Me.Panel2.Controls.Add(Label17)
        Me.Panel2.Controls.Add(Me.Label51)
        Me.Panel2.Controls.Add(Label29)
        Me.Panel2.Controls.Add(Label41)
        Me.Panel2.Controls.Add(Label16)
        Me.Panel2.Controls.Add(Me.tbPaisP)
        Me.Panel2.Controls.Add(Label22)
        Me.Panel2.Controls.Add(Me.lbCat)
        Me.Panel2.Controls.Add(Me.lbProy)
        Me.Panel2.Controls.Add(Me.lbDep)
        Me.Panel2.Location = New System.Drawing.Point(3, 627)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(987, 585)
        Me.Panel2.TabIndex = 583
        Me.Panel2.Visible = False
        '
        'cb1
        '
        Me.cb1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cb1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb1.ItemHeight = 13
        Me.cb1.Items.AddRange(New Object() {"  ", " A", " B", " C", " D", " E", " F ", " G ", " H", " I", " J ", " K"})
        Me.cb1.Location = New System.Drawing.Point(460, 414)
        Me.cb1.MaxDropDownItems = 13
        Me.cb1.Name = "cb1"
        Me.cb1.Size = New System.Drawing.Size(47, 19)
        Me.cb1.TabIndex = 4684
        Me.cb1.TabStop = False
        '
        'ub05
        '
        Appearance23.BackColor = System.Drawing.Color.Gold
        Appearance23.BackColor2 = System.Drawing.Color.Yellow
        Appearance23.BackColorDisabled = System.Drawing.Color.Silver
        Appearance23.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance23.BackGradientAlignment = Infragistics.Win.GradientAlignment.PerpendicularWithPaintAreaWidth
        Appearance23.BackGradientStyle = Infragistics.Win.GradientStyle.HorizontalOuter
        Appearance23.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub05.Appearance = Appearance23
        Me.ub05.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista
        Appearance24.BackColorDisabled = System.Drawing.Color.Silver
        Appearance24.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance24.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance24.BackHatchStyle = Infragistics.Win.BackHatchStyle.[Shell]
        Me.ub05.HotTrackAppearance = Appearance24
        Me.ub05.Location = New System.Drawing.Point(787, 534)
        Me.ub05.Name = "ub05"
        Me.ub05.Size = New System.Drawing.Size(93, 39)
        Me.ub05.TabIndex = 582
        Me.ub05.TabStop = False
        Me.ub05.Text = "Salvar"
        Me.ub05.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        '
        'Contratados
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(196, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.CausesValidation = False
        Me.ClientSize = New System.Drawing.Size(1005, 654)
        Me.Controls.Add(Me.Panel10)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(PictureBox2)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "Contratados"
        Me.ShowInTaskbar = False
        Me.Text = "Contratados"
        CType(PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.Panel22.ResumeLayout(False)
        Me.Panel22.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
