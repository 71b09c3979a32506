Partial Class Otras480x
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim Label22 As System.Windows.Forms.Label
        Dim PictureBox2 As System.Windows.Forms.PictureBox
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Otras480x))
        Dim Label18 As System.Windows.Forms.Label
        Dim Label37 As System.Windows.Forms.Label
        Dim Label78 As System.Windows.Forms.Label
        Dim Label7 As System.Windows.Forms.Label
        Dim Label82 As System.Windows.Forms.Label
        Dim Label39 As System.Windows.Forms.Label
        Dim Label41 As System.Windows.Forms.Label
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance40 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance41 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance42 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance43 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.lb1 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.ReSize1 = New LarcomAndYoung.Windows.Forms.ReSize(Me.components)
        Me.lbPeriodo = New System.Windows.Forms.Label()
        Me.ub7 = New Infragistics.Win.Misc.UltraButton()
        Me.rbF1 = New System.Windows.Forms.RadioButton()
        Me.rbF2 = New System.Windows.Forms.RadioButton()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.tbA06 = New System.Windows.Forms.TextBox()
        Me.tbA05 = New System.Windows.Forms.TextBox()
        Me.tbA03 = New System.Windows.Forms.TextBox()
        Me.tbA02 = New System.Windows.Forms.TextBox()
        Me.tbA01 = New System.Windows.Forms.TextBox()
        Me.UltraButton4 = New Infragistics.Win.Misc.UltraButton()
        Me.ub1 = New Infragistics.Win.Misc.UltraButton()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ub2 = New Infragistics.Win.Misc.UltraButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.tbRazon = New System.Windows.Forms.TextBox()
        Me.mFecEnm = New System.Windows.Forms.MaskedTextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.tbNumOrig = New System.Windows.Forms.TextBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.ub9 = New Infragistics.Win.Misc.UltraButton()
        Me.ub8 = New Infragistics.Win.Misc.UltraButton()
        Me.lbCodigos7A = New System.Windows.Forms.ListBox()
        Me.PanelD = New System.Windows.Forms.Panel()
        Me.rbD1 = New System.Windows.Forms.RadioButton()
        Me.rbD2 = New System.Windows.Forms.RadioButton()
        Me.PanelF = New System.Windows.Forms.Panel()
        Me.rbT1 = New System.Windows.Forms.RadioButton()
        Me.rbT2 = New System.Windows.Forms.RadioButton()
        Me.rbT3 = New System.Windows.Forms.RadioButton()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.UltraButton10 = New Infragistics.Win.Misc.UltraButton()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.UltraButton11 = New Infragistics.Win.Misc.UltraButton()
        Me.UltraButton12 = New Infragistics.Win.Misc.UltraButton()
        Me.UltraButton13 = New Infragistics.Win.Misc.UltraButton()
        Me.UltraButton14 = New Infragistics.Win.Misc.UltraButton()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.TextBox43 = New System.Windows.Forms.TextBox()
        Me.TextBox44 = New System.Windows.Forms.TextBox()
        Me.TextBox45 = New System.Windows.Forms.TextBox()
        Me.TextBox46 = New System.Windows.Forms.TextBox()
        Me.TextBox47 = New System.Windows.Forms.TextBox()
        Me.TextBox48 = New System.Windows.Forms.TextBox()
        Me.TextBox49 = New System.Windows.Forms.TextBox()
        Me.TextBox50 = New System.Windows.Forms.TextBox()
        Me.TextBox51 = New System.Windows.Forms.TextBox()
        Me.TextBox52 = New System.Windows.Forms.TextBox()
        Me.TextBox53 = New System.Windows.Forms.TextBox()
        Me.TextBox54 = New System.Windows.Forms.TextBox()
        Me.TextBox55 = New System.Windows.Forms.TextBox()
        Me.TextBox56 = New System.Windows.Forms.TextBox()
        Me.TextBox57 = New System.Windows.Forms.TextBox()
        Me.TextBox58 = New System.Windows.Forms.TextBox()
        Me.TextBox59 = New System.Windows.Forms.TextBox()
        Me.TextBox60 = New System.Windows.Forms.TextBox()
        Me.PanelH = New System.Windows.Forms.Panel()
        Me.rbH1 = New System.Windows.Forms.RadioButton()
        Me.rbH2 = New System.Windows.Forms.RadioButton()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.tbNombre = New System.Windows.Forms.TextBox()
        Me.ub5 = New Infragistics.Win.Misc.UltraButton()
        Me.ub4 = New Infragistics.Win.Misc.UltraButton()
        Me.ub3 = New Infragistics.Win.Misc.UltraButton()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tbA10 = New System.Windows.Forms.TextBox()
        Me.tbA09 = New System.Windows.Forms.MaskedTextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.tbA07 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tbA04 = New System.Windows.Forms.TextBox()
        Me.tbA08 = New System.Windows.Forms.TextBox()
        Me.tbCodigo7A = New System.Windows.Forms.TextBox()
        Me.lbCodigos = New System.Windows.Forms.ListBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.TextBox11 = New System.Windows.Forms.TextBox()
        Me.TextBox12 = New System.Windows.Forms.TextBox()
        Me.TextBox13 = New System.Windows.Forms.TextBox()
        Me.TextBox14 = New System.Windows.Forms.TextBox()
        Me.TextBox15 = New System.Windows.Forms.TextBox()
        Me.TextBox16 = New System.Windows.Forms.TextBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.UltraButton5 = New Infragistics.Win.Misc.UltraButton()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.UltraButton6 = New Infragistics.Win.Misc.UltraButton()
        Me.UltraButton7 = New Infragistics.Win.Misc.UltraButton()
        Me.UltraButton8 = New Infragistics.Win.Misc.UltraButton()
        Me.UltraButton9 = New Infragistics.Win.Misc.UltraButton()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.TextBox17 = New System.Windows.Forms.TextBox()
        Me.TextBox18 = New System.Windows.Forms.TextBox()
        Me.TextBox19 = New System.Windows.Forms.TextBox()
        Me.TextBox20 = New System.Windows.Forms.TextBox()
        Me.TextBox21 = New System.Windows.Forms.TextBox()
        Me.TextBox22 = New System.Windows.Forms.TextBox()
        Me.TextBox23 = New System.Windows.Forms.TextBox()
        Me.TextBox24 = New System.Windows.Forms.TextBox()
        Me.TextBox25 = New System.Windows.Forms.TextBox()
        Me.TextBox26 = New System.Windows.Forms.TextBox()
        Me.TextBox27 = New System.Windows.Forms.TextBox()
        Me.TextBox28 = New System.Windows.Forms.TextBox()
        Me.TextBox29 = New System.Windows.Forms.TextBox()
        Me.TextBox30 = New System.Windows.Forms.TextBox()
        Me.rbF3 = New System.Windows.Forms.RadioButton()
        Me.rbF4 = New System.Windows.Forms.RadioButton()
        Me.rbF5 = New System.Windows.Forms.RadioButton()
        Me.LbWorking = New System.Windows.Forms.ListBox()
        Label22 = New System.Windows.Forms.Label()
        PictureBox2 = New System.Windows.Forms.PictureBox()
        Label18 = New System.Windows.Forms.Label()
        Label37 = New System.Windows.Forms.Label()
        Label78 = New System.Windows.Forms.Label()
        Label7 = New System.Windows.Forms.Label()
        Label82 = New System.Windows.Forms.Label()
        Label39 = New System.Windows.Forms.Label()
        Label41 = New System.Windows.Forms.Label()
        CType(PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.PanelD.SuspendLayout()
        Me.PanelF.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.PanelH.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label22
        '
        Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label22.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label22.Location = New System.Drawing.Point(250, 15)
        Label22.Name = "Label22"
        Label22.Size = New System.Drawing.Size(29, 15)
        Label22.TabIndex = 9
        Label22.Text = "Año"
        Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PictureBox2
        '
        PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        PictureBox2.Location = New System.Drawing.Point(7, 3)
        PictureBox2.Name = "PictureBox2"
        PictureBox2.Size = New System.Drawing.Size(37, 35)
        PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        PictureBox2.TabIndex = 115
        PictureBox2.TabStop = False
        '
        'Label18
        '
        Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label18.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label18.Location = New System.Drawing.Point(306, 138)
        Label18.Name = "Label18"
        Label18.Size = New System.Drawing.Size(214, 15)
        Label18.TabIndex = 9
        Label18.Text = "Código de Identificación"
        Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label37
        '
        Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label37.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label37.Location = New System.Drawing.Point(129, 39)
        Label37.Name = "Label37"
        Label37.Size = New System.Drawing.Size(147, 15)
        Label37.TabIndex = 9
        Label37.Text = "Código de Identificación"
        Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label78
        '
        Label78.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label78.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label78.Location = New System.Drawing.Point(129, 39)
        Label78.Name = "Label78"
        Label78.Size = New System.Drawing.Size(147, 15)
        Label78.TabIndex = 9
        Label78.Text = "Código de Identificación"
        Label78.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label7.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label7.Location = New System.Drawing.Point(362, 39)
        Label7.Name = "Label7"
        Label7.Size = New System.Drawing.Size(48, 15)
        Label7.TabIndex = 9
        Label7.Text = "Forma:"
        Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label82
        '
        Label82.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label82.ForeColor = System.Drawing.Color.DarkRed
        Label82.Location = New System.Drawing.Point(142, 7)
        Label82.Name = "Label82"
        Label82.Size = New System.Drawing.Size(87, 13)
        Label82.TabIndex = 4586
        Label82.Text = "DD/MM/AAAA"
        Label82.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label39
        '
        Label39.Enabled = False
        Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label39.Location = New System.Drawing.Point(10, 49)
        Label39.Name = "Label39"
        Label39.Size = New System.Drawing.Size(250, 18)
        Label39.TabIndex = 4585
        Label39.Text = "Razón para el Cambio"
        Label39.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label41
        '
        Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label41.Location = New System.Drawing.Point(15, 95)
        Label41.Name = "Label41"
        Label41.Size = New System.Drawing.Size(160, 17)
        Label41.TabIndex = 4582
        Label41.Text = "Número Control Original"
        Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lb1
        '
        Me.lb1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lb1.Location = New System.Drawing.Point(241, 171)
        Me.lb1.Name = "lb1"
        Me.lb1.Size = New System.Drawing.Size(279, 13)
        Me.lb1.TabIndex = 9
        Me.lb1.Text = "Intereses Pagados por el Deudor (1)"
        Me.lb1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label10.Font = New System.Drawing.Font("MS Reference Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label10.Location = New System.Drawing.Point(47, 7)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(188, 28)
        Me.Label10.TabIndex = 22
        Me.Label10.Text = "Contribuciones"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.MediumSlateBlue
        Me.Label38.Location = New System.Drawing.Point(3, 42)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(1000, 7)
        Me.Label38.TabIndex = 569
        '
        'ReSize1
        '
        Me.ReSize1.About = Nothing
        Me.ReSize1.AutoCenterFormOnLoad = False
        Me.ReSize1.Enabled = True
        Me.ReSize1.HostContainer = Me
        Me.ReSize1.InitialHostContainerHeight = 646.0R
        Me.ReSize1.InitialHostContainerWidth = 1007.0R
        Me.ReSize1.Tag = Nothing
        '
        'lbPeriodo
        '
        Me.lbPeriodo.AutoSize = True
        Me.lbPeriodo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbPeriodo.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbPeriodo.Location = New System.Drawing.Point(248, 613)
        Me.lbPeriodo.Name = "lbPeriodo"
        Me.lbPeriodo.Size = New System.Drawing.Size(93, 13)
        Me.lbPeriodo.TabIndex = 9
        Me.lbPeriodo.Text = "Cubre de hasta"
        Me.lbPeriodo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbPeriodo.Visible = False
        '
        'ub7
        '
        Appearance1.BackColor = System.Drawing.Color.Gold
        Appearance1.BackColor2 = System.Drawing.Color.Yellow
        Appearance1.BackColorDisabled = System.Drawing.Color.Silver
        Appearance1.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance1.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.GlassLightVertical
        Appearance1.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub7.Appearance = Appearance1
        Me.ub7.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D
        Appearance17.BackColorDisabled = System.Drawing.Color.Silver
        Appearance17.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance17.BackGradientStyle = Infragistics.Win.GradientStyle.HorizontalWrapped
        Appearance17.BackHatchStyle = Infragistics.Win.BackHatchStyle.None
        Me.ub7.HotTrackAppearance = Appearance17
        Me.ub7.Location = New System.Drawing.Point(525, 604)
        Me.ub7.Name = "ub7"
        Me.ub7.Size = New System.Drawing.Size(99, 28)
        Me.ub7.TabIndex = 582
        Me.ub7.TabStop = False
        Me.ub7.Text = "Continuar"
        Me.ub7.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub7.Visible = False
        '
        'rbF1
        '
        Me.rbF1.AutoSize = True
        Me.rbF1.BackColor = System.Drawing.Color.Transparent
        Me.rbF1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbF1.ForeColor = System.Drawing.Color.Crimson
        Me.rbF1.Location = New System.Drawing.Point(347, 14)
        Me.rbF1.Name = "rbF1"
        Me.rbF1.Size = New System.Drawing.Size(65, 17)
        Me.rbF1.TabIndex = 0
        Me.rbF1.Text = "480.7A"
        Me.rbF1.UseVisualStyleBackColor = False
        '
        'rbF2
        '
        Me.rbF2.AutoSize = True
        Me.rbF2.BackColor = System.Drawing.Color.Transparent
        Me.rbF2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbF2.ForeColor = System.Drawing.Color.Crimson
        Me.rbF2.Location = New System.Drawing.Point(424, 14)
        Me.rbF2.Name = "rbF2"
        Me.rbF2.Size = New System.Drawing.Size(65, 17)
        Me.rbF2.TabIndex = 0
        Me.rbF2.Text = "480.7B"
        Me.rbF2.UseVisualStyleBackColor = False
        Me.rbF2.Visible = False
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(282, 12)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(58, 21)
        Me.ComboBox1.TabIndex = 586
        '
        'tbA06
        '
        Me.tbA06.BackColor = System.Drawing.Color.PowderBlue
        Me.tbA06.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbA06.Location = New System.Drawing.Point(523, 308)
        Me.tbA06.MaxLength = 20
        Me.tbA06.Name = "tbA06"
        Me.tbA06.Size = New System.Drawing.Size(84, 20)
        Me.tbA06.TabIndex = 6
        Me.tbA06.Tag = ""
        Me.tbA06.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbA05
        '
        Me.tbA05.BackColor = System.Drawing.Color.PowderBlue
        Me.tbA05.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbA05.Location = New System.Drawing.Point(523, 280)
        Me.tbA05.MaxLength = 20
        Me.tbA05.Name = "tbA05"
        Me.tbA05.Size = New System.Drawing.Size(84, 20)
        Me.tbA05.TabIndex = 5
        Me.tbA05.Tag = ""
        Me.tbA05.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbA03
        '
        Me.tbA03.BackColor = System.Drawing.Color.PowderBlue
        Me.tbA03.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbA03.Location = New System.Drawing.Point(523, 226)
        Me.tbA03.MaxLength = 20
        Me.tbA03.Name = "tbA03"
        Me.tbA03.Size = New System.Drawing.Size(84, 20)
        Me.tbA03.TabIndex = 3
        Me.tbA03.Tag = ""
        Me.tbA03.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbA02
        '
        Me.tbA02.BackColor = System.Drawing.Color.PowderBlue
        Me.tbA02.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbA02.Location = New System.Drawing.Point(523, 195)
        Me.tbA02.MaxLength = 20
        Me.tbA02.Name = "tbA02"
        Me.tbA02.Size = New System.Drawing.Size(84, 20)
        Me.tbA02.TabIndex = 2
        Me.tbA02.Tag = ""
        Me.tbA02.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbA01
        '
        Me.tbA01.BackColor = System.Drawing.Color.PowderBlue
        Me.tbA01.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbA01.Location = New System.Drawing.Point(523, 167)
        Me.tbA01.MaxLength = 20
        Me.tbA01.Name = "tbA01"
        Me.tbA01.Size = New System.Drawing.Size(84, 20)
        Me.tbA01.TabIndex = 1
        Me.tbA01.Tag = ""
        Me.tbA01.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'UltraButton4
        '
        Appearance19.BackColor = System.Drawing.Color.LimeGreen
        Appearance19.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance19.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance19.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.UltraButton4.Appearance = Appearance19
        Me.UltraButton4.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D
        Me.UltraButton4.Location = New System.Drawing.Point(289, 226)
        Me.UltraButton4.Name = "UltraButton4"
        Me.UltraButton4.Size = New System.Drawing.Size(122, 29)
        Me.UltraButton4.TabIndex = 583
        Me.UltraButton4.TabStop = False
        Me.UltraButton4.Text = "Procesar Magnético"
        Me.UltraButton4.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraButton4.WrapText = False
        '
        'ub1
        '
        Appearance20.BackColor = System.Drawing.Color.LimeGreen
        Appearance20.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance20.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance20.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub1.Appearance = Appearance20
        Me.ub1.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D
        Me.ub1.Location = New System.Drawing.Point(344, 501)
        Me.ub1.Name = "ub1"
        Me.ub1.Size = New System.Drawing.Size(67, 29)
        Me.ub1.TabIndex = 583
        Me.ub1.TabStop = False
        Me.ub1.Text = "Registrar"
        Me.ub1.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub1.WrapText = False
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Crimson
        Me.Label9.Location = New System.Drawing.Point(6, 4)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(146, 18)
        Me.Label9.TabIndex = 47
        Me.Label9.Text = "Formas 480.7A"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ub2
        '
        Appearance2.BackColor = System.Drawing.Color.Gold
        Appearance2.BackColor2 = System.Drawing.Color.Yellow
        Appearance2.BackColorDisabled = System.Drawing.Color.Silver
        Appearance2.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance2.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.GlassLightVertical
        Appearance2.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub2.Appearance = Appearance2
        Me.ub2.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D
        Me.ub2.Enabled = False
        Appearance21.BackColorDisabled = System.Drawing.Color.Silver
        Appearance21.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance21.BackGradientStyle = Infragistics.Win.GradientStyle.HorizontalWrapped
        Appearance21.BackHatchStyle = Infragistics.Win.BackHatchStyle.None
        Me.ub2.HotTrackAppearance = Appearance21
        Me.ub2.Location = New System.Drawing.Point(417, 501)
        Me.ub2.Name = "ub2"
        Me.ub2.Size = New System.Drawing.Size(97, 29)
        Me.ub2.TabIndex = 582
        Me.ub2.TabStop = False
        Me.ub2.Text = "Cancelar / ESC"
        Me.ub2.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub2.WrapText = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel5)
        Me.Panel1.Controls.Add(Me.Panel4)
        Me.Panel1.Controls.Add(Me.lbCodigos7A)
        Me.Panel1.Controls.Add(Me.PanelD)
        Me.Panel1.Controls.Add(Me.PanelF)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.PanelH)
        Me.Panel1.Controls.Add(Me.TextBox1)
        Me.Panel1.Controls.Add(Me.tbNombre)
        Me.Panel1.Controls.Add(Me.ub2)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.ub5)
        Me.Panel1.Controls.Add(Me.ub4)
        Me.Panel1.Controls.Add(Me.ub3)
        Me.Panel1.Controls.Add(Me.ub1)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.tbA10)
        Me.Panel1.Controls.Add(Me.tbA09)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.tbA07)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label48)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.lb1)
        Me.Panel1.Controls.Add(Me.tbA01)
        Me.Panel1.Controls.Add(Me.tbA02)
        Me.Panel1.Controls.Add(Me.tbA04)
        Me.Panel1.Controls.Add(Me.tbA03)
        Me.Panel1.Controls.Add(Me.tbA05)
        Me.Panel1.Controls.Add(Me.tbA08)
        Me.Panel1.Controls.Add(Me.tbA06)
        Me.Panel1.Controls.Add(Label7)
        Me.Panel1.Controls.Add(Label18)
        Me.Panel1.Controls.Add(Me.tbCodigo7A)
        Me.Panel1.Location = New System.Drawing.Point(2, 53)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(987, 585)
        Me.Panel1.TabIndex = 1
        Me.Panel1.Visible = False
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Label82)
        Me.Panel5.Controls.Add(Label41)
        Me.Panel5.Controls.Add(Label39)
        Me.Panel5.Controls.Add(Me.tbRazon)
        Me.Panel5.Controls.Add(Me.mFecEnm)
        Me.Panel5.Controls.Add(Me.Label40)
        Me.Panel5.Controls.Add(Me.tbNumOrig)
        Me.Panel5.Enabled = False
        Me.Panel5.Location = New System.Drawing.Point(714, 3)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(268, 118)
        Me.Panel5.TabIndex = 4587
        '
        'tbRazon
        '
        Me.tbRazon.BackColor = System.Drawing.Color.White
        Me.tbRazon.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbRazon.Location = New System.Drawing.Point(9, 68)
        Me.tbRazon.Name = "tbRazon"
        Me.tbRazon.Size = New System.Drawing.Size(253, 20)
        Me.tbRazon.TabIndex = 1
        Me.tbRazon.Tag = "Entre la dirección línea 1"
        '
        'mFecEnm
        '
        Me.mFecEnm.BackColor = System.Drawing.Color.White
        Me.mFecEnm.Culture = New System.Globalization.CultureInfo("es-PR")
        Me.mFecEnm.HideSelection = False
        Me.mFecEnm.Location = New System.Drawing.Point(142, 22)
        Me.mFecEnm.Mask = "00/00/0000"
        Me.mFecEnm.Name = "mFecEnm"
        Me.mFecEnm.Size = New System.Drawing.Size(84, 20)
        Me.mFecEnm.TabIndex = 0
        Me.mFecEnm.Tag = ""
        Me.mFecEnm.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mFecEnm.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.mFecEnm.ValidatingType = GetType(Date)
        '
        'Label40
        '
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.Black
        Me.Label40.Location = New System.Drawing.Point(86, 23)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(53, 19)
        Me.Label40.TabIndex = 4583
        Me.Label40.Text = "Fecha"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label40.Visible = False
        '
        'tbNumOrig
        '
        Me.tbNumOrig.BackColor = System.Drawing.Color.White
        Me.tbNumOrig.Location = New System.Drawing.Point(178, 92)
        Me.tbNumOrig.MaxLength = 9
        Me.tbNumOrig.Name = "tbNumOrig"
        Me.tbNumOrig.Size = New System.Drawing.Size(84, 20)
        Me.tbNumOrig.TabIndex = 2
        Me.tbNumOrig.Tag = ""
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.LightSkyBlue
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.Label13)
        Me.Panel4.Controls.Add(Me.ub9)
        Me.Panel4.Controls.Add(Me.ub8)
        Me.Panel4.Location = New System.Drawing.Point(481, 452)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(198, 32)
        Me.Panel4.TabIndex = 603
        Me.Panel4.Visible = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label13.Location = New System.Drawing.Point(7, 8)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(94, 13)
        Me.Label13.TabIndex = 9
        Me.Label13.Text = "¿Desea borrar?"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ub9
        '
        Appearance22.BackColor = System.Drawing.Color.LimeGreen
        Appearance22.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance22.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance22.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub9.Appearance = Appearance22
        Me.ub9.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D
        Me.ub9.Location = New System.Drawing.Point(146, 5)
        Me.ub9.Name = "ub9"
        Me.ub9.Size = New System.Drawing.Size(40, 19)
        Me.ub9.TabIndex = 583
        Me.ub9.TabStop = False
        Me.ub9.Text = "No"
        Me.ub9.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub9.WrapText = False
        '
        'ub8
        '
        Appearance3.BackColor = System.Drawing.Color.LimeGreen
        Appearance3.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance3.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance3.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub8.Appearance = Appearance3
        Me.ub8.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D
        Me.ub8.Location = New System.Drawing.Point(103, 5)
        Me.ub8.Name = "ub8"
        Me.ub8.Size = New System.Drawing.Size(40, 19)
        Me.ub8.TabIndex = 583
        Me.ub8.TabStop = False
        Me.ub8.Text = "Sí"
        Me.ub8.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub8.WrapText = False
        '
        'lbCodigos7A
        '
        Me.lbCodigos7A.AllowDrop = True
        Me.lbCodigos7A.BackColor = System.Drawing.Color.Lavender
        Me.lbCodigos7A.CausesValidation = False
        Me.lbCodigos7A.ColumnWidth = 120
        Me.lbCodigos7A.Location = New System.Drawing.Point(633, 536)
        Me.lbCodigos7A.MultiColumn = True
        Me.lbCodigos7A.Name = "lbCodigos7A"
        Me.lbCodigos7A.Size = New System.Drawing.Size(205, 498)
        Me.lbCodigos7A.TabIndex = 602
        Me.lbCodigos7A.TabStop = False
        Me.lbCodigos7A.UseTabStops = False
        Me.lbCodigos7A.Visible = False
        '
        'PanelD
        '
        Me.PanelD.Controls.Add(Me.rbD1)
        Me.PanelD.Controls.Add(Me.rbD2)
        Me.PanelD.Location = New System.Drawing.Point(609, 223)
        Me.PanelD.Name = "PanelD"
        Me.PanelD.Size = New System.Drawing.Size(194, 26)
        Me.PanelD.TabIndex = 601
        '
        'rbD1
        '
        Me.rbD1.AutoSize = True
        Me.rbD1.BackColor = System.Drawing.Color.Transparent
        Me.rbD1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbD1.ForeColor = System.Drawing.Color.Crimson
        Me.rbD1.Location = New System.Drawing.Point(3, 5)
        Me.rbD1.Name = "rbD1"
        Me.rbD1.Size = New System.Drawing.Size(74, 17)
        Me.rbD1.TabIndex = 0
        Me.rbD1.Text = "Pagados"
        Me.rbD1.UseVisualStyleBackColor = False
        '
        'rbD2
        '
        Me.rbD2.AutoSize = True
        Me.rbD2.BackColor = System.Drawing.Color.Transparent
        Me.rbD2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbD2.ForeColor = System.Drawing.Color.Crimson
        Me.rbD2.Location = New System.Drawing.Point(93, 5)
        Me.rbD2.Name = "rbD2"
        Me.rbD2.Size = New System.Drawing.Size(93, 17)
        Me.rbD2.TabIndex = 0
        Me.rbD2.Text = "Financiados"
        Me.rbD2.UseVisualStyleBackColor = False
        '
        'PanelF
        '
        Me.PanelF.Controls.Add(Me.rbT1)
        Me.PanelF.Controls.Add(Me.rbT2)
        Me.PanelF.Controls.Add(Me.rbT3)
        Me.PanelF.Location = New System.Drawing.Point(413, 33)
        Me.PanelF.Name = "PanelF"
        Me.PanelF.Size = New System.Drawing.Size(275, 26)
        Me.PanelF.TabIndex = 601
        '
        'rbT1
        '
        Me.rbT1.AutoSize = True
        Me.rbT1.BackColor = System.Drawing.Color.Transparent
        Me.rbT1.Checked = True
        Me.rbT1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbT1.ForeColor = System.Drawing.Color.Crimson
        Me.rbT1.Location = New System.Drawing.Point(8, 4)
        Me.rbT1.Name = "rbT1"
        Me.rbT1.Size = New System.Drawing.Size(68, 17)
        Me.rbT1.TabIndex = 0
        Me.rbT1.TabStop = True
        Me.rbT1.Text = "Original"
        Me.rbT1.UseVisualStyleBackColor = False
        '
        'rbT2
        '
        Me.rbT2.AutoSize = True
        Me.rbT2.BackColor = System.Drawing.Color.Transparent
        Me.rbT2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbT2.ForeColor = System.Drawing.Color.Crimson
        Me.rbT2.Location = New System.Drawing.Point(90, 4)
        Me.rbT2.Name = "rbT2"
        Me.rbT2.Size = New System.Drawing.Size(82, 17)
        Me.rbT2.TabIndex = 0
        Me.rbT2.Text = "Duplicado"
        Me.rbT2.UseVisualStyleBackColor = False
        '
        'rbT3
        '
        Me.rbT3.AutoSize = True
        Me.rbT3.BackColor = System.Drawing.Color.Transparent
        Me.rbT3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbT3.ForeColor = System.Drawing.Color.Crimson
        Me.rbT3.Location = New System.Drawing.Point(180, 4)
        Me.rbT3.Name = "rbT3"
        Me.rbT3.Size = New System.Drawing.Size(91, 17)
        Me.rbT3.TabIndex = 0
        Me.rbT3.Text = "Enmendado"
        Me.rbT3.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.TextBox2)
        Me.Panel3.Controls.Add(Me.TextBox3)
        Me.Panel3.Controls.Add(Me.TextBox4)
        Me.Panel3.Controls.Add(Me.CheckBox2)
        Me.Panel3.Controls.Add(Me.UltraButton10)
        Me.Panel3.Controls.Add(Me.Label14)
        Me.Panel3.Controls.Add(Me.UltraButton11)
        Me.Panel3.Controls.Add(Me.UltraButton12)
        Me.Panel3.Controls.Add(Me.UltraButton13)
        Me.Panel3.Controls.Add(Me.UltraButton14)
        Me.Panel3.Controls.Add(Me.Label15)
        Me.Panel3.Controls.Add(Me.Label52)
        Me.Panel3.Controls.Add(Me.Label53)
        Me.Panel3.Controls.Add(Me.Label54)
        Me.Panel3.Controls.Add(Me.Label55)
        Me.Panel3.Controls.Add(Me.Label56)
        Me.Panel3.Controls.Add(Me.Label57)
        Me.Panel3.Controls.Add(Me.Label58)
        Me.Panel3.Controls.Add(Me.Label59)
        Me.Panel3.Controls.Add(Me.Label60)
        Me.Panel3.Controls.Add(Me.Label61)
        Me.Panel3.Controls.Add(Me.Label62)
        Me.Panel3.Controls.Add(Me.Label63)
        Me.Panel3.Controls.Add(Me.Label64)
        Me.Panel3.Controls.Add(Me.Label65)
        Me.Panel3.Controls.Add(Me.Label66)
        Me.Panel3.Controls.Add(Me.Label67)
        Me.Panel3.Controls.Add(Me.Label68)
        Me.Panel3.Controls.Add(Me.Label69)
        Me.Panel3.Controls.Add(Me.Label70)
        Me.Panel3.Controls.Add(Me.Label71)
        Me.Panel3.Controls.Add(Me.Label72)
        Me.Panel3.Controls.Add(Me.Label73)
        Me.Panel3.Controls.Add(Me.Label74)
        Me.Panel3.Controls.Add(Me.Label75)
        Me.Panel3.Controls.Add(Me.Label76)
        Me.Panel3.Controls.Add(Me.Label77)
        Me.Panel3.Controls.Add(Me.TextBox6)
        Me.Panel3.Controls.Add(Me.TextBox7)
        Me.Panel3.Controls.Add(Me.TextBox8)
        Me.Panel3.Controls.Add(Me.TextBox9)
        Me.Panel3.Controls.Add(Me.TextBox10)
        Me.Panel3.Controls.Add(Me.TextBox43)
        Me.Panel3.Controls.Add(Me.TextBox44)
        Me.Panel3.Controls.Add(Me.TextBox45)
        Me.Panel3.Controls.Add(Me.TextBox46)
        Me.Panel3.Controls.Add(Me.TextBox47)
        Me.Panel3.Controls.Add(Me.TextBox48)
        Me.Panel3.Controls.Add(Me.TextBox49)
        Me.Panel3.Controls.Add(Me.TextBox50)
        Me.Panel3.Controls.Add(Me.TextBox51)
        Me.Panel3.Controls.Add(Me.TextBox52)
        Me.Panel3.Controls.Add(Me.TextBox53)
        Me.Panel3.Controls.Add(Me.TextBox54)
        Me.Panel3.Controls.Add(Me.TextBox55)
        Me.Panel3.Controls.Add(Me.TextBox56)
        Me.Panel3.Controls.Add(Me.TextBox57)
        Me.Panel3.Controls.Add(Me.TextBox58)
        Me.Panel3.Controls.Add(Me.TextBox59)
        Me.Panel3.Controls.Add(Label78)
        Me.Panel3.Controls.Add(Me.TextBox60)
        Me.Panel3.Location = New System.Drawing.Point(955, 512)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(987, 585)
        Me.Panel3.TabIndex = 583
        Me.Panel3.Visible = False
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(179, Byte), Integer), CType(CType(79, Byte), Integer))
        Me.TextBox2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox2.Location = New System.Drawing.Point(883, 429)
        Me.TextBox2.MaxLength = 20
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(84, 20)
        Me.TextBox2.TabIndex = 600
        Me.TextBox2.TabStop = False
        Me.TextBox2.Tag = ""
        Me.TextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox3
        '
        Me.TextBox3.BackColor = System.Drawing.Color.Honeydew
        Me.TextBox3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox3.Location = New System.Drawing.Point(315, 616)
        Me.TextBox3.MaxLength = 30
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(124, 20)
        Me.TextBox3.TabIndex = 599
        Me.TextBox3.Tag = "Entre el Nombre del Contratado o de la empresa"
        '
        'TextBox4
        '
        Me.TextBox4.BackColor = System.Drawing.Color.Honeydew
        Me.TextBox4.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox4.Location = New System.Drawing.Point(315, 590)
        Me.TextBox4.MaxLength = 30
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(169, 20)
        Me.TextBox4.TabIndex = 597
        Me.TextBox4.Tag = "Entre el Nombre del Contratado o de la empresa"
        '
        'CheckBox2
        '
        Me.CheckBox2.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox2.CausesValidation = False
        Me.CheckBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox2.Location = New System.Drawing.Point(773, 50)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(175, 18)
        Me.CheckBox2.TabIndex = 116
        Me.CheckBox2.TabStop = False
        Me.CheckBox2.Text = "Marque para Enmendada"
        Me.CheckBox2.UseVisualStyleBackColor = False
        '
        'UltraButton10
        '
        Appearance4.BackColor = System.Drawing.Color.Gold
        Appearance4.BackColor2 = System.Drawing.Color.Yellow
        Appearance4.BackColorDisabled = System.Drawing.Color.Silver
        Appearance4.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance4.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.GlassLightVertical
        Appearance4.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.UltraButton10.Appearance = Appearance4
        Me.UltraButton10.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D
        Appearance32.BackColorDisabled = System.Drawing.Color.Silver
        Appearance32.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance32.BackGradientStyle = Infragistics.Win.GradientStyle.HorizontalWrapped
        Appearance32.BackHatchStyle = Infragistics.Win.BackHatchStyle.None
        Me.UltraButton10.HotTrackAppearance = Appearance32
        Me.UltraButton10.Location = New System.Drawing.Point(915, 483)
        Me.UltraButton10.Name = "UltraButton10"
        Me.UltraButton10.Size = New System.Drawing.Size(52, 29)
        Me.UltraButton10.TabIndex = 582
        Me.UltraButton10.TabStop = False
        Me.UltraButton10.Text = "Limpiar"
        Me.UltraButton10.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraButton10.WrapText = False
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Crimson
        Me.Label14.Location = New System.Drawing.Point(6, 4)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(146, 18)
        Me.Label14.TabIndex = 47
        Me.Label14.Text = "Formas 480.7A"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UltraButton11
        '
        Appearance40.BackColor = System.Drawing.Color.LimeGreen
        Appearance40.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance40.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance40.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.UltraButton11.Appearance = Appearance40
        Me.UltraButton11.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D
        Me.UltraButton11.Location = New System.Drawing.Point(238, 483)
        Me.UltraButton11.Name = "UltraButton11"
        Me.UltraButton11.Size = New System.Drawing.Size(67, 29)
        Me.UltraButton11.TabIndex = 583
        Me.UltraButton11.TabStop = False
        Me.UltraButton11.Text = "Borrar"
        Me.UltraButton11.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraButton11.WrapText = False
        '
        'UltraButton12
        '
        Appearance5.BackColor = System.Drawing.Color.LimeGreen
        Appearance5.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance5.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance5.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.UltraButton12.Appearance = Appearance5
        Me.UltraButton12.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D
        Me.UltraButton12.Location = New System.Drawing.Point(165, 483)
        Me.UltraButton12.Name = "UltraButton12"
        Me.UltraButton12.Size = New System.Drawing.Size(67, 29)
        Me.UltraButton12.TabIndex = 583
        Me.UltraButton12.TabStop = False
        Me.UltraButton12.Text = "Editar"
        Me.UltraButton12.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraButton12.WrapText = False
        '
        'UltraButton13
        '
        Appearance34.BackColor = System.Drawing.Color.LimeGreen
        Appearance34.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance34.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance34.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.UltraButton13.Appearance = Appearance34
        Me.UltraButton13.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D
        Me.UltraButton13.Location = New System.Drawing.Point(89, 483)
        Me.UltraButton13.Name = "UltraButton13"
        Me.UltraButton13.Size = New System.Drawing.Size(67, 29)
        Me.UltraButton13.TabIndex = 583
        Me.UltraButton13.TabStop = False
        Me.UltraButton13.Text = "Añadir"
        Me.UltraButton13.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraButton13.WrapText = False
        '
        'UltraButton14
        '
        Appearance42.BackColor = System.Drawing.Color.LimeGreen
        Appearance42.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance42.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance42.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.UltraButton14.Appearance = Appearance42
        Me.UltraButton14.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D
        Me.UltraButton14.Location = New System.Drawing.Point(842, 483)
        Me.UltraButton14.Name = "UltraButton14"
        Me.UltraButton14.Size = New System.Drawing.Size(67, 29)
        Me.UltraButton14.TabIndex = 583
        Me.UltraButton14.TabStop = False
        Me.UltraButton14.Text = "Registrar"
        Me.UltraButton14.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraButton14.WrapText = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Crimson
        Me.Label15.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label15.Location = New System.Drawing.Point(443, 627)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(318, 20)
        Me.Label15.TabIndex = 9
        Me.Label15.Text = "Fecha de Radicación es FEBRERO 28"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label52.Location = New System.Drawing.Point(197, 619)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(112, 13)
        Me.Label52.TabIndex = 9
        Me.Label52.Text = "Número de Control"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label53.Location = New System.Drawing.Point(161, 593)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(148, 13)
        Me.Label53.TabIndex = 9
        Me.Label53.Text = "Número Cuenta Bancaria"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label54.Location = New System.Drawing.Point(654, 432)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(227, 13)
        Me.Label54.TabIndex = 9
        Me.Label54.Text = "Total (Suma de líneas 11A a la 11I) (J)"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label55.Location = New System.Drawing.Point(630, 187)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(251, 13)
        Me.Label55.TabIndex = 9
        Me.Label55.Text = "Intereses de Inst. Financieras Elegibles (D)"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label56.Location = New System.Drawing.Point(402, 209)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(137, 13)
        Me.Label56.TabIndex = 9
        Me.Label56.Text = "Penalidad Retenida (6)"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label57.Location = New System.Drawing.Point(752, 344)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(104, 13)
        Me.Label57.TabIndex = 9
        Me.Label57.Text = "Otros Ingresos 3."
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label58.Location = New System.Drawing.Point(727, 318)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(129, 13)
        Me.Label58.TabIndex = 9
        Me.Label58.Text = "Intereses Elegibles 2."
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label59.Location = New System.Drawing.Point(760, 290)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(96, 13)
        Me.Label59.TabIndex = 9
        Me.Label59.Text = "Aportaciones 1."
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label60.Location = New System.Drawing.Point(569, 403)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(312, 13)
        Me.Label60.TabIndex = 9
        Me.Label60.Text = "Pagado por Adelantado (5%) bajo Sección 1081.06 (I)"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label61.Location = New System.Drawing.Point(557, 377)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(324, 13)
        Me.Label61.TabIndex = 9
        Me.Label61.Text = "Pagado por Adelantado (10%) bajo Sección 1081.06 (H)"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label62.Location = New System.Drawing.Point(149, 318)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(390, 13)
        Me.Label62.TabIndex = 9
        Me.Label62.Text = "Contribución Retenida a No Residentes (Véanse instrucciones) (10)"
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label63.Location = New System.Drawing.Point(753, 159)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(128, 13)
        Me.Label63.TabIndex = 9
        Me.Label63.Text = "Intereses Exentos (C)"
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label64.Location = New System.Drawing.Point(292, 181)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(247, 13)
        Me.Label64.TabIndex = 9
        Me.Label64.Text = "Reembolso de Aportaciones en Exceso (5)"
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.ForeColor = System.Drawing.Color.Crimson
        Me.Label65.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label65.Location = New System.Drawing.Point(692, 264)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(155, 13)
        Me.Label65.TabIndex = 9
        Me.Label65.Text = "Pensionados del Gobierno"
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label66.Location = New System.Drawing.Point(9, 290)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(530, 13)
        Me.Label66.TabIndex = 9
        Me.Label66.Text = "Contribución Retenida Ingresos de Pensionados del Gobierno (10% Líneas 11G2 y 11G3" & _
            ") (9)"
        Me.Label66.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label67.Location = New System.Drawing.Point(713, 131)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(168, 13)
        Me.Label67.TabIndex = 9
        Me.Label67.Text = "Aportaciones Voluntarias (B)"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label68.Location = New System.Drawing.Point(372, 155)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(167, 13)
        Me.Label68.TabIndex = 9
        Me.Label68.Text = "Retiros vía transferencia (4)"
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label69.Location = New System.Drawing.Point(338, 131)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(201, 13)
        Me.Label69.TabIndex = 9
        Me.Label69.Text = "Aportaciones vía transferencia (3)"
        Me.Label69.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label70.Location = New System.Drawing.Point(773, 241)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(108, 13)
        Me.Label70.TabIndex = 9
        Me.Label70.Text = "Otros Ingresos (F)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label70.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label71.Location = New System.Drawing.Point(41, 265)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(498, 13)
        Me.Label71.TabIndex = 9
        Me.Label71.Text = "Contribución Retenida Ingresos de Fuentes dentro de Puerto Rico (17% Línea 11E) (8" & _
            ")" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label71.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label72.Location = New System.Drawing.Point(780, 103)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(101, 13)
        Me.Label72.TabIndex = 9
        Me.Label72.Text = "Aportaciones (A)"
        Me.Label72.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label73.Location = New System.Drawing.Point(300, 103)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(239, 13)
        Me.Label73.TabIndex = 9
        Me.Label73.Text = "Aportaciones para el año contributivo (2)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label73.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label74.Location = New System.Drawing.Point(660, 213)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(221, 13)
        Me.Label74.TabIndex = 9
        Me.Label74.Text = "Ingresos de Fuentes dentro de PR (E)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label74.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label75.Location = New System.Drawing.Point(200, 237)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(339, 13)
        Me.Label75.TabIndex = 9
        Me.Label75.Text = "Contribución Retenida de Intereses al 17% (Línea 11D) (7)"
        Me.Label75.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label76.Location = New System.Drawing.Point(660, 75)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(221, 13)
        Me.Label76.TabIndex = 9
        Me.Label76.Text = "Desglose de Cantidad Distribuida (11)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label76.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label77.Location = New System.Drawing.Point(251, 75)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(288, 13)
        Me.Label77.TabIndex = 9
        Me.Label77.Text = "Balance total de la cuenta al principio del año (1)"
        Me.Label77.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox6
        '
        Me.TextBox6.BackColor = System.Drawing.Color.PowderBlue
        Me.TextBox6.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox6.Location = New System.Drawing.Point(883, 71)
        Me.TextBox6.MaxLength = 20
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.ReadOnly = True
        Me.TextBox6.Size = New System.Drawing.Size(84, 20)
        Me.TextBox6.TabIndex = 12
        Me.TextBox6.TabStop = False
        Me.TextBox6.Tag = ""
        Me.TextBox6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox7
        '
        Me.TextBox7.BackColor = System.Drawing.Color.PowderBlue
        Me.TextBox7.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox7.Location = New System.Drawing.Point(883, 99)
        Me.TextBox7.MaxLength = 20
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.ReadOnly = True
        Me.TextBox7.Size = New System.Drawing.Size(84, 20)
        Me.TextBox7.TabIndex = 12
        Me.TextBox7.TabStop = False
        Me.TextBox7.Tag = ""
        Me.TextBox7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox8
        '
        Me.TextBox8.BackColor = System.Drawing.Color.PowderBlue
        Me.TextBox8.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox8.Location = New System.Drawing.Point(541, 71)
        Me.TextBox8.MaxLength = 20
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.ReadOnly = True
        Me.TextBox8.Size = New System.Drawing.Size(84, 20)
        Me.TextBox8.TabIndex = 12
        Me.TextBox8.TabStop = False
        Me.TextBox8.Tag = ""
        Me.TextBox8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox9
        '
        Me.TextBox9.BackColor = System.Drawing.Color.PowderBlue
        Me.TextBox9.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox9.Location = New System.Drawing.Point(883, 127)
        Me.TextBox9.MaxLength = 20
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.ReadOnly = True
        Me.TextBox9.Size = New System.Drawing.Size(84, 20)
        Me.TextBox9.TabIndex = 12
        Me.TextBox9.TabStop = False
        Me.TextBox9.Tag = ""
        Me.TextBox9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox10
        '
        Me.TextBox10.BackColor = System.Drawing.Color.PowderBlue
        Me.TextBox10.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox10.Location = New System.Drawing.Point(541, 99)
        Me.TextBox10.MaxLength = 20
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.ReadOnly = True
        Me.TextBox10.Size = New System.Drawing.Size(84, 20)
        Me.TextBox10.TabIndex = 12
        Me.TextBox10.TabStop = False
        Me.TextBox10.Tag = ""
        Me.TextBox10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox43
        '
        Me.TextBox43.BackColor = System.Drawing.Color.PowderBlue
        Me.TextBox43.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox43.Location = New System.Drawing.Point(883, 209)
        Me.TextBox43.MaxLength = 20
        Me.TextBox43.Name = "TextBox43"
        Me.TextBox43.ReadOnly = True
        Me.TextBox43.Size = New System.Drawing.Size(84, 20)
        Me.TextBox43.TabIndex = 12
        Me.TextBox43.TabStop = False
        Me.TextBox43.Tag = ""
        Me.TextBox43.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox44
        '
        Me.TextBox44.BackColor = System.Drawing.Color.PowderBlue
        Me.TextBox44.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox44.Location = New System.Drawing.Point(541, 151)
        Me.TextBox44.MaxLength = 20
        Me.TextBox44.Name = "TextBox44"
        Me.TextBox44.ReadOnly = True
        Me.TextBox44.Size = New System.Drawing.Size(84, 20)
        Me.TextBox44.TabIndex = 12
        Me.TextBox44.TabStop = False
        Me.TextBox44.Tag = ""
        Me.TextBox44.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox45
        '
        Me.TextBox45.BackColor = System.Drawing.Color.PowderBlue
        Me.TextBox45.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox45.Location = New System.Drawing.Point(541, 127)
        Me.TextBox45.MaxLength = 20
        Me.TextBox45.Name = "TextBox45"
        Me.TextBox45.ReadOnly = True
        Me.TextBox45.Size = New System.Drawing.Size(84, 20)
        Me.TextBox45.TabIndex = 12
        Me.TextBox45.TabStop = False
        Me.TextBox45.Tag = ""
        Me.TextBox45.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox46
        '
        Me.TextBox46.BackColor = System.Drawing.Color.PowderBlue
        Me.TextBox46.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox46.Location = New System.Drawing.Point(883, 237)
        Me.TextBox46.MaxLength = 20
        Me.TextBox46.Name = "TextBox46"
        Me.TextBox46.ReadOnly = True
        Me.TextBox46.Size = New System.Drawing.Size(84, 20)
        Me.TextBox46.TabIndex = 12
        Me.TextBox46.TabStop = False
        Me.TextBox46.Tag = ""
        Me.TextBox46.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox47
        '
        Me.TextBox47.BackColor = System.Drawing.Color.PowderBlue
        Me.TextBox47.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox47.Location = New System.Drawing.Point(541, 233)
        Me.TextBox47.MaxLength = 20
        Me.TextBox47.Name = "TextBox47"
        Me.TextBox47.ReadOnly = True
        Me.TextBox47.Size = New System.Drawing.Size(84, 20)
        Me.TextBox47.TabIndex = 12
        Me.TextBox47.TabStop = False
        Me.TextBox47.Tag = ""
        Me.TextBox47.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox48
        '
        Me.TextBox48.BackColor = System.Drawing.Color.PowderBlue
        Me.TextBox48.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox48.Location = New System.Drawing.Point(541, 261)
        Me.TextBox48.MaxLength = 20
        Me.TextBox48.Name = "TextBox48"
        Me.TextBox48.ReadOnly = True
        Me.TextBox48.Size = New System.Drawing.Size(84, 20)
        Me.TextBox48.TabIndex = 12
        Me.TextBox48.TabStop = False
        Me.TextBox48.Tag = ""
        Me.TextBox48.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox49
        '
        Me.TextBox49.BackColor = System.Drawing.Color.PowderBlue
        Me.TextBox49.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox49.Location = New System.Drawing.Point(859, 286)
        Me.TextBox49.MaxLength = 20
        Me.TextBox49.Name = "TextBox49"
        Me.TextBox49.ReadOnly = True
        Me.TextBox49.Size = New System.Drawing.Size(84, 20)
        Me.TextBox49.TabIndex = 12
        Me.TextBox49.TabStop = False
        Me.TextBox49.Tag = ""
        Me.TextBox49.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox50
        '
        Me.TextBox50.BackColor = System.Drawing.Color.PowderBlue
        Me.TextBox50.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox50.Location = New System.Drawing.Point(541, 289)
        Me.TextBox50.MaxLength = 20
        Me.TextBox50.Name = "TextBox50"
        Me.TextBox50.ReadOnly = True
        Me.TextBox50.Size = New System.Drawing.Size(84, 20)
        Me.TextBox50.TabIndex = 12
        Me.TextBox50.TabStop = False
        Me.TextBox50.Tag = ""
        Me.TextBox50.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox51
        '
        Me.TextBox51.BackColor = System.Drawing.Color.PowderBlue
        Me.TextBox51.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox51.Location = New System.Drawing.Point(883, 155)
        Me.TextBox51.MaxLength = 20
        Me.TextBox51.Name = "TextBox51"
        Me.TextBox51.ReadOnly = True
        Me.TextBox51.Size = New System.Drawing.Size(84, 20)
        Me.TextBox51.TabIndex = 12
        Me.TextBox51.TabStop = False
        Me.TextBox51.Tag = ""
        Me.TextBox51.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox52
        '
        Me.TextBox52.BackColor = System.Drawing.Color.PowderBlue
        Me.TextBox52.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox52.Location = New System.Drawing.Point(541, 177)
        Me.TextBox52.MaxLength = 20
        Me.TextBox52.Name = "TextBox52"
        Me.TextBox52.ReadOnly = True
        Me.TextBox52.Size = New System.Drawing.Size(84, 20)
        Me.TextBox52.TabIndex = 12
        Me.TextBox52.TabStop = False
        Me.TextBox52.Tag = ""
        Me.TextBox52.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox53
        '
        Me.TextBox53.BackColor = System.Drawing.Color.PowderBlue
        Me.TextBox53.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox53.Location = New System.Drawing.Point(859, 340)
        Me.TextBox53.MaxLength = 20
        Me.TextBox53.Name = "TextBox53"
        Me.TextBox53.ReadOnly = True
        Me.TextBox53.Size = New System.Drawing.Size(84, 20)
        Me.TextBox53.TabIndex = 12
        Me.TextBox53.TabStop = False
        Me.TextBox53.Tag = ""
        Me.TextBox53.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox54
        '
        Me.TextBox54.BackColor = System.Drawing.Color.PowderBlue
        Me.TextBox54.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox54.Location = New System.Drawing.Point(859, 314)
        Me.TextBox54.MaxLength = 20
        Me.TextBox54.Name = "TextBox54"
        Me.TextBox54.ReadOnly = True
        Me.TextBox54.Size = New System.Drawing.Size(84, 20)
        Me.TextBox54.TabIndex = 12
        Me.TextBox54.TabStop = False
        Me.TextBox54.Tag = ""
        Me.TextBox54.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox55
        '
        Me.TextBox55.BackColor = System.Drawing.Color.PowderBlue
        Me.TextBox55.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox55.Location = New System.Drawing.Point(541, 314)
        Me.TextBox55.MaxLength = 20
        Me.TextBox55.Name = "TextBox55"
        Me.TextBox55.ReadOnly = True
        Me.TextBox55.Size = New System.Drawing.Size(84, 20)
        Me.TextBox55.TabIndex = 12
        Me.TextBox55.TabStop = False
        Me.TextBox55.Tag = ""
        Me.TextBox55.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox56
        '
        Me.TextBox56.BackColor = System.Drawing.Color.PowderBlue
        Me.TextBox56.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox56.Location = New System.Drawing.Point(883, 183)
        Me.TextBox56.MaxLength = 20
        Me.TextBox56.Name = "TextBox56"
        Me.TextBox56.ReadOnly = True
        Me.TextBox56.Size = New System.Drawing.Size(84, 20)
        Me.TextBox56.TabIndex = 12
        Me.TextBox56.TabStop = False
        Me.TextBox56.Tag = ""
        Me.TextBox56.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox57
        '
        Me.TextBox57.BackColor = System.Drawing.Color.PowderBlue
        Me.TextBox57.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox57.Location = New System.Drawing.Point(883, 403)
        Me.TextBox57.MaxLength = 20
        Me.TextBox57.Name = "TextBox57"
        Me.TextBox57.ReadOnly = True
        Me.TextBox57.Size = New System.Drawing.Size(84, 20)
        Me.TextBox57.TabIndex = 12
        Me.TextBox57.TabStop = False
        Me.TextBox57.Tag = ""
        Me.TextBox57.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox58
        '
        Me.TextBox58.BackColor = System.Drawing.Color.PowderBlue
        Me.TextBox58.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox58.Location = New System.Drawing.Point(883, 377)
        Me.TextBox58.MaxLength = 20
        Me.TextBox58.Name = "TextBox58"
        Me.TextBox58.ReadOnly = True
        Me.TextBox58.Size = New System.Drawing.Size(84, 20)
        Me.TextBox58.TabIndex = 12
        Me.TextBox58.TabStop = False
        Me.TextBox58.Tag = ""
        Me.TextBox58.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox59
        '
        Me.TextBox59.BackColor = System.Drawing.Color.PowderBlue
        Me.TextBox59.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox59.Location = New System.Drawing.Point(541, 205)
        Me.TextBox59.MaxLength = 20
        Me.TextBox59.Name = "TextBox59"
        Me.TextBox59.ReadOnly = True
        Me.TextBox59.Size = New System.Drawing.Size(84, 20)
        Me.TextBox59.TabIndex = 12
        Me.TextBox59.TabStop = False
        Me.TextBox59.Tag = ""
        Me.TextBox59.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox60
        '
        Me.TextBox60.BackColor = System.Drawing.Color.Lavender
        Me.TextBox60.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox60.Enabled = False
        Me.TextBox60.Location = New System.Drawing.Point(276, 36)
        Me.TextBox60.MaxLength = 40
        Me.TextBox60.Name = "TextBox60"
        Me.TextBox60.Size = New System.Drawing.Size(205, 20)
        Me.TextBox60.TabIndex = 0
        Me.TextBox60.TabStop = False
        Me.TextBox60.Tag = "Entre el Código para Identificar este Contratado"
        '
        'PanelH
        '
        Me.PanelH.Controls.Add(Me.rbH1)
        Me.PanelH.Controls.Add(Me.rbH2)
        Me.PanelH.Location = New System.Drawing.Point(609, 192)
        Me.PanelH.Name = "PanelH"
        Me.PanelH.Size = New System.Drawing.Size(194, 26)
        Me.PanelH.TabIndex = 601
        '
        'rbH1
        '
        Me.rbH1.AutoSize = True
        Me.rbH1.BackColor = System.Drawing.Color.Transparent
        Me.rbH1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbH1.ForeColor = System.Drawing.Color.Crimson
        Me.rbH1.Location = New System.Drawing.Point(3, 5)
        Me.rbH1.Name = "rbH1"
        Me.rbH1.Size = New System.Drawing.Size(74, 17)
        Me.rbH1.TabIndex = 0
        Me.rbH1.Text = "Pagados"
        Me.rbH1.UseVisualStyleBackColor = False
        '
        'rbH2
        '
        Me.rbH2.AutoSize = True
        Me.rbH2.BackColor = System.Drawing.Color.Transparent
        Me.rbH2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbH2.ForeColor = System.Drawing.Color.Crimson
        Me.rbH2.Location = New System.Drawing.Point(93, 5)
        Me.rbH2.Name = "rbH2"
        Me.rbH2.Size = New System.Drawing.Size(93, 17)
        Me.rbH2.TabIndex = 0
        Me.rbH2.Text = "Financiados"
        Me.rbH2.UseVisualStyleBackColor = False
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.Honeydew
        Me.TextBox1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox1.Location = New System.Drawing.Point(315, 616)
        Me.TextBox1.MaxLength = 30
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(124, 20)
        Me.TextBox1.TabIndex = 599
        Me.TextBox1.Tag = "Entre el Nombre del Contratado o de la empresa"
        '
        'tbNombre
        '
        Me.tbNombre.BackColor = System.Drawing.Color.Honeydew
        Me.tbNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbNombre.Location = New System.Drawing.Point(315, 590)
        Me.tbNombre.MaxLength = 30
        Me.tbNombre.Name = "tbNombre"
        Me.tbNombre.Size = New System.Drawing.Size(169, 20)
        Me.tbNombre.TabIndex = 597
        Me.tbNombre.Tag = "Entre el Nombre del Contratado o de la empresa"
        '
        'ub5
        '
        Appearance30.BackColor = System.Drawing.Color.LimeGreen
        Appearance30.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance30.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance30.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub5.Appearance = Appearance30
        Me.ub5.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D
        Me.ub5.Location = New System.Drawing.Point(270, 501)
        Me.ub5.Name = "ub5"
        Me.ub5.Size = New System.Drawing.Size(67, 29)
        Me.ub5.TabIndex = 583
        Me.ub5.TabStop = False
        Me.ub5.Text = "Borrar"
        Me.ub5.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub5.WrapText = False
        '
        'ub4
        '
        Appearance31.BackColor = System.Drawing.Color.LimeGreen
        Appearance31.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance31.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance31.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub4.Appearance = Appearance31
        Me.ub4.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D
        Me.ub4.Location = New System.Drawing.Point(197, 501)
        Me.ub4.Name = "ub4"
        Me.ub4.Size = New System.Drawing.Size(67, 29)
        Me.ub4.TabIndex = 583
        Me.ub4.TabStop = False
        Me.ub4.Text = "Editar"
        Me.ub4.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub4.WrapText = False
        '
        'ub3
        '
        Appearance33.BackColor = System.Drawing.Color.LimeGreen
        Appearance33.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance33.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance33.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub3.Appearance = Appearance33
        Me.ub3.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D
        Me.ub3.Location = New System.Drawing.Point(121, 501)
        Me.ub3.Name = "ub3"
        Me.ub3.Size = New System.Drawing.Size(67, 29)
        Me.ub3.TabIndex = 583
        Me.ub3.TabStop = False
        Me.ub3.Text = "Añadir"
        Me.ub3.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub3.WrapText = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Crimson
        Me.Label17.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label17.Location = New System.Drawing.Point(443, 627)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(318, 20)
        Me.Label17.TabIndex = 9
        Me.Label17.Text = "Fecha de Radicación es FEBRERO 28"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label2.Location = New System.Drawing.Point(197, 619)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Número de Control"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1.Location = New System.Drawing.Point(161, 593)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(148, 13)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Número Cuenta Bancaria"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbA10
        '
        Me.tbA10.BackColor = System.Drawing.Color.White
        Me.tbA10.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbA10.Location = New System.Drawing.Point(523, 416)
        Me.tbA10.MaxLength = 30
        Me.tbA10.Name = "tbA10"
        Me.tbA10.Size = New System.Drawing.Size(174, 20)
        Me.tbA10.TabIndex = 10
        Me.tbA10.Tag = "Entre el número del préstamo"
        '
        'tbA09
        '
        Me.tbA09.BackColor = System.Drawing.Color.White
        Me.tbA09.Culture = New System.Globalization.CultureInfo("es-PR")
        Me.tbA09.Location = New System.Drawing.Point(523, 389)
        Me.tbA09.Mask = "###-##-####"
        Me.tbA09.Name = "tbA09"
        Me.tbA09.Size = New System.Drawing.Size(75, 20)
        Me.tbA09.TabIndex = 9
        Me.tbA09.Tag = "Entre el número de Seguro Social"
        Me.tbA09.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tbA09.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label16.Location = New System.Drawing.Point(318, 419)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(202, 13)
        Me.Label16.TabIndex = 9
        Me.Label16.Text = "Nombre del Co-Deudor"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label12.Location = New System.Drawing.Point(303, 393)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(217, 13)
        Me.Label12.TabIndex = 9
        Me.Label12.Text = "Seguro Social Co-Deudor"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbA07
        '
        Me.tbA07.BackColor = System.Drawing.Color.White
        Me.tbA07.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbA07.Location = New System.Drawing.Point(523, 336)
        Me.tbA07.MaxLength = 25
        Me.tbA07.Name = "tbA07"
        Me.tbA07.Size = New System.Drawing.Size(84, 20)
        Me.tbA07.TabIndex = 7
        Me.tbA07.Tag = "Entre el número del préstamo"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label8.Location = New System.Drawing.Point(264, 340)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(256, 13)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "Número de Cuenta del Préstamo"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label11.Location = New System.Drawing.Point(277, 367)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(243, 13)
        Me.Label11.TabIndex = 9
        Me.Label11.Text = "Término del Préstamo (meses)"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label6.Location = New System.Drawing.Point(328, 312)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(192, 13)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Balance Principal (6)"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label5.Location = New System.Drawing.Point(233, 284)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(287, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Contribuciones sobre la Propiedad (5)"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label48
        '
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label48.Location = New System.Drawing.Point(285, 258)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(235, 13)
        Me.Label48.TabIndex = 9
        Me.Label48.Text = "Reembolsos de Intereses (4)"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label4.Location = New System.Drawing.Point(19, 230)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(501, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Descuentos del Préstamo (Puntos) Pagados Directamente por el Deudor (3)"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label3.Location = New System.Drawing.Point(11, 195)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(509, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Honorarios de Origen del Préstamo (Puntos) Pagados Directamente por el Deudor (2)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbA04
        '
        Me.tbA04.BackColor = System.Drawing.Color.PowderBlue
        Me.tbA04.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbA04.Location = New System.Drawing.Point(523, 254)
        Me.tbA04.MaxLength = 20
        Me.tbA04.Name = "tbA04"
        Me.tbA04.Size = New System.Drawing.Size(84, 20)
        Me.tbA04.TabIndex = 4
        Me.tbA04.Tag = ""
        Me.tbA04.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbA08
        '
        Me.tbA08.BackColor = System.Drawing.Color.PowderBlue
        Me.tbA08.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbA08.Location = New System.Drawing.Point(523, 363)
        Me.tbA08.MaxLength = 3
        Me.tbA08.Name = "tbA08"
        Me.tbA08.Size = New System.Drawing.Size(43, 20)
        Me.tbA08.TabIndex = 8
        Me.tbA08.Tag = ""
        Me.tbA08.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbCodigo7A
        '
        Me.tbCodigo7A.BackColor = System.Drawing.Color.Lavender
        Me.tbCodigo7A.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbCodigo7A.Location = New System.Drawing.Point(523, 135)
        Me.tbCodigo7A.MaxLength = 40
        Me.tbCodigo7A.Name = "tbCodigo7A"
        Me.tbCodigo7A.ReadOnly = True
        Me.tbCodigo7A.Size = New System.Drawing.Size(205, 20)
        Me.tbCodigo7A.TabIndex = 0
        Me.tbCodigo7A.TabStop = False
        Me.tbCodigo7A.Tag = "Entre el Código para Identificar este Contratado"
        '
        'lbCodigos
        '
        Me.lbCodigos.AllowDrop = True
        Me.lbCodigos.BackColor = System.Drawing.Color.Lavender
        Me.lbCodigos.CausesValidation = False
        Me.lbCodigos.ColumnWidth = 120
        Me.lbCodigos.Location = New System.Drawing.Point(462, 661)
        Me.lbCodigos.MultiColumn = True
        Me.lbCodigos.Name = "lbCodigos"
        Me.lbCodigos.Size = New System.Drawing.Size(205, 498)
        Me.lbCodigos.TabIndex = 586
        Me.lbCodigos.TabStop = False
        Me.lbCodigos.UseTabStops = False
        Me.lbCodigos.Visible = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.TextBox5)
        Me.Panel2.Controls.Add(Me.TextBox11)
        Me.Panel2.Controls.Add(Me.TextBox12)
        Me.Panel2.Controls.Add(Me.TextBox13)
        Me.Panel2.Controls.Add(Me.TextBox14)
        Me.Panel2.Controls.Add(Me.TextBox15)
        Me.Panel2.Controls.Add(Me.TextBox16)
        Me.Panel2.Controls.Add(Me.CheckBox1)
        Me.Panel2.Controls.Add(Me.UltraButton5)
        Me.Panel2.Controls.Add(Me.Label19)
        Me.Panel2.Controls.Add(Me.UltraButton6)
        Me.Panel2.Controls.Add(Me.UltraButton7)
        Me.Panel2.Controls.Add(Me.UltraButton8)
        Me.Panel2.Controls.Add(Me.UltraButton9)
        Me.Panel2.Controls.Add(Me.Label20)
        Me.Panel2.Controls.Add(Me.Label21)
        Me.Panel2.Controls.Add(Me.Label23)
        Me.Panel2.Controls.Add(Me.Label24)
        Me.Panel2.Controls.Add(Me.Label25)
        Me.Panel2.Controls.Add(Me.Label26)
        Me.Panel2.Controls.Add(Me.Label27)
        Me.Panel2.Controls.Add(Me.Label28)
        Me.Panel2.Controls.Add(Me.Label29)
        Me.Panel2.Controls.Add(Me.Label30)
        Me.Panel2.Controls.Add(Me.Label31)
        Me.Panel2.Controls.Add(Me.Label32)
        Me.Panel2.Controls.Add(Me.Label33)
        Me.Panel2.Controls.Add(Me.Label34)
        Me.Panel2.Controls.Add(Me.Label35)
        Me.Panel2.Controls.Add(Me.Label36)
        Me.Panel2.Controls.Add(Me.TextBox17)
        Me.Panel2.Controls.Add(Me.TextBox18)
        Me.Panel2.Controls.Add(Me.TextBox19)
        Me.Panel2.Controls.Add(Me.TextBox20)
        Me.Panel2.Controls.Add(Me.TextBox21)
        Me.Panel2.Controls.Add(Me.TextBox22)
        Me.Panel2.Controls.Add(Me.TextBox23)
        Me.Panel2.Controls.Add(Me.TextBox24)
        Me.Panel2.Controls.Add(Me.TextBox25)
        Me.Panel2.Controls.Add(Me.TextBox26)
        Me.Panel2.Controls.Add(Me.TextBox27)
        Me.Panel2.Controls.Add(Me.TextBox28)
        Me.Panel2.Controls.Add(Me.TextBox29)
        Me.Panel2.Controls.Add(Label37)
        Me.Panel2.Controls.Add(Me.TextBox30)
        Me.Panel2.Location = New System.Drawing.Point(857, 593)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(987, 585)
        Me.Panel2.TabIndex = 583
        Me.Panel2.Visible = False
        '
        'TextBox5
        '
        Me.TextBox5.BackColor = System.Drawing.Color.Honeydew
        Me.TextBox5.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox5.Location = New System.Drawing.Point(758, 355)
        Me.TextBox5.MaxLength = 30
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(39, 20)
        Me.TextBox5.TabIndex = 599
        Me.TextBox5.Tag = "Entre el Nombre del Contratado o de la empresa"
        '
        'TextBox11
        '
        Me.TextBox11.BackColor = System.Drawing.Color.Honeydew
        Me.TextBox11.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox11.Location = New System.Drawing.Point(758, 383)
        Me.TextBox11.MaxLength = 30
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Size = New System.Drawing.Size(39, 20)
        Me.TextBox11.TabIndex = 599
        Me.TextBox11.Tag = "Entre el Nombre del Contratado o de la empresa"
        '
        'TextBox12
        '
        Me.TextBox12.BackColor = System.Drawing.Color.Honeydew
        Me.TextBox12.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox12.Location = New System.Drawing.Point(709, 355)
        Me.TextBox12.MaxLength = 30
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New System.Drawing.Size(39, 20)
        Me.TextBox12.TabIndex = 599
        Me.TextBox12.Tag = "Entre el Nombre del Contratado o de la empresa"
        '
        'TextBox13
        '
        Me.TextBox13.BackColor = System.Drawing.Color.Honeydew
        Me.TextBox13.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox13.Location = New System.Drawing.Point(708, 383)
        Me.TextBox13.MaxLength = 30
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.Size = New System.Drawing.Size(39, 20)
        Me.TextBox13.TabIndex = 599
        Me.TextBox13.Tag = "Entre el Nombre del Contratado o de la empresa"
        '
        'TextBox14
        '
        Me.TextBox14.BackColor = System.Drawing.Color.Honeydew
        Me.TextBox14.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox14.Location = New System.Drawing.Point(664, 355)
        Me.TextBox14.MaxLength = 30
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.Size = New System.Drawing.Size(39, 20)
        Me.TextBox14.TabIndex = 599
        Me.TextBox14.Tag = "Entre el Nombre del Contratado o de la empresa"
        '
        'TextBox15
        '
        Me.TextBox15.BackColor = System.Drawing.Color.Honeydew
        Me.TextBox15.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox15.Location = New System.Drawing.Point(626, 467)
        Me.TextBox15.MaxLength = 30
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.Size = New System.Drawing.Size(124, 20)
        Me.TextBox15.TabIndex = 599
        Me.TextBox15.Tag = "Entre el Nombre del Contratado o de la empresa"
        '
        'TextBox16
        '
        Me.TextBox16.BackColor = System.Drawing.Color.Honeydew
        Me.TextBox16.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox16.Location = New System.Drawing.Point(626, 441)
        Me.TextBox16.MaxLength = 30
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.Size = New System.Drawing.Size(169, 20)
        Me.TextBox16.TabIndex = 597
        Me.TextBox16.Tag = "Entre el Nombre del Contratado o de la empresa"
        '
        'CheckBox1
        '
        Me.CheckBox1.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox1.CausesValidation = False
        Me.CheckBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox1.Location = New System.Drawing.Point(773, 50)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(175, 18)
        Me.CheckBox1.TabIndex = 116
        Me.CheckBox1.TabStop = False
        Me.CheckBox1.Text = "Marque para Enmendada"
        Me.CheckBox1.UseVisualStyleBackColor = False
        '
        'UltraButton5
        '
        Appearance41.BackColor = System.Drawing.Color.Gold
        Appearance41.BackColor2 = System.Drawing.Color.Yellow
        Appearance41.BackColorDisabled = System.Drawing.Color.Silver
        Appearance41.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance41.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance41.BackGradientStyle = Infragistics.Win.GradientStyle.GlassLightVertical
        Appearance41.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.UltraButton5.Appearance = Appearance41
        Me.UltraButton5.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D
        Appearance43.BackColorDisabled = System.Drawing.Color.Silver
        Appearance43.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance43.BackGradientStyle = Infragistics.Win.GradientStyle.HorizontalWrapped
        Appearance43.BackHatchStyle = Infragistics.Win.BackHatchStyle.None
        Me.UltraButton5.HotTrackAppearance = Appearance43
        Me.UltraButton5.Location = New System.Drawing.Point(872, 539)
        Me.UltraButton5.Name = "UltraButton5"
        Me.UltraButton5.Size = New System.Drawing.Size(52, 29)
        Me.UltraButton5.TabIndex = 582
        Me.UltraButton5.TabStop = False
        Me.UltraButton5.Text = "Limpiar"
        Me.UltraButton5.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraButton5.WrapText = False
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Crimson
        Me.Label19.Location = New System.Drawing.Point(6, 4)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(146, 18)
        Me.Label19.TabIndex = 47
        Me.Label19.Text = "Formas 480.6D"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UltraButton6
        '
        Appearance11.BackColor = System.Drawing.Color.LimeGreen
        Appearance11.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance11.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance11.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.UltraButton6.Appearance = Appearance11
        Me.UltraButton6.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D
        Me.UltraButton6.Location = New System.Drawing.Point(195, 539)
        Me.UltraButton6.Name = "UltraButton6"
        Me.UltraButton6.Size = New System.Drawing.Size(67, 29)
        Me.UltraButton6.TabIndex = 583
        Me.UltraButton6.TabStop = False
        Me.UltraButton6.Text = "Borrar"
        Me.UltraButton6.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraButton6.WrapText = False
        '
        'UltraButton7
        '
        Appearance35.BackColor = System.Drawing.Color.LimeGreen
        Appearance35.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance35.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance35.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.UltraButton7.Appearance = Appearance35
        Me.UltraButton7.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D
        Me.UltraButton7.Location = New System.Drawing.Point(122, 539)
        Me.UltraButton7.Name = "UltraButton7"
        Me.UltraButton7.Size = New System.Drawing.Size(67, 29)
        Me.UltraButton7.TabIndex = 583
        Me.UltraButton7.TabStop = False
        Me.UltraButton7.Text = "Editar"
        Me.UltraButton7.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraButton7.WrapText = False
        '
        'UltraButton8
        '
        Appearance36.BackColor = System.Drawing.Color.LimeGreen
        Appearance36.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance36.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance36.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.UltraButton8.Appearance = Appearance36
        Me.UltraButton8.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D
        Me.UltraButton8.Location = New System.Drawing.Point(46, 539)
        Me.UltraButton8.Name = "UltraButton8"
        Me.UltraButton8.Size = New System.Drawing.Size(67, 29)
        Me.UltraButton8.TabIndex = 583
        Me.UltraButton8.TabStop = False
        Me.UltraButton8.Text = "Añadir"
        Me.UltraButton8.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraButton8.WrapText = False
        '
        'UltraButton9
        '
        Appearance10.BackColor = System.Drawing.Color.LimeGreen
        Appearance10.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance10.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance10.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.UltraButton9.Appearance = Appearance10
        Me.UltraButton9.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D
        Me.UltraButton9.Location = New System.Drawing.Point(799, 539)
        Me.UltraButton9.Name = "UltraButton9"
        Me.UltraButton9.Size = New System.Drawing.Size(67, 29)
        Me.UltraButton9.TabIndex = 583
        Me.UltraButton9.TabStop = False
        Me.UltraButton9.Text = "Registrar"
        Me.UltraButton9.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraButton9.WrapText = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Crimson
        Me.Label20.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label20.Location = New System.Drawing.Point(507, 507)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(318, 20)
        Me.Label20.TabIndex = 9
        Me.Label20.Text = "Fecha de Radicación es FEBRERO 28"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label21.Location = New System.Drawing.Point(508, 470)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(112, 13)
        Me.Label21.TabIndex = 9
        Me.Label21.Text = "Número de Control"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label23.Location = New System.Drawing.Point(472, 444)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(148, 13)
        Me.Label23.TabIndex = 9
        Me.Label23.Text = "Número Cuenta Bancaria"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label24.Location = New System.Drawing.Point(503, 415)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(294, 13)
        Me.Label24.TabIndex = 9
        Me.Label24.Text = "Otros Pagos Sujetos a Contribución Básica Alterna"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label25.Location = New System.Drawing.Point(483, 333)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(314, 13)
        Me.Label25.TabIndex = 9
        Me.Label25.Text = "Otros Pagos No Sujetos a Contribución Básica Alterna"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label26.Location = New System.Drawing.Point(502, 193)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(295, 13)
        Me.Label26.TabIndex = 9
        Me.Label26.Text = "Ganancia Acumulada en Opciones No Cualificadas"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label27.Location = New System.Drawing.Point(290, 387)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(412, 13)
        Me.Label27.TabIndex = 9
        Me.Label27.Text = "Dividendos y Distribuciones (indique el o los Códigos correspondientes)"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label28.Location = New System.Drawing.Point(129, 305)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(668, 13)
        Me.Label28.TabIndex = 9
        Me.Label28.Text = "Incentivo Económico bajo el programa de Incentivos, Retiros y Readiestramientos. " & _
            " (Artículo  4(a) de la ley 70-2010)"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label29.Location = New System.Drawing.Point(453, 165)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(344, 13)
        Me.Label29.TabIndex = 9
        Me.Label29.Text = "Distribución de Cuentas de Retiro Individual No Deducibles"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label30.Location = New System.Drawing.Point(357, 359)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(301, 13)
        Me.Label30.TabIndex = 9
        Me.Label30.Text = "Ineteres (Indique el o los cógidos correspondientes)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label31.Location = New System.Drawing.Point(373, 277)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(424, 13)
        Me.Label31.TabIndex = 9
        Me.Label31.Text = "Renta de Propiedad Residencial bajo la Ley 132-2010, según enmendada" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label32.Location = New System.Drawing.Point(367, 137)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(430, 13)
        Me.Label32.TabIndex = 9
        Me.Label32.Text = "Compensación por Lesiones o Enfermedades bajo la sección 1031.01(b)(3)"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label33.Location = New System.Drawing.Point(39, 249)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(758, 13)
        Me.Label33.TabIndex = 9
        Me.Label33.Text = "Compensación Especial Pagada por Liquidación o Cierre de Negocios bajo el Artícul" & _
            "o 10 de la Ley Núm. 80 de 30 de mayo del 1976"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label34.Location = New System.Drawing.Point(119, 112)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(678, 13)
        Me.Label34.TabIndex = 9
        Me.Label34.Text = "Distribución de Cantidades previamente notificadas como Distribuciones Elegibles " & _
            "implicitas bajo la sección 1023.06(j)"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label35.Location = New System.Drawing.Point(119, 221)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(678, 13)
        Me.Label35.TabIndex = 9
        Me.Label35.Text = "Compensación Pagada a un Investigador o Científico Elegible por Servicios Prestad" & _
            "os bajo la Sección 10310.02(0(26)"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label36.Location = New System.Drawing.Point(502, 81)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(295, 13)
        Me.Label36.TabIndex = 9
        Me.Label36.Text = "Ganancia Acumulada en Opciones No Cualificadas"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox17
        '
        Me.TextBox17.BackColor = System.Drawing.Color.PowderBlue
        Me.TextBox17.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox17.Location = New System.Drawing.Point(799, 77)
        Me.TextBox17.MaxLength = 20
        Me.TextBox17.Name = "TextBox17"
        Me.TextBox17.ReadOnly = True
        Me.TextBox17.Size = New System.Drawing.Size(84, 20)
        Me.TextBox17.TabIndex = 12
        Me.TextBox17.TabStop = False
        Me.TextBox17.Tag = ""
        Me.TextBox17.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox18
        '
        Me.TextBox18.BackColor = System.Drawing.Color.PowderBlue
        Me.TextBox18.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox18.Location = New System.Drawing.Point(799, 105)
        Me.TextBox18.MaxLength = 20
        Me.TextBox18.Name = "TextBox18"
        Me.TextBox18.ReadOnly = True
        Me.TextBox18.Size = New System.Drawing.Size(84, 20)
        Me.TextBox18.TabIndex = 12
        Me.TextBox18.TabStop = False
        Me.TextBox18.Tag = ""
        Me.TextBox18.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox19
        '
        Me.TextBox19.BackColor = System.Drawing.Color.PowderBlue
        Me.TextBox19.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox19.Location = New System.Drawing.Point(799, 133)
        Me.TextBox19.MaxLength = 20
        Me.TextBox19.Name = "TextBox19"
        Me.TextBox19.ReadOnly = True
        Me.TextBox19.Size = New System.Drawing.Size(84, 20)
        Me.TextBox19.TabIndex = 12
        Me.TextBox19.TabStop = False
        Me.TextBox19.Tag = ""
        Me.TextBox19.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox20
        '
        Me.TextBox20.BackColor = System.Drawing.Color.PowderBlue
        Me.TextBox20.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox20.Location = New System.Drawing.Point(799, 217)
        Me.TextBox20.MaxLength = 20
        Me.TextBox20.Name = "TextBox20"
        Me.TextBox20.ReadOnly = True
        Me.TextBox20.Size = New System.Drawing.Size(84, 20)
        Me.TextBox20.TabIndex = 12
        Me.TextBox20.TabStop = False
        Me.TextBox20.Tag = ""
        Me.TextBox20.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox21
        '
        Me.TextBox21.BackColor = System.Drawing.Color.PowderBlue
        Me.TextBox21.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox21.Location = New System.Drawing.Point(799, 245)
        Me.TextBox21.MaxLength = 20
        Me.TextBox21.Name = "TextBox21"
        Me.TextBox21.ReadOnly = True
        Me.TextBox21.Size = New System.Drawing.Size(84, 20)
        Me.TextBox21.TabIndex = 12
        Me.TextBox21.TabStop = False
        Me.TextBox21.Tag = ""
        Me.TextBox21.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox22
        '
        Me.TextBox22.BackColor = System.Drawing.Color.PowderBlue
        Me.TextBox22.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox22.Location = New System.Drawing.Point(799, 355)
        Me.TextBox22.MaxLength = 20
        Me.TextBox22.Name = "TextBox22"
        Me.TextBox22.ReadOnly = True
        Me.TextBox22.Size = New System.Drawing.Size(84, 20)
        Me.TextBox22.TabIndex = 12
        Me.TextBox22.TabStop = False
        Me.TextBox22.Tag = ""
        Me.TextBox22.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox23
        '
        Me.TextBox23.BackColor = System.Drawing.Color.PowderBlue
        Me.TextBox23.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox23.Location = New System.Drawing.Point(799, 273)
        Me.TextBox23.MaxLength = 20
        Me.TextBox23.Name = "TextBox23"
        Me.TextBox23.ReadOnly = True
        Me.TextBox23.Size = New System.Drawing.Size(84, 20)
        Me.TextBox23.TabIndex = 12
        Me.TextBox23.TabStop = False
        Me.TextBox23.Tag = ""
        Me.TextBox23.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox24
        '
        Me.TextBox24.BackColor = System.Drawing.Color.PowderBlue
        Me.TextBox24.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox24.Location = New System.Drawing.Point(799, 383)
        Me.TextBox24.MaxLength = 20
        Me.TextBox24.Name = "TextBox24"
        Me.TextBox24.ReadOnly = True
        Me.TextBox24.Size = New System.Drawing.Size(84, 20)
        Me.TextBox24.TabIndex = 12
        Me.TextBox24.TabStop = False
        Me.TextBox24.Tag = ""
        Me.TextBox24.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox25
        '
        Me.TextBox25.BackColor = System.Drawing.Color.PowderBlue
        Me.TextBox25.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox25.Location = New System.Drawing.Point(799, 161)
        Me.TextBox25.MaxLength = 20
        Me.TextBox25.Name = "TextBox25"
        Me.TextBox25.ReadOnly = True
        Me.TextBox25.Size = New System.Drawing.Size(84, 20)
        Me.TextBox25.TabIndex = 12
        Me.TextBox25.TabStop = False
        Me.TextBox25.Tag = ""
        Me.TextBox25.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox26
        '
        Me.TextBox26.BackColor = System.Drawing.Color.PowderBlue
        Me.TextBox26.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox26.Location = New System.Drawing.Point(799, 411)
        Me.TextBox26.MaxLength = 20
        Me.TextBox26.Name = "TextBox26"
        Me.TextBox26.ReadOnly = True
        Me.TextBox26.Size = New System.Drawing.Size(84, 20)
        Me.TextBox26.TabIndex = 12
        Me.TextBox26.TabStop = False
        Me.TextBox26.Tag = ""
        Me.TextBox26.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox27
        '
        Me.TextBox27.BackColor = System.Drawing.Color.PowderBlue
        Me.TextBox27.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox27.Location = New System.Drawing.Point(799, 301)
        Me.TextBox27.MaxLength = 20
        Me.TextBox27.Name = "TextBox27"
        Me.TextBox27.ReadOnly = True
        Me.TextBox27.Size = New System.Drawing.Size(84, 20)
        Me.TextBox27.TabIndex = 12
        Me.TextBox27.TabStop = False
        Me.TextBox27.Tag = ""
        Me.TextBox27.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox28
        '
        Me.TextBox28.BackColor = System.Drawing.Color.PowderBlue
        Me.TextBox28.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox28.Location = New System.Drawing.Point(799, 329)
        Me.TextBox28.MaxLength = 20
        Me.TextBox28.Name = "TextBox28"
        Me.TextBox28.ReadOnly = True
        Me.TextBox28.Size = New System.Drawing.Size(84, 20)
        Me.TextBox28.TabIndex = 12
        Me.TextBox28.TabStop = False
        Me.TextBox28.Tag = ""
        Me.TextBox28.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox29
        '
        Me.TextBox29.BackColor = System.Drawing.Color.PowderBlue
        Me.TextBox29.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox29.Location = New System.Drawing.Point(799, 189)
        Me.TextBox29.MaxLength = 20
        Me.TextBox29.Name = "TextBox29"
        Me.TextBox29.ReadOnly = True
        Me.TextBox29.Size = New System.Drawing.Size(84, 20)
        Me.TextBox29.TabIndex = 12
        Me.TextBox29.TabStop = False
        Me.TextBox29.Tag = ""
        Me.TextBox29.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox30
        '
        Me.TextBox30.BackColor = System.Drawing.Color.Lavender
        Me.TextBox30.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox30.Enabled = False
        Me.TextBox30.Location = New System.Drawing.Point(276, 36)
        Me.TextBox30.MaxLength = 40
        Me.TextBox30.Name = "TextBox30"
        Me.TextBox30.Size = New System.Drawing.Size(205, 20)
        Me.TextBox30.TabIndex = 0
        Me.TextBox30.TabStop = False
        Me.TextBox30.Tag = "Entre el Código para Identificar este Contratado"
        '
        'rbF3
        '
        Me.rbF3.AutoSize = True
        Me.rbF3.BackColor = System.Drawing.Color.Transparent
        Me.rbF3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbF3.ForeColor = System.Drawing.Color.Crimson
        Me.rbF3.Location = New System.Drawing.Point(492, 14)
        Me.rbF3.Name = "rbF3"
        Me.rbF3.Size = New System.Drawing.Size(65, 17)
        Me.rbF3.TabIndex = 0
        Me.rbF3.Text = "480.7C"
        Me.rbF3.UseVisualStyleBackColor = False
        Me.rbF3.Visible = False
        '
        'rbF4
        '
        Me.rbF4.AutoSize = True
        Me.rbF4.BackColor = System.Drawing.Color.Transparent
        Me.rbF4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbF4.ForeColor = System.Drawing.Color.Crimson
        Me.rbF4.Location = New System.Drawing.Point(562, 14)
        Me.rbF4.Name = "rbF4"
        Me.rbF4.Size = New System.Drawing.Size(66, 17)
        Me.rbF4.TabIndex = 0
        Me.rbF4.Text = "480.7D"
        Me.rbF4.UseVisualStyleBackColor = False
        Me.rbF4.Visible = False
        '
        'rbF5
        '
        Me.rbF5.AutoSize = True
        Me.rbF5.BackColor = System.Drawing.Color.Transparent
        Me.rbF5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbF5.ForeColor = System.Drawing.Color.Crimson
        Me.rbF5.Location = New System.Drawing.Point(630, 14)
        Me.rbF5.Name = "rbF5"
        Me.rbF5.Size = New System.Drawing.Size(66, 17)
        Me.rbF5.TabIndex = 0
        Me.rbF5.Text = "480.6D"
        Me.rbF5.UseVisualStyleBackColor = False
        Me.rbF5.Visible = False
        '
        'LbWorking
        '
        Me.LbWorking.AllowDrop = True
        Me.LbWorking.BackColor = System.Drawing.Color.Lavender
        Me.LbWorking.CausesValidation = False
        Me.LbWorking.ColumnWidth = 120
        Me.LbWorking.Location = New System.Drawing.Point(419, 605)
        Me.LbWorking.MultiColumn = True
        Me.LbWorking.Name = "LbWorking"
        Me.LbWorking.Size = New System.Drawing.Size(205, 498)
        Me.LbWorking.TabIndex = 602
        Me.LbWorking.TabStop = False
        Me.LbWorking.UseTabStops = False
        Me.LbWorking.Visible = False
        '
        'Otras480x
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(196, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.CausesValidation = False
        Me.ClientSize = New System.Drawing.Size(1024, 663)
        Me.Controls.Add(Me.LbWorking)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ub7)
        Me.Controls.Add(Label22)
        Me.Controls.Add(Me.lbPeriodo)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.rbF5)
        Me.Controls.Add(Me.rbF4)
        Me.Controls.Add(Me.rbF3)
        Me.Controls.Add(Me.rbF2)
        Me.Controls.Add(Me.rbF1)
        Me.Controls.Add(PictureBox2)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.lbCodigos)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "Otras480x"
        Me.ShowInTaskbar = False
        Me.Text = "Otras Formas 480.x"
        CType(PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.PanelD.ResumeLayout(False)
        Me.PanelD.PerformLayout()
        Me.PanelF.ResumeLayout(False)
        Me.PanelF.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.PanelH.ResumeLayout(False)
        Me.PanelH.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
