Partial Class Formas480
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim Label22 As System.Windows.Forms.Label
        Dim Label25 As System.Windows.Forms.Label
        Dim PictureBox2 As System.Windows.Forms.PictureBox
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Formas480))
        Dim Label117 As System.Windows.Forms.Label
        Dim Label118 As System.Windows.Forms.Label
        Dim Label119 As System.Windows.Forms.Label
        Dim Label120 As System.Windows.Forms.Label
        Dim Label121 As System.Windows.Forms.Label
        Dim Label122 As System.Windows.Forms.Label
        Dim PictureBox5 As System.Windows.Forms.PictureBox
        Dim Label130 As System.Windows.Forms.Label
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance82 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridBand9 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("", -1)
        Dim Appearance98 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance99 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance100 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance101 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance102 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance103 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridBand10 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("", -1)
        Dim Appearance104 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance105 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance106 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance107 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance108 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance109 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance110 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance111 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance112 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance113 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance114 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance115 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance116 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance117 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance118 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.ReSize1 = New LarcomAndYoung.Windows.Forms.ReSize(Me.components)
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.ListBox4 = New System.Windows.Forms.ListBox()
        Me.ub32 = New Infragistics.Win.Misc.UltraButton()
        Me.ub31 = New Infragistics.Win.Misc.UltraButton()
        Me.lbP1 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.ub29 = New Infragistics.Win.Misc.UltraButton()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.Panel19 = New System.Windows.Forms.Panel()
        Me.Panel20 = New System.Windows.Forms.Panel()
        Me.lbEmpMostrar = New System.Windows.Forms.Label()
        Me.ug8 = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.ug9 = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.Label115 = New System.Windows.Forms.Label()
        Me.tbNumLDer19 = New System.Windows.Forms.TextBox()
        Me.ub42 = New Infragistics.Win.Misc.UltraButton()
        Me.tbNumLIzq19 = New System.Windows.Forms.TextBox()
        Me.tbNombre19 = New System.Windows.Forms.TextBox()
        Me.UltraGroupBox8 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.Label123 = New System.Windows.Forms.Label()
        Me.ub43 = New Infragistics.Win.Misc.UltraButton()
        Me.tbNumConf19 = New System.Windows.Forms.TextBox()
        Me.Label124 = New System.Windows.Forms.Label()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.rbL1 = New System.Windows.Forms.RadioButton()
        Me.rbL2 = New System.Windows.Forms.RadioButton()
        Me.rbL4 = New System.Windows.Forms.RadioButton()
        Me.rbL3 = New System.Windows.Forms.RadioButton()
        Me.Label125 = New System.Windows.Forms.Label()
        Me.Label126 = New System.Windows.Forms.Label()
        Me.ub44 = New Infragistics.Win.Misc.UltraButton()
        Me.Label127 = New System.Windows.Forms.Label()
        Me.ub46 = New Infragistics.Win.Misc.UltraButton()
        Me.ub45 = New Infragistics.Win.Misc.UltraButton()
        Me.Label131 = New System.Windows.Forms.Label()
        Me.ub26 = New Infragistics.Win.Misc.UltraButton()
        Label22 = New System.Windows.Forms.Label()
        Label25 = New System.Windows.Forms.Label()
        PictureBox2 = New System.Windows.Forms.PictureBox()
        Label117 = New System.Windows.Forms.Label()
        Label118 = New System.Windows.Forms.Label()
        Label119 = New System.Windows.Forms.Label()
        Label120 = New System.Windows.Forms.Label()
        Label121 = New System.Windows.Forms.Label()
        Label122 = New System.Windows.Forms.Label()
        PictureBox5 = New System.Windows.Forms.PictureBox()
        Label130 = New System.Windows.Forms.Label()
        CType(PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.Panel17.SuspendLayout()
        Me.Panel19.SuspendLayout()
        Me.Panel20.SuspendLayout()
        CType(Me.ug8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ug9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox8.SuspendLayout()
        Me.Panel18.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label22
        '
        Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label22.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label22.Location = New System.Drawing.Point(249, 13)
        Label22.Name = "Label22"
        Label22.Size = New System.Drawing.Size(29, 15)
        Label22.TabIndex = 9
        Label22.Text = "Año"
        Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label25
        '
        Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label25.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label25.Location = New System.Drawing.Point(82, 9)
        Label25.Name = "Label25"
        Label25.Size = New System.Drawing.Size(444, 19)
        Label25.TabIndex = 9
        Label25.Text = "Listado de Errores en los Records de Subcontratados"
        Label25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        'Label117
        '
        Label117.BackColor = System.Drawing.SystemColors.ControlLight
        Label117.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label117.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label117.ForeColor = System.Drawing.Color.Indigo
        Label117.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label117.Location = New System.Drawing.Point(323, 38)
        Label117.Name = "Label117"
        Label117.Size = New System.Drawing.Size(637, 53)
        Label117.TabIndex = 597
        Label117.Text = resources.GetString("Label117.Text")
        Label117.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label118
        '
        Label118.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label118.ForeColor = System.Drawing.Color.MediumVioletRed
        Label118.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label118.Location = New System.Drawing.Point(329, 96)
        Label118.Name = "Label118"
        Label118.Size = New System.Drawing.Size(264, 18)
        Label118.TabIndex = 597
        Label118.Text = "Click para Removerlo de esta lista"
        Label118.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label119
        '
        Label119.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label119.ForeColor = System.Drawing.Color.MediumVioletRed
        Label119.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label119.Location = New System.Drawing.Point(13, 96)
        Label119.Name = "Label119"
        Label119.Size = New System.Drawing.Size(286, 18)
        Label119.TabIndex = 598
        Label119.Text = "Click para Añadir a la lista de Procesar"
        Label119.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label120
        '
        Label120.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label120.ForeColor = System.Drawing.Color.Blue
        Label120.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label120.Location = New System.Drawing.Point(6, 5)
        Label120.Name = "Label120"
        Label120.Size = New System.Drawing.Size(207, 22)
        Label120.TabIndex = 9
        Label120.Text = "2021 EN ADELANTE"
        Label120.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Label120.Visible = False
        '
        'Label121
        '
        Label121.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label121.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label121.Location = New System.Drawing.Point(478, 546)
        Label121.Name = "Label121"
        Label121.Size = New System.Drawing.Size(125, 15)
        Label121.TabIndex = 9
        Label121.Text = "Total a Procesar"
        Label121.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label122
        '
        Label122.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label122.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label122.Location = New System.Drawing.Point(123, 546)
        Label122.Name = "Label122"
        Label122.Size = New System.Drawing.Size(139, 15)
        Label122.TabIndex = 9
        Label122.Text = "Contratados en Lista"
        Label122.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PictureBox5
        '
        PictureBox5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        PictureBox5.Location = New System.Drawing.Point(305, 2)
        PictureBox5.Name = "PictureBox5"
        PictureBox5.Size = New System.Drawing.Size(22, 26)
        PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        PictureBox5.TabIndex = 115
        PictureBox5.TabStop = False
        '
        'Label130
        '
        Label130.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label130.ForeColor = System.Drawing.Color.Blue
        Label130.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label130.Location = New System.Drawing.Point(327, 9)
        Label130.Name = "Label130"
        Label130.Size = New System.Drawing.Size(188, 21)
        Label130.TabIndex = 9
        Label130.Text = "Escoja para procesar otro año"
        Label130.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label10.Location = New System.Drawing.Point(54, 7)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(138, 26)
        Me.Label10.TabIndex = 22
        Me.Label10.Text = "Formas 480"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.MediumSlateBlue
        Me.Label38.Location = New System.Drawing.Point(3, 42)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(1094, 7)
        Me.Label38.TabIndex = 569
        '
        'ReSize1
        '
        Me.ReSize1.About = Nothing
        Me.ReSize1.AutoCenterFormOnLoad = False
        Me.ReSize1.Enabled = False
        Me.ReSize1.HostContainer = Me
        Me.ReSize1.InitialHostContainerHeight = 715.0R
        Me.ReSize1.InitialHostContainerWidth = 1004.0R
        Me.ReSize1.Tag = Nothing
        '
        'ProgressBar1
        '
        Me.ProgressBar1.BackColor = System.Drawing.Color.Wheat
        Me.ProgressBar1.Location = New System.Drawing.Point(820, 9)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(164, 23)
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar1.TabIndex = 564
        Me.ProgressBar1.Visible = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Orange
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.ListBox4)
        Me.Panel4.Controls.Add(Label25)
        Me.Panel4.Controls.Add(Me.ub32)
        Me.Panel4.Controls.Add(Me.ub31)
        Me.Panel4.Location = New System.Drawing.Point(37, 653)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(648, 553)
        Me.Panel4.TabIndex = 596
        Me.Panel4.Visible = False
        '
        'ListBox4
        '
        Me.ListBox4.BackColor = System.Drawing.Color.PowderBlue
        Me.ListBox4.FormattingEnabled = True
        Me.ListBox4.Location = New System.Drawing.Point(4, 35)
        Me.ListBox4.Name = "ListBox4"
        Me.ListBox4.Size = New System.Drawing.Size(638, 472)
        Me.ListBox4.TabIndex = 584
        '
        'ub32
        '
        Appearance4.BackColor = System.Drawing.Color.Gold
        Appearance4.BackColor2 = System.Drawing.Color.Yellow
        Appearance4.BackColorDisabled = System.Drawing.Color.Silver
        Appearance4.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance4.BackGradientAlignment = Infragistics.Win.GradientAlignment.Form
        Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal
        Appearance4.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub32.Appearance = Appearance4
        Me.ub32.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2007RibbonButton
        Appearance5.BackColorDisabled = System.Drawing.Color.Silver
        Appearance5.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance5.BackHatchStyle = Infragistics.Win.BackHatchStyle.None
        Me.ub32.HotTrackAppearance = Appearance5
        Me.ub32.Location = New System.Drawing.Point(558, 513)
        Me.ub32.Name = "ub32"
        Me.ub32.Size = New System.Drawing.Size(81, 35)
        Me.ub32.TabIndex = 582
        Me.ub32.TabStop = False
        Me.ub32.Text = "Salir"
        Me.ub32.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub32.WrapText = False
        '
        'ub31
        '
        Appearance6.BackColor = System.Drawing.Color.Gold
        Appearance6.BackColor2 = System.Drawing.Color.Yellow
        Appearance6.BackColorDisabled = System.Drawing.Color.Silver
        Appearance6.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance6.BackGradientAlignment = Infragistics.Win.GradientAlignment.Form
        Appearance6.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal
        Appearance6.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub31.Appearance = Appearance6
        Me.ub31.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2007RibbonButton
        Appearance7.BackColorDisabled = System.Drawing.Color.Silver
        Appearance7.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance7.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance7.BackHatchStyle = Infragistics.Win.BackHatchStyle.None
        Me.ub31.HotTrackAppearance = Appearance7
        Me.ub31.Location = New System.Drawing.Point(471, 513)
        Me.ub31.Name = "ub31"
        Me.ub31.Size = New System.Drawing.Size(81, 35)
        Me.ub31.TabIndex = 582
        Me.ub31.TabStop = False
        Me.ub31.Text = "Imprimir"
        Me.ub31.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub31.WrapText = False
        '
        'lbP1
        '
        Me.lbP1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbP1.Location = New System.Drawing.Point(739, 13)
        Me.lbP1.Name = "lbP1"
        Me.lbP1.Size = New System.Drawing.Size(78, 15)
        Me.lbP1.TabIndex = 594
        Me.lbP1.Text = "Procesando"
        Me.lbP1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbP1.Visible = False
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(281, 10)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(58, 21)
        Me.ComboBox1.TabIndex = 586
        Me.ComboBox1.TabStop = False
        '
        'ub29
        '
        Appearance8.BackColor = System.Drawing.Color.Gold
        Appearance8.BackColor2 = System.Drawing.Color.Yellow
        Appearance8.BackColorDisabled = System.Drawing.Color.Silver
        Appearance8.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance8.BackGradientAlignment = Infragistics.Win.GradientAlignment.Form
        Appearance8.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal
        Appearance8.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub29.Appearance = Appearance8
        Me.ub29.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2007RibbonButton
        Appearance9.BackColorDisabled = System.Drawing.Color.Silver
        Appearance9.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance9.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance9.BackHatchStyle = Infragistics.Win.BackHatchStyle.None
        Me.ub29.HotTrackAppearance = Appearance9
        Me.ub29.Location = New System.Drawing.Point(342, 9)
        Me.ub29.Name = "ub29"
        Me.ub29.Size = New System.Drawing.Size(98, 22)
        Me.ub29.TabIndex = 600
        Me.ub29.TabStop = False
        Me.ub29.Text = "<<Buscar este año"
        Me.ub29.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        '
        'Panel17
        '
        Me.Panel17.Controls.Add(Me.ub26)
        Me.Panel17.Controls.Add(Me.Panel19)
        Me.Panel17.Controls.Add(Me.ug8)
        Me.Panel17.Controls.Add(Me.ug9)
        Me.Panel17.Controls.Add(Label117)
        Me.Panel17.Controls.Add(Me.Label115)
        Me.Panel17.Controls.Add(Label118)
        Me.Panel17.Controls.Add(Label119)
        Me.Panel17.Controls.Add(Label120)
        Me.Panel17.Controls.Add(Label121)
        Me.Panel17.Controls.Add(Label122)
        Me.Panel17.Controls.Add(Me.tbNumLDer19)
        Me.Panel17.Controls.Add(Me.ub42)
        Me.Panel17.Controls.Add(Me.tbNumLIzq19)
        Me.Panel17.Controls.Add(Me.tbNombre19)
        Me.Panel17.Controls.Add(PictureBox5)
        Me.Panel17.Controls.Add(Me.UltraGroupBox8)
        Me.Panel17.Controls.Add(Me.ub46)
        Me.Panel17.Controls.Add(Label130)
        Me.Panel17.Controls.Add(Me.ub45)
        Me.Panel17.Controls.Add(Me.Label131)
        Me.Panel17.Location = New System.Drawing.Point(6, 52)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(991, 664)
        Me.Panel17.TabIndex = 599
        Me.Panel17.Visible = False
        '
        'Panel19
        '
        Me.Panel19.BackColor = System.Drawing.Color.LightCoral
        Me.Panel19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel19.Controls.Add(Me.Panel20)
        Me.Panel19.Location = New System.Drawing.Point(229, 229)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(456, 97)
        Me.Panel19.TabIndex = 603
        Me.Panel19.Visible = False
        '
        'Panel20
        '
        Me.Panel20.BackColor = System.Drawing.Color.FromArgb(CType(CType(209, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(199, Byte), Integer))
        Me.Panel20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel20.Controls.Add(Me.lbEmpMostrar)
        Me.Panel20.Location = New System.Drawing.Point(3, 6)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(447, 83)
        Me.Panel20.TabIndex = 597
        '
        'lbEmpMostrar
        '
        Me.lbEmpMostrar.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbEmpMostrar.ForeColor = System.Drawing.Color.MediumVioletRed
        Me.lbEmpMostrar.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbEmpMostrar.Location = New System.Drawing.Point(20, 24)
        Me.lbEmpMostrar.Name = "lbEmpMostrar"
        Me.lbEmpMostrar.Size = New System.Drawing.Size(407, 31)
        Me.lbEmpMostrar.TabIndex = 9
        Me.lbEmpMostrar.Text = "Un Momento Buscando Empleados"
        Me.lbEmpMostrar.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ug8
        '
        Appearance82.BackColor = System.Drawing.Color.PowderBlue
        Me.ug8.DisplayLayout.Appearance = Appearance82
        Me.ug8.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        UltraGridBand9.RowLayoutStyle = Infragistics.Win.UltraWinGrid.RowLayoutStyle.ColumnLayout
        Me.ug8.DisplayLayout.BandsSerializer.Add(UltraGridBand9)
        Appearance98.ForeColor = System.Drawing.Color.Black
        Me.ug8.DisplayLayout.CaptionAppearance = Appearance98
        Me.ug8.DisplayLayout.DefaultSelectedBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ug8.DisplayLayout.MaxColScrollRegions = 1
        Me.ug8.DisplayLayout.MaxRowScrollRegions = 1
        Appearance99.BackColor = System.Drawing.Color.Transparent
        Me.ug8.DisplayLayout.Override.CardAreaAppearance = Appearance99
        Me.ug8.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance100.BackColor = System.Drawing.Color.FromArgb(CType(CType(179, Byte), Integer), CType(CType(203, Byte), Integer), CType(CType(236, Byte), Integer))
        Appearance100.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(150, Byte), Integer))
        Appearance100.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Appearance100.FontData.BoldAsString = "True"
        Appearance100.FontData.Name = "Arial"
        Appearance100.FontData.SizeInPoints = 10.0!
        Appearance100.ForeColor = System.Drawing.Color.Black
        Appearance100.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ug8.DisplayLayout.Override.HeaderAppearance = Appearance100
        Me.ug8.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Appearance101.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(214, Byte), Integer))
        Appearance101.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(150, Byte), Integer))
        Appearance101.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ug8.DisplayLayout.Override.RowSelectorAppearance = Appearance101
        Appearance102.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(148, Byte), Integer))
        Appearance102.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(149, Byte), Integer), CType(CType(21, Byte), Integer))
        Appearance102.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ug8.DisplayLayout.Override.SelectedRowAppearance = Appearance102
        Me.ug8.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ug8.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ug8.Location = New System.Drawing.Point(16, 116)
        Me.ug8.Name = "ug8"
        Me.ug8.Size = New System.Drawing.Size(305, 422)
        Me.ug8.TabIndex = 600
        Me.ug8.TabStop = False
        '
        'ug9
        '
        Appearance103.BackColor = System.Drawing.Color.PowderBlue
        Me.ug9.DisplayLayout.Appearance = Appearance103
        Me.ug9.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        UltraGridBand10.Header.Caption = "Vacío"
        UltraGridBand10.RowLayoutStyle = Infragistics.Win.UltraWinGrid.RowLayoutStyle.ColumnLayout
        Me.ug9.DisplayLayout.BandsSerializer.Add(UltraGridBand10)
        Appearance104.ForeColor = System.Drawing.Color.Black
        Me.ug9.DisplayLayout.CaptionAppearance = Appearance104
        Me.ug9.DisplayLayout.DefaultSelectedBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ug9.DisplayLayout.MaxColScrollRegions = 1
        Me.ug9.DisplayLayout.MaxRowScrollRegions = 1
        Appearance105.BackColor = System.Drawing.Color.Transparent
        Me.ug9.DisplayLayout.Override.CardAreaAppearance = Appearance105
        Me.ug9.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance106.BackColor = System.Drawing.Color.FromArgb(CType(CType(179, Byte), Integer), CType(CType(203, Byte), Integer), CType(CType(236, Byte), Integer))
        Appearance106.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(150, Byte), Integer))
        Appearance106.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Appearance106.FontData.BoldAsString = "True"
        Appearance106.FontData.Name = "Arial"
        Appearance106.FontData.SizeInPoints = 10.0!
        Appearance106.ForeColor = System.Drawing.Color.Black
        Appearance106.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ug9.DisplayLayout.Override.HeaderAppearance = Appearance106
        Me.ug9.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Appearance107.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(214, Byte), Integer))
        Appearance107.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(150, Byte), Integer))
        Appearance107.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ug9.DisplayLayout.Override.RowSelectorAppearance = Appearance107
        Appearance108.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(148, Byte), Integer))
        Appearance108.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(149, Byte), Integer), CType(CType(21, Byte), Integer))
        Appearance108.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ug9.DisplayLayout.Override.SelectedRowAppearance = Appearance108
        Me.ug9.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ug9.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ug9.Location = New System.Drawing.Point(330, 117)
        Me.ug9.Name = "ug9"
        Me.ug9.Size = New System.Drawing.Size(309, 422)
        Me.ug9.TabIndex = 599
        Me.ug9.TabStop = False
        '
        'Label115
        '
        Me.Label115.BackColor = System.Drawing.Color.Transparent
        Me.Label115.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label115.ForeColor = System.Drawing.Color.Blue
        Me.Label115.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label115.Location = New System.Drawing.Point(16, 573)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(412, 40)
        Me.Label115.TabIndex = 9
        Me.Label115.Text = "Si al presionar 'Escoger Todos' no aparece nada a la derecha," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "es que no" &
    " hay cantidades que afecten esa forma"
        Me.Label115.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tbNumLDer19
        '
        Me.tbNumLDer19.BackColor = System.Drawing.Color.Lavender
        Me.tbNumLDer19.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbNumLDer19.Location = New System.Drawing.Point(606, 543)
        Me.tbNumLDer19.MaxLength = 30
        Me.tbNumLDer19.Name = "tbNumLDer19"
        Me.tbNumLDer19.ReadOnly = True
        Me.tbNumLDer19.Size = New System.Drawing.Size(31, 20)
        Me.tbNumLDer19.TabIndex = 20
        Me.tbNumLDer19.TabStop = False
        Me.tbNumLDer19.Tag = "Años y meses de servicio"
        '
        'ub42
        '
        Appearance109.BackColor = System.Drawing.Color.Gold
        Appearance109.BackColor2 = System.Drawing.Color.Yellow
        Appearance109.BackColorDisabled = System.Drawing.Color.Silver
        Appearance109.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance109.BackGradientAlignment = Infragistics.Win.GradientAlignment.Form
        Appearance109.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal
        Appearance109.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub42.Appearance = Appearance109
        Me.ub42.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2007RibbonButton
        Appearance110.BackColorDisabled = System.Drawing.Color.Silver
        Appearance110.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance110.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance110.BackHatchStyle = Infragistics.Win.BackHatchStyle.None
        Me.ub42.HotTrackAppearance = Appearance110
        Me.ub42.Location = New System.Drawing.Point(512, 5)
        Me.ub42.Name = "ub42"
        Me.ub42.Size = New System.Drawing.Size(204, 29)
        Me.ub42.TabIndex = 596
        Me.ub42.TabStop = False
        Me.ub42.Text = "Presione para Información Importante"
        Me.ub42.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub42.WrapText = False
        '
        'tbNumLIzq19
        '
        Me.tbNumLIzq19.BackColor = System.Drawing.Color.Lavender
        Me.tbNumLIzq19.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbNumLIzq19.Location = New System.Drawing.Point(265, 543)
        Me.tbNumLIzq19.MaxLength = 30
        Me.tbNumLIzq19.Name = "tbNumLIzq19"
        Me.tbNumLIzq19.ReadOnly = True
        Me.tbNumLIzq19.Size = New System.Drawing.Size(31, 20)
        Me.tbNumLIzq19.TabIndex = 20
        Me.tbNumLIzq19.TabStop = False
        Me.tbNumLIzq19.Tag = "Años y meses de servicio"
        '
        'tbNombre19
        '
        Me.tbNombre19.BackColor = System.Drawing.Color.Honeydew
        Me.tbNombre19.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbNombre19.Location = New System.Drawing.Point(16, 73)
        Me.tbNombre19.MaxLength = 30
        Me.tbNombre19.Name = "tbNombre19"
        Me.tbNombre19.Size = New System.Drawing.Size(177, 20)
        Me.tbNombre19.TabIndex = 603
        Me.tbNombre19.Tag = "Entre el Nombre del Contratado"
        '
        'UltraGroupBox8
        '
        Appearance111.BackColor = System.Drawing.SystemColors.InactiveCaption
        Appearance111.BackColor2 = System.Drawing.Color.LightCyan
        Appearance111.BackColorAlpha = Infragistics.Win.Alpha.Opaque
        Appearance111.BackGradientAlignment = Infragistics.Win.GradientAlignment.Container
        Appearance111.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.UltraGroupBox8.Appearance = Appearance111
        Me.UltraGroupBox8.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.HeaderLinked
        Me.UltraGroupBox8.CaptionAlignment = Infragistics.Win.Misc.GroupBoxCaptionAlignment.Center
        Me.UltraGroupBox8.Controls.Add(Me.LinkLabel3)
        Me.UltraGroupBox8.Controls.Add(Me.Label123)
        Me.UltraGroupBox8.Controls.Add(Me.ub43)
        Me.UltraGroupBox8.Controls.Add(Me.tbNumConf19)
        Me.UltraGroupBox8.Controls.Add(Me.Label124)
        Me.UltraGroupBox8.Controls.Add(Me.Panel18)
        Me.UltraGroupBox8.Controls.Add(Me.Label125)
        Me.UltraGroupBox8.Controls.Add(Me.Label126)
        Me.UltraGroupBox8.Controls.Add(Me.ub44)
        Me.UltraGroupBox8.Controls.Add(Me.Label127)
        Me.UltraGroupBox8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance112.ForeColor = System.Drawing.Color.GreenYellow
        Me.UltraGroupBox8.HeaderAppearance = Appearance112
        Me.UltraGroupBox8.Location = New System.Drawing.Point(645, 120)
        Me.UltraGroupBox8.Name = "UltraGroupBox8"
        Me.UltraGroupBox8.Size = New System.Drawing.Size(328, 424)
        Me.UltraGroupBox8.TabIndex = 585
        '
        'LinkLabel3
        '
        Me.LinkLabel3.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel3.LinkColor = System.Drawing.Color.Crimson
        Me.LinkLabel3.Location = New System.Drawing.Point(8, 96)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(311, 20)
        Me.LinkLabel3.TabIndex = 599
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "Click para abrir Página de SURI"
        Me.LinkLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label123
        '
        Me.Label123.BackColor = System.Drawing.Color.Transparent
        Me.Label123.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label123.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label123.Location = New System.Drawing.Point(7, 9)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(312, 25)
        Me.Label123.TabIndex = 598
        Me.Label123.Text = "Mágnetico - Para Exportar a SURI"
        Me.Label123.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ub43
        '
        Appearance113.BackColor = System.Drawing.Color.Gold
        Appearance113.BackColor2 = System.Drawing.Color.Yellow
        Appearance113.BackColorDisabled = System.Drawing.Color.Silver
        Appearance113.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance113.BackGradientAlignment = Infragistics.Win.GradientAlignment.Form
        Appearance113.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal
        Appearance113.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub43.Appearance = Appearance113
        Me.ub43.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2007RibbonButton
        Appearance114.BackColorDisabled = System.Drawing.Color.Silver
        Appearance114.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance114.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance114.BackHatchStyle = Infragistics.Win.BackHatchStyle.None
        Me.ub43.HotTrackAppearance = Appearance114
        Me.ub43.Location = New System.Drawing.Point(68, 40)
        Me.ub43.Name = "ub43"
        Me.ub43.Size = New System.Drawing.Size(190, 44)
        Me.ub43.TabIndex = 597
        Me.ub43.TabStop = False
        Me.ub43.Text = "Procesar Exportación Excel"
        Me.ub43.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub43.WrapText = False
        '
        'tbNumConf19
        '
        Me.tbNumConf19.BackColor = System.Drawing.Color.NavajoWhite
        Me.tbNumConf19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbNumConf19.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbNumConf19.Location = New System.Drawing.Point(208, 344)
        Me.tbNumConf19.MaxLength = 11
        Me.tbNumConf19.Name = "tbNumConf19"
        Me.tbNumConf19.Size = New System.Drawing.Size(108, 22)
        Me.tbNumConf19.TabIndex = 602
        Me.tbNumConf19.Tag = "Entre el Número de Confirmación Electrónica"
        '
        'Label124
        '
        Me.Label124.BackColor = System.Drawing.Color.Transparent
        Me.Label124.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label124.ForeColor = System.Drawing.Color.Blue
        Me.Label124.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label124.Location = New System.Drawing.Point(4, 274)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(317, 56)
        Me.Label124.TabIndex = 9
        Me.Label124.Text = "Debe imprimir con el programa de" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Hacienda y entre" &
    "gar dos copias al Contratado" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label124.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel18
        '
        Me.Panel18.BackColor = System.Drawing.Color.Transparent
        Me.Panel18.Controls.Add(Me.rbL1)
        Me.Panel18.Controls.Add(Me.rbL2)
        Me.Panel18.Controls.Add(Me.rbL4)
        Me.Panel18.Controls.Add(Me.rbL3)
        Me.Panel18.Location = New System.Drawing.Point(4, 139)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(317, 123)
        Me.Panel18.TabIndex = 117
        '
        'rbL1
        '
        Me.rbL1.BackColor = System.Drawing.Color.Transparent
        Me.rbL1.ForeColor = System.Drawing.Color.MidnightBlue
        Me.rbL1.Location = New System.Drawing.Point(5, 11)
        Me.rbL1.Name = "rbL1"
        Me.rbL1.Size = New System.Drawing.Size(303, 20)
        Me.rbL1.TabIndex = 0
        Me.rbL1.Text = "480.6A Ingresos No Sujetos a Retención"
        Me.rbL1.UseVisualStyleBackColor = False
        '
        'rbL2
        '
        Me.rbL2.BackColor = System.Drawing.Color.Transparent
        Me.rbL2.ForeColor = System.Drawing.Color.MidnightBlue
        Me.rbL2.Location = New System.Drawing.Point(5, 37)
        Me.rbL2.Name = "rbL2"
        Me.rbL2.Size = New System.Drawing.Size(303, 20)
        Me.rbL2.TabIndex = 0
        Me.rbL2.Text = "480.6B Ingresos Sujetos a Retención"
        Me.rbL2.UseVisualStyleBackColor = False
        '
        'rbL4
        '
        Me.rbL4.BackColor = System.Drawing.Color.Transparent
        Me.rbL4.ForeColor = System.Drawing.Color.MidnightBlue
        Me.rbL4.Location = New System.Drawing.Point(6, 91)
        Me.rbL4.Name = "rbL4"
        Me.rbL4.Size = New System.Drawing.Size(303, 22)
        Me.rbL4.TabIndex = 0
        Me.rbL4.Text = "480.6SP Servicios Prestados"
        Me.rbL4.UseVisualStyleBackColor = False
        '
        'rbL3
        '
        Me.rbL3.BackColor = System.Drawing.Color.Transparent
        Me.rbL3.ForeColor = System.Drawing.Color.MidnightBlue
        Me.rbL3.Location = New System.Drawing.Point(5, 63)
        Me.rbL3.Name = "rbL3"
        Me.rbL3.Size = New System.Drawing.Size(303, 22)
        Me.rbL3.TabIndex = 0
        Me.rbL3.Text = "480.6C Ing Sujetos a Ret NO Residentes"
        Me.rbL3.UseVisualStyleBackColor = False
        '
        'Label125
        '
        Me.Label125.BackColor = System.Drawing.Color.Black
        Me.Label125.Location = New System.Drawing.Point(7, 135)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(311, 2)
        Me.Label125.TabIndex = 115
        Me.Label125.Text = Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label126
        '
        Me.Label126.BackColor = System.Drawing.Color.Black
        Me.Label126.Location = New System.Drawing.Point(7, 265)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(311, 2)
        Me.Label126.TabIndex = 115
        Me.Label126.Text = Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'ub44
        '
        Appearance115.BackColor = System.Drawing.Color.LimeGreen
        Appearance115.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance115.BackGradientAlignment = Infragistics.Win.GradientAlignment.Form
        Appearance115.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub44.Appearance = Appearance115
        Me.ub44.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2007RibbonButton
        Me.ub44.Location = New System.Drawing.Point(74, 378)
        Me.ub44.Name = "ub44"
        Me.ub44.Size = New System.Drawing.Size(173, 35)
        Me.ub44.TabIndex = 583
        Me.ub44.TabStop = False
        Me.ub44.Text = "Imprimir Listado"
        Me.ub44.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub44.WrapText = False
        '
        'Label127
        '
        Me.Label127.BackColor = System.Drawing.Color.Transparent
        Me.Label127.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label127.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label127.Location = New System.Drawing.Point(15, 335)
        Me.Label127.Name = "Label127"
        Me.Label127.Size = New System.Drawing.Size(193, 36)
        Me.Label127.TabIndex = 604
        Me.Label127.Text = "Número de Confirmación " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(requerido para listado)"
        Me.Label127.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ub46
        '
        Appearance116.BackColor = System.Drawing.Color.LimeGreen
        Appearance116.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance116.BackGradientAlignment = Infragistics.Win.GradientAlignment.Form
        Appearance116.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub46.Appearance = Appearance116
        Me.ub46.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2007RibbonButton
        Me.ub46.Location = New System.Drawing.Point(330, 541)
        Me.ub46.Name = "ub46"
        Me.ub46.Size = New System.Drawing.Size(65, 29)
        Me.ub46.TabIndex = 583
        Me.ub46.TabStop = False
        Me.ub46.Text = "Limpiar"
        Me.ub46.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub46.WrapText = False
        '
        'ub45
        '
        Appearance117.BackColor = System.Drawing.Color.LimeGreen
        Appearance117.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance117.BackGradientAlignment = Infragistics.Win.GradientAlignment.Form
        Appearance117.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub45.Appearance = Appearance117
        Me.ub45.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2007RibbonButton
        Me.ub45.Location = New System.Drawing.Point(16, 541)
        Me.ub45.Name = "ub45"
        Me.ub45.Size = New System.Drawing.Size(91, 29)
        Me.ub45.TabIndex = 583
        Me.ub45.TabStop = False
        Me.ub45.Text = "Escoger Todos"
        Me.ub45.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub45.WrapText = False
        '
        'Label131
        '
        Me.Label131.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label131.Location = New System.Drawing.Point(193, 75)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(81, 15)
        Me.Label131.TabIndex = 561
        Me.Label131.Text = "<Buscar a..."
        Me.Label131.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ub26
        '
        Appearance118.BackColor = System.Drawing.Color.MediumAquamarine
        Appearance118.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance118.BackColorDisabled = System.Drawing.Color.DarkGray
        Appearance118.BackGradientAlignment = Infragistics.Win.GradientAlignment.Form
        Appearance118.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub26.Appearance = Appearance118
        Me.ub26.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2007RibbonButton
        Me.ub26.Location = New System.Drawing.Point(874, 573)
        Me.ub26.Name = "ub26"
        Me.ub26.Size = New System.Drawing.Size(104, 30)
        Me.ub26.TabIndex = 604
        Me.ub26.TabStop = False
        Me.ub26.Text = "Pantalla Principal"
        Me.ub26.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub26.WrapText = False
        '
        'Formas480
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(196, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.CausesValidation = False
        Me.ClientSize = New System.Drawing.Size(1021, 732)
        Me.Controls.Add(Me.Panel17)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.ub29)
        Me.Controls.Add(Me.lbP1)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Label22)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(PictureBox2)
        Me.Controls.Add(Me.Label10)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "Formas480"
        Me.ShowInTaskbar = False
        CType(PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel17.ResumeLayout(False)
        Me.Panel17.PerformLayout()
        Me.Panel19.ResumeLayout(False)
        Me.Panel20.ResumeLayout(False)
        CType(Me.ug8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ug9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox8.ResumeLayout(False)
        Me.UltraGroupBox8.PerformLayout()
        Me.Panel18.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
