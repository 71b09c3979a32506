Partial Class ConfigCkComp
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim PictureBox2 As System.Windows.Forms.PictureBox
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ConfigCkComp))
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim HotTrackAppearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim TextShadower1 As gCursorLib.TextShadower = New gCursorLib.TextShadower()
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim HotTrackAppearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.PanelMainCKs = New System.Windows.Forms.Panel()
        Me.PanelTal2 = New System.Windows.Forms.Panel()
        Me.lbMsj = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.PanelTVis = New System.Windows.Forms.Panel()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.ub9 = New Infragistics.Win.Misc.UltraButton()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.PanelCmd = New System.Windows.Forms.Panel()
        Me.ub6 = New Infragistics.Win.Misc.UltraButton()
        Me.ub1 = New Infragistics.Win.Misc.UltraButton()
        Me.ub2 = New Infragistics.Win.Misc.UltraButton()
        Me.ub5 = New Infragistics.Win.Misc.UltraButton()
        Me.ub3 = New Infragistics.Win.Misc.UltraButton()
        Me.ub4 = New Infragistics.Win.Misc.UltraButton()
        Me.PanelAlinOn = New System.Windows.Forms.Panel()
        Me.ub7 = New Infragistics.Win.Misc.UltraButton()
        Me.Picture3 = New System.Windows.Forms.PictureBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Picture2 = New System.Windows.Forms.PictureBox()
        Me.Picture1 = New System.Windows.Forms.PictureBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.PanelTInv = New System.Windows.Forms.Panel()
        Me.PanelTNo = New System.Windows.Forms.Panel()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.rb1 = New System.Windows.Forms.RadioButton()
        Me.rb2 = New System.Windows.Forms.RadioButton()
        Me.rb3 = New System.Windows.Forms.RadioButton()
        Me.PanelTal1 = New System.Windows.Forms.Panel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.PanelCk = New System.Windows.Forms.Panel()
        Me.cb1 = New System.Windows.Forms.CheckBox()
        Me.lbCkPitch = New System.Windows.Forms.Label()
        Me.lbCkFuentes = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.rbc3 = New System.Windows.Forms.RadioButton()
        Me.rbc2 = New System.Windows.Forms.RadioButton()
        Me.rbc1 = New System.Windows.Forms.RadioButton()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.lbPanPara = New System.Windows.Forms.Label()
        Me.PanelB1 = New System.Windows.Forms.Panel()
        Me.ReSize1 = New LarcomAndYoung.Windows.Forms.ReSize(Me.components)
        Me.GCursorLabel = New gCursorLib.gCursor(Me.components)
        Me.ub8 = New Infragistics.Win.Misc.UltraButton()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.ListBox2 = New System.Windows.Forms.ListBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.lbCoFuentes = New System.Windows.Forms.Label()
        Me.lbCoPitch = New System.Windows.Forms.Label()
        Me.cb2 = New System.Windows.Forms.CheckBox()
        Me.PanelCompr = New System.Windows.Forms.Panel()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.PanelTcNo = New System.Windows.Forms.Panel()
        Me.PanelTcInv = New System.Windows.Forms.Panel()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.PanelAlinCOn = New System.Windows.Forms.Panel()
        Me.ub16 = New Infragistics.Win.Misc.UltraButton()
        Me.Picture6 = New System.Windows.Forms.PictureBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Picture5 = New System.Windows.Forms.PictureBox()
        Me.Picture4 = New System.Windows.Forms.PictureBox()
        Me.PanelCmdC = New System.Windows.Forms.Panel()
        Me.ub10 = New Infragistics.Win.Misc.UltraButton()
        Me.ub11 = New Infragistics.Win.Misc.UltraButton()
        Me.ub14 = New Infragistics.Win.Misc.UltraButton()
        Me.ub15 = New Infragistics.Win.Misc.UltraButton()
        Me.ub13 = New Infragistics.Win.Misc.UltraButton()
        Me.ub12 = New Infragistics.Win.Misc.UltraButton()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.PanelMainComprobantes = New System.Windows.Forms.Panel()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.PanelTcVis = New System.Windows.Forms.Panel()
        Me.PanelB2 = New System.Windows.Forms.Panel()
        Me.ub17 = New Infragistics.Win.Misc.UltraButton()
        PictureBox2 = New System.Windows.Forms.PictureBox()
        CType(PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelMainCKs.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.PanelCmd.SuspendLayout()
        Me.PanelAlinOn.SuspendLayout()
        CType(Me.Picture3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel11.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.PanelAlinCOn.SuspendLayout()
        CType(Me.Picture6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelCmdC.SuspendLayout()
        Me.PanelMainComprobantes.SuspendLayout()
        Me.Panel13.SuspendLayout()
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
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label10.Location = New System.Drawing.Point(57, 7)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(406, 26)
        Me.Label10.TabIndex = 22
        Me.Label10.Text = "Configurar Cheques o Comprobantes"
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.MediumSlateBlue
        Me.Label38.Location = New System.Drawing.Point(3, 42)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(996, 7)
        Me.Label38.TabIndex = 569
        '
        'PanelMainCKs
        '
        Me.PanelMainCKs.Controls.Add(Me.PanelTal2)
        Me.PanelMainCKs.Controls.Add(Me.lbMsj)
        Me.PanelMainCKs.Controls.Add(Me.Panel2)
        Me.PanelMainCKs.Controls.Add(Me.Label25)
        Me.PanelMainCKs.Controls.Add(Me.ub9)
        Me.PanelMainCKs.Controls.Add(Me.Label20)
        Me.PanelMainCKs.Controls.Add(Me.PanelCmd)
        Me.PanelMainCKs.Controls.Add(Me.PanelAlinOn)
        Me.PanelMainCKs.Controls.Add(Me.Label16)
        Me.PanelMainCKs.Controls.Add(Me.PanelTInv)
        Me.PanelMainCKs.Controls.Add(Me.PanelTNo)
        Me.PanelMainCKs.Controls.Add(Me.Panel11)
        Me.PanelMainCKs.Controls.Add(Me.PanelTal1)
        Me.PanelMainCKs.Controls.Add(Me.Label15)
        Me.PanelMainCKs.Controls.Add(Me.PanelCk)
        Me.PanelMainCKs.Controls.Add(Me.cb1)
        Me.PanelMainCKs.Controls.Add(Me.lbCkPitch)
        Me.PanelMainCKs.Controls.Add(Me.lbCkFuentes)
        Me.PanelMainCKs.Controls.Add(Me.Label14)
        Me.PanelMainCKs.Controls.Add(Me.Label13)
        Me.PanelMainCKs.Controls.Add(Me.rbc3)
        Me.PanelMainCKs.Controls.Add(Me.rbc2)
        Me.PanelMainCKs.Controls.Add(Me.rbc1)
        Me.PanelMainCKs.Controls.Add(Me.Panel8)
        Me.PanelMainCKs.Controls.Add(Me.Panel9)
        Me.PanelMainCKs.Controls.Add(Me.Panel10)
        Me.PanelMainCKs.Controls.Add(Me.Panel5)
        Me.PanelMainCKs.Controls.Add(Me.Panel7)
        Me.PanelMainCKs.Controls.Add(Me.Panel6)
        Me.PanelMainCKs.Controls.Add(Me.Label5)
        Me.PanelMainCKs.Controls.Add(Me.Panel4)
        Me.PanelMainCKs.Controls.Add(Me.Panel3)
        Me.PanelMainCKs.Controls.Add(Me.Panel1)
        Me.PanelMainCKs.Controls.Add(Me.Label4)
        Me.PanelMainCKs.Controls.Add(Me.ListBox1)
        Me.PanelMainCKs.Controls.Add(Me.lbPanPara)
        Me.PanelMainCKs.Controls.Add(Me.PanelB1)
        Me.PanelMainCKs.Location = New System.Drawing.Point(12, 52)
        Me.PanelMainCKs.Name = "PanelMainCKs"
        Me.PanelMainCKs.Size = New System.Drawing.Size(987, 589)
        Me.PanelMainCKs.TabIndex = 583
        Me.PanelMainCKs.Visible = False
        '
        'PanelTal2
        '
        Me.PanelTal2.AllowDrop = True
        Me.PanelTal2.BackColor = System.Drawing.Color.Snow
        Me.PanelTal2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelTal2.Location = New System.Drawing.Point(939, 461)
        Me.PanelTal2.Name = "PanelTal2"
        Me.PanelTal2.Size = New System.Drawing.Size(551, 251)
        Me.PanelTal2.TabIndex = 592
        Me.PanelTal2.Visible = False
        '
        'lbMsj
        '
        Me.lbMsj.AutoSize = True
        Me.lbMsj.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbMsj.ForeColor = System.Drawing.Color.Red
        Me.lbMsj.Location = New System.Drawing.Point(183, 12)
        Me.lbMsj.Name = "lbMsj"
        Me.lbMsj.Size = New System.Drawing.Size(328, 13)
        Me.lbMsj.TabIndex = 588
        Me.lbMsj.Text = "Al ser versión limitada sólo puede traer el Default de Dratavio"
        Me.lbMsj.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbMsj.Visible = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Panel12)
        Me.Panel2.Controls.Add(Me.PanelTVis)
        Me.Panel2.Location = New System.Drawing.Point(646, 225)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(149, 143)
        Me.Panel2.TabIndex = 602
        '
        'Panel12
        '
        Me.Panel12.Location = New System.Drawing.Point(201, 43)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(8, 8)
        Me.Panel12.TabIndex = 603
        '
        'PanelTVis
        '
        Me.PanelTVis.AllowDrop = True
        Me.PanelTVis.BackgroundImage = CType(resources.GetObject("PanelTVis.BackgroundImage"), System.Drawing.Image)
        Me.PanelTVis.Location = New System.Drawing.Point(15, 4)
        Me.PanelTVis.Name = "PanelTVis"
        Me.PanelTVis.Size = New System.Drawing.Size(118, 122)
        Me.PanelTVis.TabIndex = 595
        '
        'Label25
        '
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(592, 12)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(275, 14)
        Me.Label25.TabIndex = 588
        Me.Label25.Text = "¿Desea copiar el Talonario 1 a este Talonario?"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label25.Visible = False
        '
        'ub9
        '
        Appearance1.BackColor = System.Drawing.Color.LimeGreen
        Appearance1.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance1.BackGradientAlignment = Infragistics.Win.GradientAlignment.Client
        Appearance1.ForeColorDisabled = System.Drawing.Color.Black
        Appearance1.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub9.Appearance = Appearance1
        Me.ub9.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borland
        Me.ub9.Location = New System.Drawing.Point(868, 8)
        Me.ub9.Name = "ub9"
        Me.ub9.Size = New System.Drawing.Size(35, 21)
        Me.ub9.TabIndex = 583
        Me.ub9.TabStop = False
        Me.ub9.Text = "Sí"
        Me.ub9.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub9.Visible = False
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.BlueViolet
        Me.Label20.Location = New System.Drawing.Point(755, 32)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(162, 117)
        Me.Label20.TabIndex = 588
        Me.Label20.Text = "Para alinear o mover los campos en conjunto o para fine tunning de un campo, pres" & _
            "ione right-click sobre el campo o campos que desee mover, luego utilice las fleca" & _
            "s"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelCmd
        '
        Me.PanelCmd.Controls.Add(Me.ub6)
        Me.PanelCmd.Controls.Add(Me.ub1)
        Me.PanelCmd.Controls.Add(Me.ub2)
        Me.PanelCmd.Controls.Add(Me.ub5)
        Me.PanelCmd.Controls.Add(Me.ub3)
        Me.PanelCmd.Controls.Add(Me.ub4)
        Me.PanelCmd.Location = New System.Drawing.Point(20, 502)
        Me.PanelCmd.Name = "PanelCmd"
        Me.PanelCmd.Size = New System.Drawing.Size(583, 47)
        Me.PanelCmd.TabIndex = 600
        '
        'ub6
        '
        Appearance2.BackColor = System.Drawing.Color.LimeGreen
        Appearance2.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance2.BackGradientAlignment = Infragistics.Win.GradientAlignment.Client
        Appearance2.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub6.Appearance = Appearance2
        Me.ub6.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borland
        Me.ub6.Location = New System.Drawing.Point(4, 2)
        Me.ub6.Name = "ub6"
        Me.ub6.Size = New System.Drawing.Size(87, 40)
        Me.ub6.TabIndex = 583
        Me.ub6.TabStop = False
        Me.ub6.Text = "Cambiar Fuentes"
        Me.ub6.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        '
        'ub1
        '
        Appearance3.BackColor = System.Drawing.Color.LimeGreen
        Appearance3.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance3.BackGradientAlignment = Infragistics.Win.GradientAlignment.Client
        Appearance3.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub1.Appearance = Appearance3
        Me.ub1.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borland
        Me.ub1.Location = New System.Drawing.Point(98, 2)
        Me.ub1.Name = "ub1"
        Me.ub1.Size = New System.Drawing.Size(87, 40)
        Me.ub1.TabIndex = 583
        Me.ub1.TabStop = False
        Me.ub1.Text = "Configuración Default Dratavio"
        Me.ub1.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        '
        'ub2
        '
        Appearance4.BackColor = System.Drawing.Color.LimeGreen
        Appearance4.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance4.BackGradientAlignment = Infragistics.Win.GradientAlignment.Client
        Appearance4.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub2.Appearance = Appearance4
        Me.ub2.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borland
        Me.ub2.Location = New System.Drawing.Point(386, 2)
        Me.ub2.Name = "ub2"
        Me.ub2.Size = New System.Drawing.Size(91, 40)
        Me.ub2.TabIndex = 583
        Me.ub2.TabStop = False
        Me.ub2.Text = "Limpiar Pantalla (reset)"
        Me.ub2.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        '
        'ub5
        '
        Appearance5.BackColor = System.Drawing.Color.Gold
        Appearance5.BackColor2 = System.Drawing.Color.Yellow
        Appearance5.BackColorDisabled = System.Drawing.Color.Silver
        Appearance5.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance5.BackGradientAlignment = Infragistics.Win.GradientAlignment.Client
        Appearance5.BackGradientStyle = CType(24, Infragistics.Win.GradientStyle)
        Appearance5.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub5.Appearance = Appearance5
        Me.ub5.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borland
        HotTrackAppearance1.BackColorDisabled = System.Drawing.Color.Silver
        HotTrackAppearance1.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        HotTrackAppearance1.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        HotTrackAppearance1.BackHatchStyle = Infragistics.Win.BackHatchStyle.Horizontal
        Me.ub5.HotTrackAppearance = HotTrackAppearance1
        Me.ub5.Location = New System.Drawing.Point(493, 2)
        Me.ub5.Name = "ub5"
        Me.ub5.Size = New System.Drawing.Size(87, 40)
        Me.ub5.TabIndex = 590
        Me.ub5.TabStop = False
        Me.ub5.Text = "Salvar Configuración"
        Me.ub5.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        '
        'ub3
        '
        Appearance6.BackColor = System.Drawing.Color.LimeGreen
        Appearance6.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance6.BackGradientAlignment = Infragistics.Win.GradientAlignment.Client
        Appearance6.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub3.Appearance = Appearance6
        Me.ub3.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borland
        Me.ub3.Location = New System.Drawing.Point(291, 2)
        Me.ub3.Name = "ub3"
        Me.ub3.Size = New System.Drawing.Size(87, 40)
        Me.ub3.TabIndex = 583
        Me.ub3.TabStop = False
        Me.ub3.Text = "Preview"
        Me.ub3.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        '
        'ub4
        '
        Appearance7.BackColor = System.Drawing.Color.LimeGreen
        Appearance7.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance7.BackGradientAlignment = Infragistics.Win.GradientAlignment.Client
        Appearance7.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub4.Appearance = Appearance7
        Me.ub4.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borland
        Me.ub4.Location = New System.Drawing.Point(193, 2)
        Me.ub4.Name = "ub4"
        Me.ub4.Size = New System.Drawing.Size(91, 40)
        Me.ub4.TabIndex = 583
        Me.ub4.TabStop = False
        Me.ub4.Text = "Configuración Default Usuario"
        Me.ub4.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        '
        'PanelAlinOn
        '
        Me.PanelAlinOn.Controls.Add(Me.ub7)
        Me.PanelAlinOn.Controls.Add(Me.Picture3)
        Me.PanelAlinOn.Controls.Add(Me.Label19)
        Me.PanelAlinOn.Controls.Add(Me.Label17)
        Me.PanelAlinOn.Controls.Add(Me.Picture2)
        Me.PanelAlinOn.Controls.Add(Me.Picture1)
        Me.PanelAlinOn.Location = New System.Drawing.Point(208, 3)
        Me.PanelAlinOn.Name = "PanelAlinOn"
        Me.PanelAlinOn.Size = New System.Drawing.Size(377, 28)
        Me.PanelAlinOn.TabIndex = 600
        Me.PanelAlinOn.Visible = False
        '
        'ub7
        '
        Appearance8.BackColor = System.Drawing.Color.LimeGreen
        Appearance8.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance8.BackGradientAlignment = Infragistics.Win.GradientAlignment.Client
        Appearance8.ForeColorDisabled = System.Drawing.Color.Black
        Appearance8.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub7.Appearance = Appearance8
        Me.ub7.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borland
        Me.ub7.Location = New System.Drawing.Point(315, 5)
        Me.ub7.Name = "ub7"
        Me.ub7.Size = New System.Drawing.Size(44, 19)
        Me.ub7.TabIndex = 583
        Me.ub7.TabStop = False
        Me.ub7.Text = "Reset"
        Me.ub7.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        '
        'Picture3
        '
        Me.Picture3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Picture3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture3.Image = CType(resources.GetObject("Picture3.Image"), System.Drawing.Image)
        Me.Picture3.Location = New System.Drawing.Point(122, 3)
        Me.Picture3.Name = "Picture3"
        Me.Picture3.Size = New System.Drawing.Size(29, 22)
        Me.Picture3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture3.TabIndex = 598
        Me.Picture3.TabStop = False
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.PaleVioletRed
        Me.Label19.Location = New System.Drawing.Point(160, 5)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(156, 18)
        Me.Label19.TabIndex = 47
        Me.Label19.Text = "Presione para quitar color"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.MediumSlateBlue
        Me.Label17.Location = New System.Drawing.Point(3, 4)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(61, 18)
        Me.Label17.TabIndex = 47
        Me.Label17.Text = "Alinear"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Picture2
        '
        Me.Picture2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Picture2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture2.Image = CType(resources.GetObject("Picture2.Image"), System.Drawing.Image)
        Me.Picture2.Location = New System.Drawing.Point(94, 3)
        Me.Picture2.Name = "Picture2"
        Me.Picture2.Size = New System.Drawing.Size(29, 22)
        Me.Picture2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture2.TabIndex = 598
        Me.Picture2.TabStop = False
        '
        'Picture1
        '
        Me.Picture1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Picture1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture1.Image = CType(resources.GetObject("Picture1.Image"), System.Drawing.Image)
        Me.Picture1.Location = New System.Drawing.Point(66, 3)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(29, 22)
        Me.Picture1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture1.TabIndex = 598
        Me.Picture1.TabStop = False
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Purple
        Me.Label16.Location = New System.Drawing.Point(593, 141)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(153, 81)
        Me.Label16.TabIndex = 588
        Me.Label16.Text = "Para eliminar un campo, presione un click sobre el mismo y deje presionado el bot" & _
            "ón y llévelo al zafacón y suelte el botón"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelTInv
        '
        Me.PanelTInv.BackgroundImage = CType(resources.GetObject("PanelTInv.BackgroundImage"), System.Drawing.Image)
        Me.PanelTInv.Location = New System.Drawing.Point(853, 152)
        Me.PanelTInv.Name = "PanelTInv"
        Me.PanelTInv.Size = New System.Drawing.Size(118, 122)
        Me.PanelTInv.TabIndex = 595
        Me.PanelTInv.Visible = False
        '
        'PanelTNo
        '
        Me.PanelTNo.BackgroundImage = CType(resources.GetObject("PanelTNo.BackgroundImage"), System.Drawing.Image)
        Me.PanelTNo.Location = New System.Drawing.Point(853, 303)
        Me.PanelTNo.Name = "PanelTNo"
        Me.PanelTNo.Size = New System.Drawing.Size(118, 122)
        Me.PanelTNo.TabIndex = 595
        Me.PanelTNo.Visible = False
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.rb1)
        Me.Panel11.Controls.Add(Me.rb2)
        Me.Panel11.Controls.Add(Me.rb3)
        Me.Panel11.Location = New System.Drawing.Point(10, 303)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(310, 26)
        Me.Panel11.TabIndex = 593
        '
        'rb1
        '
        Me.rb1.AutoSize = True
        Me.rb1.CausesValidation = False
        Me.rb1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb1.ForeColor = System.Drawing.Color.DarkViolet
        Me.rb1.Location = New System.Drawing.Point(4, 6)
        Me.rb1.Name = "rb1"
        Me.rb1.Size = New System.Drawing.Size(76, 17)
        Me.rb1.TabIndex = 586
        Me.rb1.Text = "CHEQUE"
        Me.rb1.UseVisualStyleBackColor = True
        '
        'rb2
        '
        Me.rb2.AutoSize = True
        Me.rb2.CausesValidation = False
        Me.rb2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb2.ForeColor = System.Drawing.Color.DarkViolet
        Me.rb2.Location = New System.Drawing.Point(89, 6)
        Me.rb2.Name = "rb2"
        Me.rb2.Size = New System.Drawing.Size(107, 17)
        Me.rb2.TabIndex = 586
        Me.rb2.Text = "TALONARIO 1"
        Me.rb2.UseVisualStyleBackColor = True
        '
        'rb3
        '
        Me.rb3.AutoSize = True
        Me.rb3.CausesValidation = False
        Me.rb3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb3.ForeColor = System.Drawing.Color.DarkViolet
        Me.rb3.Location = New System.Drawing.Point(201, 6)
        Me.rb3.Name = "rb3"
        Me.rb3.Size = New System.Drawing.Size(107, 17)
        Me.rb3.TabIndex = 586
        Me.rb3.Text = "TALONARIO 2"
        Me.rb3.UseVisualStyleBackColor = True
        '
        'PanelTal1
        '
        Me.PanelTal1.AllowDrop = True
        Me.PanelTal1.BackColor = System.Drawing.Color.Snow
        Me.PanelTal1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelTal1.Location = New System.Drawing.Point(891, 527)
        Me.PanelTal1.Name = "PanelTal1"
        Me.PanelTal1.Size = New System.Drawing.Size(551, 251)
        Me.PanelTal1.TabIndex = 592
        Me.PanelTal1.Visible = False
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(593, 30)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(153, 117)
        Me.Label15.TabIndex = 588
        Me.Label15.Text = "Para mover el campo una vez en el cheque, presione un click sobre el campo dejand" & _
            "o el botón izquierdo del mouse presionando mientras mueve el campo"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelCk
        '
        Me.PanelCk.AllowDrop = True
        Me.PanelCk.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.PanelCk.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelCk.Location = New System.Drawing.Point(17, 40)
        Me.PanelCk.Name = "PanelCk"
        Me.PanelCk.Size = New System.Drawing.Size(550, 251)
        Me.PanelCk.TabIndex = 592
        '
        'cb1
        '
        Me.cb1.AutoSize = True
        Me.cb1.Location = New System.Drawing.Point(613, 502)
        Me.cb1.Name = "cb1"
        Me.cb1.Size = New System.Drawing.Size(225, 43)
        Me.cb1.TabIndex = 591
        Me.cb1.Text = "Marque para Salvar como Default" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Luego puede usar el boton '" & _
            "Traer Default' " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "para utilizar con otros clientes"
        Me.cb1.UseVisualStyleBackColor = True
        '
        'lbCkPitch
        '
        Me.lbCkPitch.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCkPitch.ForeColor = System.Drawing.Color.Black
        Me.lbCkPitch.Location = New System.Drawing.Point(584, 461)
        Me.lbCkPitch.Name = "lbCkPitch"
        Me.lbCkPitch.Size = New System.Drawing.Size(162, 18)
        Me.lbCkPitch.TabIndex = 47
        Me.lbCkPitch.Text = "9"
        Me.lbCkPitch.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbCkFuentes
        '
        Me.lbCkFuentes.BackColor = System.Drawing.Color.FromArgb(CType(CType(196, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbCkFuentes.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCkFuentes.ForeColor = System.Drawing.Color.Black
        Me.lbCkFuentes.Location = New System.Drawing.Point(583, 438)
        Me.lbCkFuentes.Name = "lbCkFuentes"
        Me.lbCkFuentes.Size = New System.Drawing.Size(162, 18)
        Me.lbCkFuentes.TabIndex = 47
        Me.lbCkFuentes.Text = "Arial"
        Me.lbCkFuentes.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Crimson
        Me.Label14.Location = New System.Drawing.Point(421, 461)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(162, 18)
        Me.Label14.TabIndex = 47
        Me.Label14.Text = "Tamaño Utilizándose"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Crimson
        Me.Label13.Location = New System.Drawing.Point(421, 439)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(162, 18)
        Me.Label13.TabIndex = 47
        Me.Label13.Tag = ""
        Me.Label13.Text = "Fuente Utilizándose"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rbc3
        '
        Me.rbc3.AutoSize = True
        Me.rbc3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbc3.ForeColor = System.Drawing.Color.DarkViolet
        Me.rbc3.Location = New System.Drawing.Point(582, 414)
        Me.rbc3.Name = "rbc3"
        Me.rbc3.Size = New System.Drawing.Size(14, 13)
        Me.rbc3.TabIndex = 586
        Me.rbc3.TabStop = True
        Me.rbc3.UseVisualStyleBackColor = True
        '
        'rbc2
        '
        Me.rbc2.AutoSize = True
        Me.rbc2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbc2.ForeColor = System.Drawing.Color.DarkViolet
        Me.rbc2.Location = New System.Drawing.Point(524, 414)
        Me.rbc2.Name = "rbc2"
        Me.rbc2.Size = New System.Drawing.Size(14, 13)
        Me.rbc2.TabIndex = 586
        Me.rbc2.TabStop = True
        Me.rbc2.UseVisualStyleBackColor = True
        '
        'rbc1
        '
        Me.rbc1.AutoSize = True
        Me.rbc1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbc1.ForeColor = System.Drawing.Color.DarkViolet
        Me.rbc1.Location = New System.Drawing.Point(461, 414)
        Me.rbc1.Name = "rbc1"
        Me.rbc1.Size = New System.Drawing.Size(14, 13)
        Me.rbc1.TabIndex = 586
        Me.rbc1.TabStop = True
        Me.rbc1.UseVisualStyleBackColor = True
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.LightGreen
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Controls.Add(Me.Label9)
        Me.Panel8.Location = New System.Drawing.Point(563, 381)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(52, 27)
        Me.Panel8.TabIndex = 589
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(13, 6)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(23, 13)
        Me.Label9.TabIndex = 590
        Me.Label9.Text = "CK"
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.White
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel9.Controls.Add(Me.Label11)
        Me.Panel9.Location = New System.Drawing.Point(563, 327)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(52, 27)
        Me.Panel9.TabIndex = 589
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(8, 6)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(36, 13)
        Me.Label11.TabIndex = 590
        Me.Label11.Text = "Tal 1"
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.White
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel10.Controls.Add(Me.Label12)
        Me.Panel10.Location = New System.Drawing.Point(563, 354)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(52, 27)
        Me.Panel10.TabIndex = 589
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(8, 6)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(36, 13)
        Me.Label12.TabIndex = 590
        Me.Label12.Text = "Tal 2"
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.LightGreen
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.Label6)
        Me.Panel5.Location = New System.Drawing.Point(503, 354)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(52, 27)
        Me.Panel5.TabIndex = 589
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(13, 6)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(23, 13)
        Me.Label6.TabIndex = 590
        Me.Label6.Text = "CK"
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.White
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Controls.Add(Me.Label8)
        Me.Panel7.Location = New System.Drawing.Point(503, 381)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(52, 27)
        Me.Panel7.TabIndex = 589
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(8, 6)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(36, 13)
        Me.Label8.TabIndex = 590
        Me.Label8.Text = "Tal 2"
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.White
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.Label7)
        Me.Panel6.Location = New System.Drawing.Point(503, 327)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(52, 27)
        Me.Panel6.TabIndex = 589
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(8, 6)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(36, 13)
        Me.Label7.TabIndex = 590
        Me.Label7.Text = "Tal 1"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Crimson
        Me.Label5.Location = New System.Drawing.Point(431, 304)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(203, 18)
        Me.Label5.TabIndex = 47
        Me.Label5.Text = "Escoja el tipo de Cheques"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.White
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.Label3)
        Me.Panel4.Location = New System.Drawing.Point(441, 381)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(52, 27)
        Me.Panel4.TabIndex = 589
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(36, 13)
        Me.Label3.TabIndex = 590
        Me.Label3.Text = "Tal 2"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.White
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Location = New System.Drawing.Point(441, 354)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(52, 27)
        Me.Panel3.TabIndex = 589
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(36, 13)
        Me.Label2.TabIndex = 590
        Me.Label2.Text = "Tal 1"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.LightGreen
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(441, 327)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(52, 27)
        Me.Panel1.TabIndex = 589
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(13, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(23, 13)
        Me.Label1.TabIndex = 590
        Me.Label1.Text = "CK"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(8, 339)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(179, 127)
        Me.Label4.TabIndex = 588
        Me.Label4.Text = "Escoja el campo dejando el botón izquierdo del Mouse presionado y llévelo hasta l" & _
            "a ubicación deseada. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Presione la tecla [Ctrl] an" & _
            "tes, si desea también el nombre en los campos de Cantidades"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ListBox1
        '
        Me.ListBox1.BackColor = System.Drawing.Color.LightCyan
        Me.ListBox1.CausesValidation = False
        Me.ListBox1.Location = New System.Drawing.Point(189, 330)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(197, 160)
        Me.ListBox1.TabIndex = 587
        Me.ListBox1.TabStop = False
        Me.ListBox1.UseTabStops = False
        '
        'lbPanPara
        '
        Me.lbPanPara.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbPanPara.ForeColor = System.Drawing.Color.Crimson
        Me.lbPanPara.Location = New System.Drawing.Point(10, 9)
        Me.lbPanPara.Name = "lbPanPara"
        Me.lbPanPara.Size = New System.Drawing.Size(155, 18)
        Me.lbPanPara.TabIndex = 47
        Me.lbPanPara.Text = "Configurar Cheques"
        Me.lbPanPara.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PanelB1
        '
        Me.PanelB1.BackColor = System.Drawing.Color.DodgerBlue
        Me.PanelB1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelB1.Location = New System.Drawing.Point(14, 38)
        Me.PanelB1.Name = "PanelB1"
        Me.PanelB1.Size = New System.Drawing.Size(553, 256)
        Me.PanelB1.TabIndex = 601
        '
        'ReSize1
        '
        Me.ReSize1.About = Nothing
        Me.ReSize1.AutoCenterFormOnLoad = False
        Me.ReSize1.Enabled = False
        Me.ReSize1.HostContainer = Me
        Me.ReSize1.InitialHostContainerHeight = 642.0R
        Me.ReSize1.InitialHostContainerWidth = 995.0R
        Me.ReSize1.Tag = Nothing
        '
        'GCursorLabel
        '
        Me.GCursorLabel.gBlackBitBack = False
        Me.GCursorLabel.gBoxShadow = True
        Me.GCursorLabel.gCursorImage = CType(resources.GetObject("GCursorLabel.gCursorImage"), System.Drawing.Bitmap)
        Me.GCursorLabel.gEffect = gCursorLib.gCursor.eEffect.gOutline
        Me.GCursorLabel.gFont = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.GCursorLabel.gHotSpot = System.Drawing.ContentAlignment.MiddleCenter
        Me.GCursorLabel.gIBTransp = 80
        Me.GCursorLabel.gImage = Nothing
        Me.GCursorLabel.gImageBorderColor = System.Drawing.Color.Black
        Me.GCursorLabel.gImageBox = New System.Drawing.Size(75, 56)
        Me.GCursorLabel.gImageBoxColor = System.Drawing.Color.White
        Me.GCursorLabel.gITransp = 0
        Me.GCursorLabel.gScrolling = gCursorLib.gCursor.eScrolling.gBox1
        Me.GCursorLabel.gShowImageBox = False
        Me.GCursorLabel.gShowTextBox = False
        Me.GCursorLabel.gTBTransp = 80
        Me.GCursorLabel.gText = ""
        Me.GCursorLabel.gTextAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.GCursorLabel.gTextAutoFit = gCursorLib.gCursor.eTextAutoFit.gBestFit
        Me.GCursorLabel.gTextBorderColor = System.Drawing.Color.Red
        Me.GCursorLabel.gTextBox = New System.Drawing.Size(100, 30)
        Me.GCursorLabel.gTextBoxColor = System.Drawing.Color.Blue
        Me.GCursorLabel.gTextColor = System.Drawing.Color.Blue
        Me.GCursorLabel.gTextFade = gCursorLib.gCursor.eTextFade.gBackwardRight
        Me.GCursorLabel.gTextMultiline = False
        Me.GCursorLabel.gTextShadow = False
        Me.GCursorLabel.gTextShadowColor = System.Drawing.Color.Black
        TextShadower1.Alignment = System.Drawing.ContentAlignment.MiddleCenter
        TextShadower1.Blur = 2.0!
        TextShadower1.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        TextShadower1.Offset = CType(resources.GetObject("TextShadower1.Offset"), System.Drawing.PointF)
        TextShadower1.Padding = New System.Windows.Forms.Padding(0)
        TextShadower1.ShadowColor = System.Drawing.Color.Black
        TextShadower1.ShadowTransp = 128
        TextShadower1.Text = "Drop Shadow"
        TextShadower1.TextColor = System.Drawing.Color.Blue
        Me.GCursorLabel.gTextShadower = TextShadower1
        Me.GCursorLabel.gTTransp = 0
        Me.GCursorLabel.gType = gCursorLib.gCursor.eType.gImage
        '
        'ub8
        '
        Appearance23.BackColor = System.Drawing.Color.LimeGreen
        Appearance23.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance23.BackGradientAlignment = Infragistics.Win.GradientAlignment.Client
        Appearance23.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub8.Appearance = Appearance23
        Me.ub8.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borland
        Me.ub8.Location = New System.Drawing.Point(655, 10)
        Me.ub8.Name = "ub8"
        Me.ub8.Size = New System.Drawing.Size(146, 26)
        Me.ub8.TabIndex = 583
        Me.ub8.TabStop = False
        Me.ub8.Text = "Configurar Comprobantes"
        Me.ub8.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        '
        'Label41
        '
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.Crimson
        Me.Label41.Location = New System.Drawing.Point(10, 10)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(196, 18)
        Me.Label41.TabIndex = 47
        Me.Label41.Text = "Configurar Comprobantes"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ListBox2
        '
        Me.ListBox2.BackColor = System.Drawing.Color.LightCyan
        Me.ListBox2.CausesValidation = False
        Me.ListBox2.Location = New System.Drawing.Point(189, 310)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(197, 160)
        Me.ListBox2.TabIndex = 587
        Me.ListBox2.TabStop = False
        Me.ListBox2.UseTabStops = False
        '
        'Label40
        '
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(8, 319)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(179, 106)
        Me.Label40.TabIndex = 588
        Me.Label40.Text = "Escoja el campo dejando el botón izquierdo del Mouse presionado y llévelo hasta l" & _
            "a ubicación deseada."
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label28
        '
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Crimson
        Me.Label28.Location = New System.Drawing.Point(421, 439)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(162, 18)
        Me.Label28.TabIndex = 47
        Me.Label28.Tag = ""
        Me.Label28.Text = "Fuente Utilizándose"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label27
        '
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Crimson
        Me.Label27.Location = New System.Drawing.Point(421, 461)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(162, 18)
        Me.Label27.TabIndex = 47
        Me.Label27.Text = "Tamaño Utilizándose"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbCoFuentes
        '
        Me.lbCoFuentes.BackColor = System.Drawing.Color.FromArgb(CType(CType(196, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbCoFuentes.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCoFuentes.ForeColor = System.Drawing.Color.Black
        Me.lbCoFuentes.Location = New System.Drawing.Point(583, 438)
        Me.lbCoFuentes.Name = "lbCoFuentes"
        Me.lbCoFuentes.Size = New System.Drawing.Size(162, 18)
        Me.lbCoFuentes.TabIndex = 47
        Me.lbCoFuentes.Text = "Arial"
        Me.lbCoFuentes.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbCoPitch
        '
        Me.lbCoPitch.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCoPitch.ForeColor = System.Drawing.Color.Black
        Me.lbCoPitch.Location = New System.Drawing.Point(584, 461)
        Me.lbCoPitch.Name = "lbCoPitch"
        Me.lbCoPitch.Size = New System.Drawing.Size(162, 18)
        Me.lbCoPitch.TabIndex = 47
        Me.lbCoPitch.Text = "9"
        Me.lbCoPitch.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cb2
        '
        Me.cb2.AutoSize = True
        Me.cb2.Location = New System.Drawing.Point(613, 502)
        Me.cb2.Name = "cb2"
        Me.cb2.Size = New System.Drawing.Size(225, 43)
        Me.cb2.TabIndex = 591
        Me.cb2.Text = "Marque para Salvar como Default" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Luego puede usar el boton '" & _
            "Traer Default' " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "para utilizar con otros clientes"
        Me.cb2.UseVisualStyleBackColor = True
        '
        'PanelCompr
        '
        Me.PanelCompr.AllowDrop = True
        Me.PanelCompr.BackColor = System.Drawing.Color.Beige
        Me.PanelCompr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelCompr.Location = New System.Drawing.Point(11, 36)
        Me.PanelCompr.Name = "PanelCompr"
        Me.PanelCompr.Size = New System.Drawing.Size(551, 251)
        Me.PanelCompr.TabIndex = 592
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(624, 36)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(153, 120)
        Me.Label24.TabIndex = 588
        Me.Label24.Text = "Para mover el campo una vez en el comprobante, presione un click sobre el campo d" & _
            "ejando el botón izquierdo del mouse presionando mientras mueve el campo"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelTcNo
        '
        Me.PanelTcNo.BackgroundImage = CType(resources.GetObject("PanelTcNo.BackgroundImage"), System.Drawing.Image)
        Me.PanelTcNo.Location = New System.Drawing.Point(846, 130)
        Me.PanelTcNo.Name = "PanelTcNo"
        Me.PanelTcNo.Size = New System.Drawing.Size(118, 122)
        Me.PanelTcNo.TabIndex = 595
        Me.PanelTcNo.Visible = False
        '
        'PanelTcInv
        '
        Me.PanelTcInv.BackgroundImage = CType(resources.GetObject("PanelTcInv.BackgroundImage"), System.Drawing.Image)
        Me.PanelTcInv.Location = New System.Drawing.Point(846, 259)
        Me.PanelTcInv.Name = "PanelTcInv"
        Me.PanelTcInv.Size = New System.Drawing.Size(118, 122)
        Me.PanelTcInv.TabIndex = 595
        Me.PanelTcInv.Visible = False
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Purple
        Me.Label23.Location = New System.Drawing.Point(403, 317)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(143, 105)
        Me.Label23.TabIndex = 588
        Me.Label23.Text = "Para eliminar un campo, presione un click sobre el mismo y deje presionado el bot" & _
            "ón y llévelo al zafacón y suelte el botón"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelAlinCOn
        '
        Me.PanelAlinCOn.Controls.Add(Me.ub16)
        Me.PanelAlinCOn.Controls.Add(Me.Picture6)
        Me.PanelAlinCOn.Controls.Add(Me.Label21)
        Me.PanelAlinCOn.Controls.Add(Me.Label22)
        Me.PanelAlinCOn.Controls.Add(Me.Picture5)
        Me.PanelAlinCOn.Controls.Add(Me.Picture4)
        Me.PanelAlinCOn.Location = New System.Drawing.Point(208, 3)
        Me.PanelAlinCOn.Name = "PanelAlinCOn"
        Me.PanelAlinCOn.Size = New System.Drawing.Size(377, 28)
        Me.PanelAlinCOn.TabIndex = 600
        Me.PanelAlinCOn.Visible = False
        '
        'ub16
        '
        Appearance9.BackColor = System.Drawing.Color.LimeGreen
        Appearance9.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance9.BackGradientAlignment = Infragistics.Win.GradientAlignment.Client
        Appearance9.ForeColorDisabled = System.Drawing.Color.Black
        Appearance9.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub16.Appearance = Appearance9
        Me.ub16.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borland
        Me.ub16.Location = New System.Drawing.Point(315, 5)
        Me.ub16.Name = "ub16"
        Me.ub16.Size = New System.Drawing.Size(44, 19)
        Me.ub16.TabIndex = 583
        Me.ub16.TabStop = False
        Me.ub16.Text = "Reset"
        Me.ub16.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        '
        'Picture6
        '
        Me.Picture6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Picture6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture6.Image = CType(resources.GetObject("Picture6.Image"), System.Drawing.Image)
        Me.Picture6.Location = New System.Drawing.Point(122, 3)
        Me.Picture6.Name = "Picture6"
        Me.Picture6.Size = New System.Drawing.Size(29, 22)
        Me.Picture6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture6.TabIndex = 598
        Me.Picture6.TabStop = False
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.PaleVioletRed
        Me.Label21.Location = New System.Drawing.Point(160, 5)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(156, 18)
        Me.Label21.TabIndex = 47
        Me.Label21.Text = "Presione para quitar color"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.MediumSlateBlue
        Me.Label22.Location = New System.Drawing.Point(3, 4)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(61, 18)
        Me.Label22.TabIndex = 47
        Me.Label22.Text = "Alinear"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Picture5
        '
        Me.Picture5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Picture5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture5.Image = CType(resources.GetObject("Picture5.Image"), System.Drawing.Image)
        Me.Picture5.Location = New System.Drawing.Point(94, 3)
        Me.Picture5.Name = "Picture5"
        Me.Picture5.Size = New System.Drawing.Size(29, 22)
        Me.Picture5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture5.TabIndex = 598
        Me.Picture5.TabStop = False
        '
        'Picture4
        '
        Me.Picture4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Picture4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture4.Image = CType(resources.GetObject("Picture4.Image"), System.Drawing.Image)
        Me.Picture4.Location = New System.Drawing.Point(66, 3)
        Me.Picture4.Name = "Picture4"
        Me.Picture4.Size = New System.Drawing.Size(29, 22)
        Me.Picture4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture4.TabIndex = 598
        Me.Picture4.TabStop = False
        '
        'PanelCmdC
        '
        Me.PanelCmdC.Controls.Add(Me.ub10)
        Me.PanelCmdC.Controls.Add(Me.ub11)
        Me.PanelCmdC.Controls.Add(Me.ub14)
        Me.PanelCmdC.Controls.Add(Me.ub15)
        Me.PanelCmdC.Controls.Add(Me.ub13)
        Me.PanelCmdC.Controls.Add(Me.ub12)
        Me.PanelCmdC.Location = New System.Drawing.Point(20, 502)
        Me.PanelCmdC.Name = "PanelCmdC"
        Me.PanelCmdC.Size = New System.Drawing.Size(583, 47)
        Me.PanelCmdC.TabIndex = 600
        '
        'ub10
        '
        Appearance10.BackColor = System.Drawing.Color.LimeGreen
        Appearance10.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance10.BackGradientAlignment = Infragistics.Win.GradientAlignment.Client
        Appearance10.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub10.Appearance = Appearance10
        Me.ub10.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borland
        Me.ub10.Location = New System.Drawing.Point(4, 2)
        Me.ub10.Name = "ub10"
        Me.ub10.Size = New System.Drawing.Size(87, 40)
        Me.ub10.TabIndex = 583
        Me.ub10.TabStop = False
        Me.ub10.Text = "Cambiar Fuentes"
        Me.ub10.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        '
        'ub11
        '
        Appearance11.BackColor = System.Drawing.Color.LimeGreen
        Appearance11.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance11.BackGradientAlignment = Infragistics.Win.GradientAlignment.Client
        Appearance11.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub11.Appearance = Appearance11
        Me.ub11.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borland
        Me.ub11.Location = New System.Drawing.Point(98, 2)
        Me.ub11.Name = "ub11"
        Me.ub11.Size = New System.Drawing.Size(87, 40)
        Me.ub11.TabIndex = 583
        Me.ub11.TabStop = False
        Me.ub11.Text = "Configuración Default Dratavio"
        Me.ub11.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        '
        'ub14
        '
        Appearance12.BackColor = System.Drawing.Color.LimeGreen
        Appearance12.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance12.BackGradientAlignment = Infragistics.Win.GradientAlignment.Client
        Appearance12.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub14.Appearance = Appearance12
        Me.ub14.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borland
        Me.ub14.Location = New System.Drawing.Point(383, 2)
        Me.ub14.Name = "ub14"
        Me.ub14.Size = New System.Drawing.Size(91, 40)
        Me.ub14.TabIndex = 583
        Me.ub14.TabStop = False
        Me.ub14.Text = "Limpiar Pantalla (reset)"
        Me.ub14.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        '
        'ub15
        '
        Appearance13.BackColor = System.Drawing.Color.Gold
        Appearance13.BackColor2 = System.Drawing.Color.Yellow
        Appearance13.BackColorDisabled = System.Drawing.Color.Silver
        Appearance13.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance13.BackGradientAlignment = Infragistics.Win.GradientAlignment.Client
        Appearance13.BackGradientStyle = CType(24, Infragistics.Win.GradientStyle)
        Appearance13.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub15.Appearance = Appearance13
        Me.ub15.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borland
        HotTrackAppearance2.BackColorDisabled = System.Drawing.Color.Silver
        HotTrackAppearance2.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        HotTrackAppearance2.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        HotTrackAppearance2.BackHatchStyle = Infragistics.Win.BackHatchStyle.Horizontal
        Me.ub15.HotTrackAppearance = HotTrackAppearance2
        Me.ub15.Location = New System.Drawing.Point(493, 2)
        Me.ub15.Name = "ub15"
        Me.ub15.Size = New System.Drawing.Size(87, 40)
        Me.ub15.TabIndex = 590
        Me.ub15.TabStop = False
        Me.ub15.Text = "Salvar Configuración"
        Me.ub15.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        '
        'ub13
        '
        Appearance14.BackColor = System.Drawing.Color.LimeGreen
        Appearance14.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance14.BackGradientAlignment = Infragistics.Win.GradientAlignment.Client
        Appearance14.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub13.Appearance = Appearance14
        Me.ub13.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borland
        Me.ub13.Location = New System.Drawing.Point(288, 2)
        Me.ub13.Name = "ub13"
        Me.ub13.Size = New System.Drawing.Size(87, 40)
        Me.ub13.TabIndex = 583
        Me.ub13.TabStop = False
        Me.ub13.Text = "Preview"
        Me.ub13.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        '
        'ub12
        '
        Appearance16.BackColor = System.Drawing.Color.LimeGreen
        Appearance16.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance16.BackGradientAlignment = Infragistics.Win.GradientAlignment.Client
        Appearance16.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub12.Appearance = Appearance16
        Me.ub12.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borland
        Me.ub12.Location = New System.Drawing.Point(193, 2)
        Me.ub12.Name = "ub12"
        Me.ub12.Size = New System.Drawing.Size(87, 40)
        Me.ub12.TabIndex = 583
        Me.ub12.TabStop = False
        Me.ub12.Text = "Traer Default de Usuario"
        Me.ub12.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.BlueViolet
        Me.Label18.Location = New System.Drawing.Point(624, 157)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(153, 120)
        Me.Label18.TabIndex = 588
        Me.Label18.Text = "Para alinear o mover los campos en conjunto o para fine tunning de un campo, pres" & _
            "ione right-click sobre el campo o campos que desee mover, luego utilice las fleca" & _
            "s"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelMainComprobantes
        '
        Me.PanelMainComprobantes.Controls.Add(Me.Panel13)
        Me.PanelMainComprobantes.Controls.Add(Me.PanelCompr)
        Me.PanelMainComprobantes.Controls.Add(Me.Label18)
        Me.PanelMainComprobantes.Controls.Add(Me.PanelCmdC)
        Me.PanelMainComprobantes.Controls.Add(Me.PanelAlinCOn)
        Me.PanelMainComprobantes.Controls.Add(Me.Label23)
        Me.PanelMainComprobantes.Controls.Add(Me.PanelTcInv)
        Me.PanelMainComprobantes.Controls.Add(Me.PanelTcNo)
        Me.PanelMainComprobantes.Controls.Add(Me.Label24)
        Me.PanelMainComprobantes.Controls.Add(Me.PanelB2)
        Me.PanelMainComprobantes.Controls.Add(Me.cb2)
        Me.PanelMainComprobantes.Controls.Add(Me.lbCoPitch)
        Me.PanelMainComprobantes.Controls.Add(Me.lbCoFuentes)
        Me.PanelMainComprobantes.Controls.Add(Me.Label27)
        Me.PanelMainComprobantes.Controls.Add(Me.Label28)
        Me.PanelMainComprobantes.Controls.Add(Me.Label40)
        Me.PanelMainComprobantes.Controls.Add(Me.ListBox2)
        Me.PanelMainComprobantes.Controls.Add(Me.Label41)
        Me.PanelMainComprobantes.Location = New System.Drawing.Point(969, 497)
        Me.PanelMainComprobantes.Name = "PanelMainComprobantes"
        Me.PanelMainComprobantes.Size = New System.Drawing.Size(987, 589)
        Me.PanelMainComprobantes.TabIndex = 583
        Me.PanelMainComprobantes.Visible = False
        '
        'Panel13
        '
        Me.Panel13.Controls.Add(Me.Panel14)
        Me.Panel13.Controls.Add(Me.PanelTcVis)
        Me.Panel13.Location = New System.Drawing.Point(627, 283)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(149, 143)
        Me.Panel13.TabIndex = 603
        '
        'Panel14
        '
        Me.Panel14.Location = New System.Drawing.Point(201, 43)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(8, 8)
        Me.Panel14.TabIndex = 603
        '
        'PanelTcVis
        '
        Me.PanelTcVis.AllowDrop = True
        Me.PanelTcVis.BackgroundImage = CType(resources.GetObject("PanelTcVis.BackgroundImage"), System.Drawing.Image)
        Me.PanelTcVis.Location = New System.Drawing.Point(18, 12)
        Me.PanelTcVis.Name = "PanelTcVis"
        Me.PanelTcVis.Size = New System.Drawing.Size(118, 122)
        Me.PanelTcVis.TabIndex = 601
        '
        'PanelB2
        '
        Me.PanelB2.BackColor = System.Drawing.Color.DodgerBlue
        Me.PanelB2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelB2.Location = New System.Drawing.Point(9, 33)
        Me.PanelB2.Name = "PanelB2"
        Me.PanelB2.Size = New System.Drawing.Size(555, 256)
        Me.PanelB2.TabIndex = 592
        '
        'ub17
        '
        Appearance15.BackColor = System.Drawing.Color.MediumAquamarine
        Appearance15.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance15.BackColorDisabled = System.Drawing.Color.DarkGray
        Appearance15.BackGradientAlignment = Infragistics.Win.GradientAlignment.Client
        Appearance15.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub17.Appearance = Appearance15
        Me.ub17.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borland
        Me.ub17.Location = New System.Drawing.Point(859, 583)
        Me.ub17.Name = "ub17"
        Me.ub17.Size = New System.Drawing.Size(104, 30)
        Me.ub17.TabIndex = 584
        Me.ub17.TabStop = False
        Me.ub17.Text = "Pantalla Principal"
        Me.ub17.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub17.WrapText = False
        '
        'ConfigCkComp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(196, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.CausesValidation = False
        Me.ClientSize = New System.Drawing.Size(995, 642)
        Me.Controls.Add(Me.ub17)
        Me.Controls.Add(Me.ub8)
        Me.Controls.Add(Me.PanelMainComprobantes)
        Me.Controls.Add(Me.PanelMainCKs)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(PictureBox2)
        Me.Controls.Add(Me.Label10)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ConfigCkComp"
        Me.ShowInTaskbar = False
        Me.Text = "Configuración Cheques / Comprobantes"
        CType(PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelMainCKs.ResumeLayout(False)
        Me.PanelMainCKs.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.PanelCmd.ResumeLayout(False)
        Me.PanelAlinOn.ResumeLayout(False)
        CType(Me.Picture3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.PanelAlinCOn.ResumeLayout(False)
        CType(Me.Picture6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelCmdC.ResumeLayout(False)
        Me.PanelMainComprobantes.ResumeLayout(False)
        Me.PanelMainComprobantes.PerformLayout()
        Me.Panel13.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
