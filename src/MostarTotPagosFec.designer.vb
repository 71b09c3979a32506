Partial Class MostarTotPagosFec
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim PictureBox2 As System.Windows.Forms.PictureBox
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MostarTotPagosFec))
        Dim Label6 As System.Windows.Forms.Label
        Dim Label7 As System.Windows.Forms.Label
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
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
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.ReSize1 = New LarcomAndYoung.Windows.Forms.ReSize(Me.components)
        Me.ub1 = New Infragistics.Win.Misc.UltraButton()
        Me.ug1 = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.ck1 = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ck2 = New System.Windows.Forms.CheckBox()
        Me.ck3 = New System.Windows.Forms.CheckBox()
        Me.ck4 = New System.Windows.Forms.CheckBox()
        Me.ck5 = New System.Windows.Forms.CheckBox()
        Me.ck6 = New System.Windows.Forms.CheckBox()
        Me.ck7 = New System.Windows.Forms.CheckBox()
        Me.ck8 = New System.Windows.Forms.CheckBox()
        Me.ck9 = New System.Windows.Forms.CheckBox()
        Me.ck17 = New System.Windows.Forms.CheckBox()
        Me.ck16 = New System.Windows.Forms.CheckBox()
        Me.ck15 = New System.Windows.Forms.CheckBox()
        Me.ck12 = New System.Windows.Forms.CheckBox()
        Me.ck14 = New System.Windows.Forms.CheckBox()
        Me.ck11 = New System.Windows.Forms.CheckBox()
        Me.ck13 = New System.Windows.Forms.CheckBox()
        Me.ck10 = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ug2 = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ub2 = New Infragistics.Win.Misc.UltraButton()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.tbTrans = New System.Windows.Forms.TextBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.ub7 = New Infragistics.Win.Misc.UltraButton()
        Me.ub6 = New Infragistics.Win.Misc.UltraButton()
        Me.ProgressBar2 = New System.Windows.Forms.ProgressBar()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lbCta4 = New System.Windows.Forms.Label()
        Me.lbCta3 = New System.Windows.Forms.Label()
        Me.lbCta2 = New System.Windows.Forms.Label()
        Me.lbCta1 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lbAj13 = New System.Windows.Forms.Label()
        Me.lbAj12 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lbAj11 = New System.Windows.Forms.Label()
        Me.lbAj09 = New System.Windows.Forms.Label()
        Me.lbAj05 = New System.Windows.Forms.Label()
        Me.lbAj10 = New System.Windows.Forms.Label()
        Me.lbAj08 = New System.Windows.Forms.Label()
        Me.lbAj04 = New System.Windows.Forms.Label()
        Me.lbAj07 = New System.Windows.Forms.Label()
        Me.lbAj02 = New System.Windows.Forms.Label()
        Me.lbAj03 = New System.Windows.Forms.Label()
        Me.lbAj06 = New System.Windows.Forms.Label()
        Me.lbAj14 = New System.Windows.Forms.Label()
        Me.lbAj01 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.UltraButton3 = New Infragistics.Win.Misc.UltraButton()
        Me.UltraButton4 = New Infragistics.Win.Misc.UltraButton()
        Me.ck18 = New System.Windows.Forms.CheckBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        PictureBox2 = New System.Windows.Forms.PictureBox()
        Label6 = New System.Windows.Forms.Label()
        Label7 = New System.Windows.Forms.Label()
        CType(PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ug1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ug2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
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
        'Label6
        '
        Label6.BackColor = System.Drawing.Color.Transparent
        Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label6.ForeColor = System.Drawing.Color.Crimson
        Label6.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label6.Location = New System.Drawing.Point(13, 590)
        Label6.Margin = New System.Windows.Forms.Padding(0)
        Label6.Name = "Label6"
        Label6.Size = New System.Drawing.Size(14, 17)
        Label6.TabIndex = 9
        Label6.Text = "*"
        Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Label7.BackColor = System.Drawing.Color.Transparent
        Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label7.ForeColor = System.Drawing.Color.Crimson
        Label7.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label7.Location = New System.Drawing.Point(460, 594)
        Label7.Margin = New System.Windows.Forms.Padding(0)
        Label7.Name = "Label7"
        Label7.Size = New System.Drawing.Size(14, 17)
        Label7.TabIndex = 9
        Label7.Text = "*"
        Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label10.Font = New System.Drawing.Font("MS Reference Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label10.Location = New System.Drawing.Point(57, 7)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(429, 28)
        Me.Label10.TabIndex = 22
        Me.Label10.Text = "Mostar Totales de Pagos por Fecha"
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.MediumSlateBlue
        Me.Label38.Location = New System.Drawing.Point(3, 42)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(1110, 7)
        Me.Label38.TabIndex = 569
        '
        'ReSize1
        '
        Me.ReSize1.About = Nothing
        Me.ReSize1.AutoCenterFormOnLoad = False
        Me.ReSize1.Enabled = True
        Me.ReSize1.HostContainer = Me
        Me.ReSize1.InitialHostContainerHeight = 632.0R
        Me.ReSize1.InitialHostContainerWidth = 1114.0R
        Me.ReSize1.Tag = Nothing
        '
        'ub1
        '
        Appearance1.BackColor = System.Drawing.Color.Gold
        Appearance1.BackColor2 = System.Drawing.Color.Yellow
        Appearance1.BackColorDisabled = System.Drawing.Color.Silver
        Appearance1.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance1.BackGradientAlignment = Infragistics.Win.GradientAlignment.Client
        Appearance1.BackGradientStyle = CType(24, Infragistics.Win.GradientStyle)
        Appearance1.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub1.Appearance = Appearance1
        Me.ub1.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista
        Appearance2.BackColorDisabled = System.Drawing.Color.Silver
        Appearance2.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance2.BackHatchStyle = Infragistics.Win.BackHatchStyle.Horizontal
        Me.ub1.HotTrackAppearance = Appearance2
        Me.ub1.Location = New System.Drawing.Point(944, 550)
        Me.ub1.Name = "ub1"
        Me.ub1.Size = New System.Drawing.Size(104, 30)
        Me.ub1.TabIndex = 582
        Me.ub1.TabStop = False
        Me.ub1.Text = "Imprimir"
        Me.ub1.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub1.WrapText = False
        '
        'ug1
        '
        Appearance3.BackColor = System.Drawing.Color.Transparent
        Me.ug1.DisplayLayout.Appearance = Appearance3
        Me.ug1.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Appearance4.ForeColor = System.Drawing.Color.Black
        Me.ug1.DisplayLayout.CaptionAppearance = Appearance4
        Me.ug1.DisplayLayout.DefaultSelectedBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ug1.DisplayLayout.MaxColScrollRegions = 1
        Me.ug1.DisplayLayout.MaxRowScrollRegions = 1
        Appearance5.BackColor = System.Drawing.Color.Transparent
        Me.ug1.DisplayLayout.Override.CardAreaAppearance = Appearance5
        Me.ug1.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.CellSelect
        Appearance6.BackColor = System.Drawing.Color.FromArgb(CType(CType(179, Byte), Integer), CType(CType(203, Byte), Integer), CType(CType(236, Byte), Integer))
        Appearance6.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(150, Byte), Integer))
        Appearance6.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance6.FontData.BoldAsString = "True"
        Appearance6.FontData.Name = "Arial"
        Appearance6.FontData.SizeInPoints = 10.0!
        Appearance6.ForeColor = System.Drawing.Color.Black
        Appearance6.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ug1.DisplayLayout.Override.HeaderAppearance = Appearance6
        Me.ug1.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Appearance7.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(214, Byte), Integer))
        Appearance7.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(150, Byte), Integer))
        Appearance7.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Me.ug1.DisplayLayout.Override.RowSelectorAppearance = Appearance7
        Appearance8.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(148, Byte), Integer))
        Appearance8.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(149, Byte), Integer), CType(CType(21, Byte), Integer))
        Appearance8.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance8.FontData.BoldAsString = "True"
        Appearance8.ForeColor = System.Drawing.Color.Black
        Me.ug1.DisplayLayout.Override.SelectedRowAppearance = Appearance8
        Me.ug1.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ug1.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ug1.Location = New System.Drawing.Point(6, 52)
        Me.ug1.Name = "ug1"
        Me.ug1.Size = New System.Drawing.Size(1105, 415)
        Me.ug1.TabIndex = 0
        Me.ug1.TabStop = False
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(535, 13)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(58, 21)
        Me.ComboBox1.TabIndex = 586
        '
        'ck1
        '
        Me.ck1.Location = New System.Drawing.Point(88, 550)
        Me.ck1.Name = "ck1"
        Me.ck1.Size = New System.Drawing.Size(98, 19)
        Me.ck1.TabIndex = 587
        Me.ck1.Text = "Indenmización"
        Me.ck1.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(9, 541)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(71, 32)
        Me.Label3.TabIndex = 588
        Me.Label3.Text = "Añadir Max 3 Col"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ck2
        '
        Me.ck2.Location = New System.Drawing.Point(190, 550)
        Me.ck2.Name = "ck2"
        Me.ck2.Size = New System.Drawing.Size(80, 19)
        Me.ck2.TabIndex = 587
        Me.ck2.Text = "Venta Prop"
        Me.ck2.UseVisualStyleBackColor = True
        '
        'ck3
        '
        Me.ck3.Location = New System.Drawing.Point(277, 550)
        Me.ck3.Name = "ck3"
        Me.ck3.Size = New System.Drawing.Size(69, 19)
        Me.ck3.TabIndex = 587
        Me.ck3.Text = "Regalías"
        Me.ck3.UseVisualStyleBackColor = True
        '
        'ck4
        '
        Me.ck4.Location = New System.Drawing.Point(349, 550)
        Me.ck4.Name = "ck4"
        Me.ck4.Size = New System.Drawing.Size(91, 19)
        Me.ck4.TabIndex = 587
        Me.ck4.Text = "Salarios/Jorn"
        Me.ck4.UseVisualStyleBackColor = True
        '
        'ck5
        '
        Me.ck5.Location = New System.Drawing.Point(440, 550)
        Me.ck5.Name = "ck5"
        Me.ck5.Size = New System.Drawing.Size(90, 19)
        Me.ck5.TabIndex = 587
        Me.ck5.Text = "Espectáculos"
        Me.ck5.UseVisualStyleBackColor = True
        '
        'ck6
        '
        Me.ck6.Location = New System.Drawing.Point(531, 550)
        Me.ck6.Name = "ck6"
        Me.ck6.Size = New System.Drawing.Size(81, 19)
        Me.ck6.TabIndex = 587
        Me.ck6.Text = "Int 1023.05"
        Me.ck6.UseVisualStyleBackColor = True
        '
        'ck7
        '
        Me.ck7.Location = New System.Drawing.Point(615, 550)
        Me.ck7.Name = "ck7"
        Me.ck7.Size = New System.Drawing.Size(88, 19)
        Me.ck7.TabIndex = 587
        Me.ck7.Text = "Int 1023.04"
        Me.ck7.UseVisualStyleBackColor = True
        '
        'ck8
        '
        Me.ck8.Location = New System.Drawing.Point(704, 550)
        Me.ck8.Name = "ck8"
        Me.ck8.Size = New System.Drawing.Size(74, 19)
        Me.ck8.TabIndex = 587
        Me.ck8.Text = "Plan Pens"
        Me.ck8.UseVisualStyleBackColor = True
        '
        'ck9
        '
        Me.ck9.Location = New System.Drawing.Point(781, 550)
        Me.ck9.Name = "ck9"
        Me.ck9.Size = New System.Drawing.Size(110, 19)
        Me.ck9.TabIndex = 587
        Me.ck9.Text = "Equipo Deportes"
        Me.ck9.UseVisualStyleBackColor = True
        '
        'ck17
        '
        Me.ck17.Location = New System.Drawing.Point(746, 570)
        Me.ck17.Name = "ck17"
        Me.ck17.Size = New System.Drawing.Size(136, 19)
        Me.ck17.TabIndex = 587
        Me.ck17.Text = "Herramientas Virt y Tec"
        Me.ck17.UseVisualStyleBackColor = True
        '
        'ck16
        '
        Me.ck16.Location = New System.Drawing.Point(638, 570)
        Me.ck16.Name = "ck16"
        Me.ck16.Size = New System.Drawing.Size(102, 19)
        Me.ck16.TabIndex = 587
        Me.ck16.Text = "Otros Intereses"
        Me.ck16.UseVisualStyleBackColor = True
        '
        'ck15
        '
        Me.ck15.Location = New System.Drawing.Point(562, 570)
        Me.ck15.Name = "ck15"
        Me.ck15.Size = New System.Drawing.Size(71, 19)
        Me.ck15.TabIndex = 587
        Me.ck15.Text = "Anuncios"
        Me.ck15.UseVisualStyleBackColor = True
        '
        'ck12
        '
        Me.ck12.Location = New System.Drawing.Point(293, 570)
        Me.ck12.Name = "ck12"
        Me.ck12.Size = New System.Drawing.Size(98, 19)
        Me.ck12.TabIndex = 587
        Me.ck12.Text = "Div 1062.08"
        Me.ck12.UseVisualStyleBackColor = True
        '
        'ck14
        '
        Me.ck14.Location = New System.Drawing.Point(477, 570)
        Me.ck14.Name = "ck14"
        Me.ck14.Size = New System.Drawing.Size(89, 19)
        Me.ck14.TabIndex = 587
        Me.ck14.Text = "Telecomu"
        Me.ck14.UseVisualStyleBackColor = True
        '
        'ck11
        '
        Me.ck11.Location = New System.Drawing.Point(192, 570)
        Me.ck11.Name = "ck11"
        Me.ck11.Size = New System.Drawing.Size(98, 19)
        Me.ck11.TabIndex = 587
        Me.ck11.Text = "Div 1062.11"
        Me.ck11.UseVisualStyleBackColor = True
        '
        'ck13
        '
        Me.ck13.Location = New System.Drawing.Point(392, 570)
        Me.ck13.Name = "ck13"
        Me.ck13.Size = New System.Drawing.Size(87, 19)
        Me.ck13.TabIndex = 587
        Me.ck13.Text = "Prima Seg"
        Me.ck13.UseVisualStyleBackColor = True
        '
        'ck10
        '
        Me.ck10.Location = New System.Drawing.Point(89, 570)
        Me.ck10.Name = "ck10"
        Me.ck10.Size = New System.Drawing.Size(98, 19)
        Me.ck10.TabIndex = 587
        Me.ck10.Text = "Div 1023.25"
        Me.ck10.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label5.Location = New System.Drawing.Point(476, 595)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(406, 15)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Puede sortear los Totales presionando en el nombre de la columna deseada."
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Brown
        Me.Label4.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label4.Location = New System.Drawing.Point(30, 591)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(396, 30)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Shift + Click en el selector de líneas para resumir más de una línea." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Puede escoger cualquier fecha sin orden específico" & _
    ")"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ug2
        '
        Appearance9.BackColor = System.Drawing.Color.Transparent
        Me.ug2.DisplayLayout.Appearance = Appearance9
        Me.ug2.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Appearance10.ForeColor = System.Drawing.Color.Black
        Me.ug2.DisplayLayout.CaptionAppearance = Appearance10
        Me.ug2.DisplayLayout.DefaultSelectedBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ug2.DisplayLayout.MaxColScrollRegions = 1
        Me.ug2.DisplayLayout.MaxRowScrollRegions = 1
        Appearance11.BackColor = System.Drawing.Color.Transparent
        Me.ug2.DisplayLayout.Override.CardAreaAppearance = Appearance11
        Me.ug2.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.CellSelect
        Appearance12.BackColor = System.Drawing.Color.FromArgb(CType(CType(179, Byte), Integer), CType(CType(203, Byte), Integer), CType(CType(236, Byte), Integer))
        Appearance12.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(150, Byte), Integer))
        Appearance12.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance12.FontData.BoldAsString = "True"
        Appearance12.FontData.Name = "Arial"
        Appearance12.FontData.SizeInPoints = 10.0!
        Appearance12.ForeColor = System.Drawing.Color.Black
        Appearance12.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ug2.DisplayLayout.Override.HeaderAppearance = Appearance12
        Me.ug2.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Appearance13.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(214, Byte), Integer))
        Appearance13.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(150, Byte), Integer))
        Appearance13.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Me.ug2.DisplayLayout.Override.RowSelectorAppearance = Appearance13
        Appearance14.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(148, Byte), Integer))
        Appearance14.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(149, Byte), Integer), CType(CType(21, Byte), Integer))
        Appearance14.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Me.ug2.DisplayLayout.Override.SelectedRowAppearance = Appearance14
        Me.ug2.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ug2.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ug2.Location = New System.Drawing.Point(6, 470)
        Me.ug2.Name = "ug2"
        Me.ug2.Size = New System.Drawing.Size(1105, 63)
        Me.ug2.TabIndex = 590
        Me.ug2.TabStop = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1.Location = New System.Drawing.Point(220, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 15)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Año"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ub2
        '
        Appearance15.BackColor = System.Drawing.Color.MediumAquamarine
        Appearance15.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance15.BackColorDisabled = System.Drawing.Color.DarkGray
        Appearance15.BackGradientAlignment = Infragistics.Win.GradientAlignment.Client
        Appearance15.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub2.Appearance = Appearance15
        Me.ub2.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista
        Me.ub2.Location = New System.Drawing.Point(944, 587)
        Me.ub2.Name = "ub2"
        Me.ub2.Size = New System.Drawing.Size(104, 30)
        Me.ub2.TabIndex = 591
        Me.ub2.TabStop = False
        Me.ub2.Text = "Pantalla Principal"
        Me.ub2.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub2.WrapText = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.LightGreen
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.Panel2)
        Me.Panel4.Controls.Add(Me.UltraButton3)
        Me.Panel4.Controls.Add(Me.UltraButton4)
        Me.Panel4.Location = New System.Drawing.Point(1082, 12)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(414, 608)
        Me.Panel4.TabIndex = 617
        Me.Panel4.Visible = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Khaki
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.Controls.Add(Me.tbTrans)
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Controls.Add(Me.ComboBox2)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.lbCta4)
        Me.Panel2.Controls.Add(Me.lbCta3)
        Me.Panel2.Controls.Add(Me.lbCta2)
        Me.Panel2.Controls.Add(Me.lbCta1)
        Me.Panel2.Controls.Add(Me.Label21)
        Me.Panel2.Controls.Add(Me.Label19)
        Me.Panel2.Controls.Add(Me.Label18)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.lbAj13)
        Me.Panel2.Controls.Add(Me.lbAj12)
        Me.Panel2.Controls.Add(Me.Label15)
        Me.Panel2.Controls.Add(Me.lbAj11)
        Me.Panel2.Controls.Add(Me.lbAj09)
        Me.Panel2.Controls.Add(Me.lbAj05)
        Me.Panel2.Controls.Add(Me.lbAj10)
        Me.Panel2.Controls.Add(Me.lbAj08)
        Me.Panel2.Controls.Add(Me.lbAj04)
        Me.Panel2.Controls.Add(Me.lbAj07)
        Me.Panel2.Controls.Add(Me.lbAj02)
        Me.Panel2.Controls.Add(Me.lbAj03)
        Me.Panel2.Controls.Add(Me.lbAj06)
        Me.Panel2.Controls.Add(Me.lbAj14)
        Me.Panel2.Controls.Add(Me.lbAj01)
        Me.Panel2.Controls.Add(Me.Label16)
        Me.Panel2.Controls.Add(Me.Label24)
        Me.Panel2.Controls.Add(Me.Label17)
        Me.Panel2.Controls.Add(Me.Label25)
        Me.Panel2.Location = New System.Drawing.Point(5, 6)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(402, 595)
        Me.Panel2.TabIndex = 598
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(89, 203)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(208, 18)
        Me.Label9.TabIndex = 612
        Me.Label9.Text = "Salarios y Sueldos: $"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(141, 494)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(156, 18)
        Me.Label14.TabIndex = 612
        Me.Label14.Text = "Total Neto: $"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbTrans
        '
        Me.tbTrans.Location = New System.Drawing.Point(261, 523)
        Me.tbTrans.Name = "tbTrans"
        Me.tbTrans.Size = New System.Drawing.Size(87, 20)
        Me.tbTrans.TabIndex = 613
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(209, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(199, Byte), Integer))
        Me.Panel3.Controls.Add(Me.ub7)
        Me.Panel3.Controls.Add(Me.ub6)
        Me.Panel3.Controls.Add(Me.ProgressBar2)
        Me.Panel3.Location = New System.Drawing.Point(2, 550)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(398, 40)
        Me.Panel3.TabIndex = 585
        '
        'ub7
        '
        Appearance16.BackColor = System.Drawing.Color.LimeGreen
        Appearance16.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance16.BackGradientAlignment = Infragistics.Win.GradientAlignment.Client
        Appearance16.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub7.Appearance = Appearance16
        Me.ub7.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista
        Appearance17.BackColorDisabled = System.Drawing.Color.Silver
        Appearance17.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance17.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance17.BackHatchStyle = Infragistics.Win.BackHatchStyle.Horizontal
        Me.ub7.HotTrackAppearance = Appearance17
        Me.ub7.Location = New System.Drawing.Point(332, 5)
        Me.ub7.Name = "ub7"
        Me.ub7.Size = New System.Drawing.Size(57, 30)
        Me.ub7.TabIndex = 607
        Me.ub7.TabStop = False
        Me.ub7.Text = "Cerrar"
        Me.ub7.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        '
        'ub6
        '
        Appearance18.BackColor = System.Drawing.Color.Gold
        Appearance18.BackColor2 = System.Drawing.Color.Yellow
        Appearance18.BackColorDisabled = System.Drawing.Color.Silver
        Appearance18.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance18.BackGradientAlignment = Infragistics.Win.GradientAlignment.Client
        Appearance18.BackGradientStyle = CType(24, Infragistics.Win.GradientStyle)
        Appearance18.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub6.Appearance = Appearance18
        Me.ub6.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista
        Appearance19.BackColorDisabled = System.Drawing.Color.Silver
        Appearance19.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance19.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance19.BackHatchStyle = Infragistics.Win.BackHatchStyle.Horizontal
        Me.ub6.HotTrackAppearance = Appearance19
        Me.ub6.Location = New System.Drawing.Point(264, 5)
        Me.ub6.Name = "ub6"
        Me.ub6.Size = New System.Drawing.Size(66, 30)
        Me.ub6.TabIndex = 582
        Me.ub6.TabStop = False
        Me.ub6.Text = "Exportar"
        Me.ub6.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub6.WrapText = False
        '
        'ProgressBar2
        '
        Me.ProgressBar2.BackColor = System.Drawing.Color.Wheat
        Me.ProgressBar2.Location = New System.Drawing.Point(7, 11)
        Me.ProgressBar2.Name = "ProgressBar2"
        Me.ProgressBar2.Size = New System.Drawing.Size(253, 16)
        Me.ProgressBar2.TabIndex = 613
        Me.ProgressBar2.Visible = False
        '
        'ComboBox2
        '
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(8, 95)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(385, 21)
        Me.ComboBox2.TabIndex = 586
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(64, 275)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(219, 18)
        Me.Label12.TabIndex = 612
        Me.Label12.Text = "Seg Incapacidad Retenido:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbCta4
        '
        Me.lbCta4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCta4.Location = New System.Drawing.Point(75, 395)
        Me.lbCta4.Name = "lbCta4"
        Me.lbCta4.Size = New System.Drawing.Size(208, 18)
        Me.lbCta4.TabIndex = 612
        Me.lbCta4.Text = "Plan Cualificado:"
        Me.lbCta4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbCta3
        '
        Me.lbCta3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCta3.Location = New System.Drawing.Point(75, 371)
        Me.lbCta3.Name = "lbCta3"
        Me.lbCta3.Size = New System.Drawing.Size(208, 18)
        Me.lbCta3.TabIndex = 612
        Me.lbCta3.Text = "Fondo del Retiro:"
        Me.lbCta3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbCta2
        '
        Me.lbCta2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCta2.Location = New System.Drawing.Point(75, 347)
        Me.lbCta2.Name = "lbCta2"
        Me.lbCta2.Size = New System.Drawing.Size(208, 18)
        Me.lbCta2.TabIndex = 612
        Me.lbCta2.Text = "Deducción Fija:"
        Me.lbCta2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbCta1
        '
        Me.lbCta1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCta1.Location = New System.Drawing.Point(75, 323)
        Me.lbCta1.Name = "lbCta1"
        Me.lbCta1.Size = New System.Drawing.Size(208, 18)
        Me.lbCta1.TabIndex = 612
        Me.lbCta1.Text = "Deducción Adicional:"
        Me.lbCta1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(6, 468)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(277, 18)
        Me.Label21.TabIndex = 612
        Me.Label21.Text = "Gastos Reembolsables (se suma):"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(34, 444)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(249, 18)
        Me.Label19.TabIndex = 612
        Me.Label19.Text = "Pago No Tributable (se suma):"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(75, 420)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(208, 18)
        Me.Label18.TabIndex = 612
        Me.Label18.Text = "Otras Deducciones:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(75, 299)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(208, 18)
        Me.Label13.TabIndex = 612
        Me.Label13.Text = "Seguro Choferil Retenido:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(75, 251)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(208, 18)
        Me.Label11.TabIndex = 612
        Me.Label11.Text = "Income Tax Retenido:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbAj13
        '
        Me.lbAj13.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbAj13.Location = New System.Drawing.Point(288, 468)
        Me.lbAj13.Name = "lbAj13"
        Me.lbAj13.Size = New System.Drawing.Size(100, 18)
        Me.lbAj13.TabIndex = 612
        Me.lbAj13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbAj12
        '
        Me.lbAj12.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbAj12.Location = New System.Drawing.Point(288, 444)
        Me.lbAj12.Name = "lbAj12"
        Me.lbAj12.Size = New System.Drawing.Size(100, 18)
        Me.lbAj12.TabIndex = 612
        Me.lbAj12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(75, 227)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(208, 18)
        Me.Label15.TabIndex = 612
        Me.Label15.Text = "Seguro Social Retenido:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbAj11
        '
        Me.lbAj11.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbAj11.Location = New System.Drawing.Point(288, 420)
        Me.lbAj11.Name = "lbAj11"
        Me.lbAj11.Size = New System.Drawing.Size(100, 18)
        Me.lbAj11.TabIndex = 612
        Me.lbAj11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbAj09
        '
        Me.lbAj09.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbAj09.Location = New System.Drawing.Point(288, 371)
        Me.lbAj09.Name = "lbAj09"
        Me.lbAj09.Size = New System.Drawing.Size(100, 18)
        Me.lbAj09.TabIndex = 612
        Me.lbAj09.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbAj05
        '
        Me.lbAj05.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbAj05.Location = New System.Drawing.Point(288, 275)
        Me.lbAj05.Name = "lbAj05"
        Me.lbAj05.Size = New System.Drawing.Size(100, 18)
        Me.lbAj05.TabIndex = 612
        Me.lbAj05.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbAj10
        '
        Me.lbAj10.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbAj10.Location = New System.Drawing.Point(288, 395)
        Me.lbAj10.Name = "lbAj10"
        Me.lbAj10.Size = New System.Drawing.Size(100, 18)
        Me.lbAj10.TabIndex = 612
        Me.lbAj10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbAj08
        '
        Me.lbAj08.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbAj08.Location = New System.Drawing.Point(288, 347)
        Me.lbAj08.Name = "lbAj08"
        Me.lbAj08.Size = New System.Drawing.Size(100, 18)
        Me.lbAj08.TabIndex = 612
        Me.lbAj08.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbAj04
        '
        Me.lbAj04.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbAj04.Location = New System.Drawing.Point(288, 251)
        Me.lbAj04.Name = "lbAj04"
        Me.lbAj04.Size = New System.Drawing.Size(100, 18)
        Me.lbAj04.TabIndex = 612
        Me.lbAj04.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbAj07
        '
        Me.lbAj07.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbAj07.Location = New System.Drawing.Point(288, 323)
        Me.lbAj07.Name = "lbAj07"
        Me.lbAj07.Size = New System.Drawing.Size(100, 18)
        Me.lbAj07.TabIndex = 612
        Me.lbAj07.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbAj02
        '
        Me.lbAj02.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbAj02.Location = New System.Drawing.Point(288, 203)
        Me.lbAj02.Name = "lbAj02"
        Me.lbAj02.Size = New System.Drawing.Size(100, 18)
        Me.lbAj02.TabIndex = 612
        Me.lbAj02.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbAj03
        '
        Me.lbAj03.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbAj03.Location = New System.Drawing.Point(288, 227)
        Me.lbAj03.Name = "lbAj03"
        Me.lbAj03.Size = New System.Drawing.Size(100, 18)
        Me.lbAj03.TabIndex = 612
        Me.lbAj03.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbAj06
        '
        Me.lbAj06.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbAj06.Location = New System.Drawing.Point(288, 299)
        Me.lbAj06.Name = "lbAj06"
        Me.lbAj06.Size = New System.Drawing.Size(100, 18)
        Me.lbAj06.TabIndex = 612
        Me.lbAj06.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbAj14
        '
        Me.lbAj14.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbAj14.Location = New System.Drawing.Point(288, 494)
        Me.lbAj14.Name = "lbAj14"
        Me.lbAj14.Size = New System.Drawing.Size(100, 18)
        Me.lbAj14.TabIndex = 612
        Me.lbAj14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbAj01
        '
        Me.lbAj01.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbAj01.Location = New System.Drawing.Point(288, 179)
        Me.lbAj01.Name = "lbAj01"
        Me.lbAj01.Size = New System.Drawing.Size(100, 18)
        Me.lbAj01.TabIndex = 612
        Me.lbAj01.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(75, 179)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(208, 18)
        Me.Label16.TabIndex = 612
        Me.Label16.Text = "Fecha del Ajuste:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(9, 524)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(254, 18)
        Me.Label24.TabIndex = 612
        Me.Label24.Text = "Número Transacción (adic): N"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.FromArgb(CType(CType(209, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(199, Byte), Integer))
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label17.Location = New System.Drawing.Point(2, 126)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(398, 33)
        Me.Label17.TabIndex = 9
        Me.Label17.Text = "El ajuste es el siguiente:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.FromArgb(CType(CType(209, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(199, Byte), Integer))
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label25.Location = New System.Drawing.Point(2, 4)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(398, 83)
        Me.Label25.TabIndex = 9
        Me.Label25.Text = "Escoja la cuenta de Banco para el siguiente ajuste, o presione Exportar para util" & _
    "izar la que aparece aquí abajo:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'UltraButton3
        '
        Appearance20.BackColor = System.Drawing.Color.LimeGreen
        Appearance20.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance20.BackGradientAlignment = Infragistics.Win.GradientAlignment.Client
        Appearance20.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.UltraButton3.Appearance = Appearance20
        Me.UltraButton3.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista
        Me.UltraButton3.Location = New System.Drawing.Point(456, 515)
        Me.UltraButton3.Name = "UltraButton3"
        Me.UltraButton3.Size = New System.Drawing.Size(51, 29)
        Me.UltraButton3.TabIndex = 583
        Me.UltraButton3.TabStop = False
        Me.UltraButton3.Text = "Salir"
        Me.UltraButton3.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraButton3.WrapText = False
        '
        'UltraButton4
        '
        Appearance21.BackColor = System.Drawing.Color.LimeGreen
        Appearance21.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance21.BackGradientAlignment = Infragistics.Win.GradientAlignment.Client
        Appearance21.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.UltraButton4.Appearance = Appearance21
        Me.UltraButton4.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista
        Me.UltraButton4.Location = New System.Drawing.Point(512, 515)
        Me.UltraButton4.Name = "UltraButton4"
        Me.UltraButton4.Size = New System.Drawing.Size(71, 29)
        Me.UltraButton4.TabIndex = 583
        Me.UltraButton4.TabStop = False
        Me.UltraButton4.Text = "Imprimir"
        Me.UltraButton4.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraButton4.WrapText = False
        '
        'ck18
        '
        Me.ck18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ck18.Location = New System.Drawing.Point(611, 14)
        Me.ck18.Name = "ck18"
        Me.ck18.Size = New System.Drawing.Size(277, 19)
        Me.ck18.TabIndex = 587
        Me.ck18.Text = "Mostrar todo desde el año escogido"
        Me.ck18.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'MostarTotPagosFec
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(196, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.CausesValidation = False
        Me.ClientSize = New System.Drawing.Size(1114, 632)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Label6)
        Me.Controls.Add(Me.ck17)
        Me.Controls.Add(Me.ub2)
        Me.Controls.Add(Me.ck16)
        Me.Controls.Add(Me.ug2)
        Me.Controls.Add(Me.ck15)
        Me.Controls.Add(Me.ck12)
        Me.Controls.Add(Me.ug1)
        Me.Controls.Add(Me.ck14)
        Me.Controls.Add(Me.ub1)
        Me.Controls.Add(Me.ck11)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.ck13)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.ck10)
        Me.Controls.Add(PictureBox2)
        Me.Controls.Add(Me.ck1)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.ck4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ck3)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ck6)
        Me.Controls.Add(Me.ck7)
        Me.Controls.Add(Me.ck8)
        Me.Controls.Add(Me.ck2)
        Me.Controls.Add(Label7)
        Me.Controls.Add(Me.ck5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ck18)
        Me.Controls.Add(Me.ck9)
        Me.Controls.Add(Me.Label5)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "MostarTotPagosFec"
        Me.ShowInTaskbar = False
        Me.Text = "MostarTotPagosFec"
        CType(PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ug1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ug2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
