Partial Class Informes
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim PictureBox2 As System.Windows.Forms.PictureBox
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Informes))
        Dim Label6 As System.Windows.Forms.Label
        Dim Label7 As System.Windows.Forms.Label
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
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
        Me.Panel1 = New System.Windows.Forms.Panel()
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
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.rb01 = New System.Windows.Forms.RadioButton()
        Me.rb02 = New System.Windows.Forms.RadioButton()
        Me.rb03 = New System.Windows.Forms.RadioButton()
        Me.rb04 = New System.Windows.Forms.RadioButton()
        Me.rb05 = New System.Windows.Forms.RadioButton()
        Me.rb06 = New System.Windows.Forms.RadioButton()
        Me.rb07 = New System.Windows.Forms.RadioButton()
        Me.rb08 = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        PictureBox2 = New System.Windows.Forms.PictureBox()
        Label6 = New System.Windows.Forms.Label()
        Label7 = New System.Windows.Forms.Label()
        CType(PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ug1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.ug2, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Label6.Location = New System.Drawing.Point(9, 52)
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
        Label7.Location = New System.Drawing.Point(401, 56)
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
        Me.Label10.Size = New System.Drawing.Size(119, 28)
        Me.Label10.TabIndex = 22
        Me.Label10.Text = "Informes"
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.MediumSlateBlue
        Me.Label38.Location = New System.Drawing.Point(3, 49)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(1049, 7)
        Me.Label38.TabIndex = 569
        '
        'ReSize1
        '
        Me.ReSize1.About = Nothing
        Me.ReSize1.AutoCenterFormOnLoad = False
        Me.ReSize1.Enabled = False
        Me.ReSize1.HostContainer = Me
        Me.ReSize1.InitialHostContainerHeight = 632.0R
        Me.ReSize1.InitialHostContainerWidth = 1058.0R
        Me.ReSize1.Tag = Nothing
        '
        'ub1
        '
        Appearance1.BackColor = System.Drawing.Color.Gold
        Appearance1.BackColor2 = System.Drawing.Color.Yellow
        Appearance1.BackColorDisabled = System.Drawing.Color.Silver
        Appearance1.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance1.BackGradientAlignment = Infragistics.Win.GradientAlignment.Form
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.PlaformSkinGlass
        Appearance1.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub1.Appearance = Appearance1
        Me.ub1.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista
        Appearance2.BackColorDisabled = System.Drawing.Color.Silver
        Appearance2.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance2.BackHatchStyle = Infragistics.Win.BackHatchStyle.Horizontal
        Me.ub1.HotTrackAppearance = Appearance2
        Me.ub1.Location = New System.Drawing.Point(942, 533)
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
        Appearance7.BackColor = System.Drawing.Color.Transparent
        Me.ug1.DisplayLayout.Appearance = Appearance7
        Me.ug1.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Appearance8.ForeColor = System.Drawing.Color.Black
        Me.ug1.DisplayLayout.CaptionAppearance = Appearance8
        Me.ug1.DisplayLayout.DefaultSelectedBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ug1.DisplayLayout.MaxColScrollRegions = 1
        Me.ug1.DisplayLayout.MaxRowScrollRegions = 1
        Appearance9.BackColor = System.Drawing.Color.Transparent
        Me.ug1.DisplayLayout.Override.CardAreaAppearance = Appearance9
        Me.ug1.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance10.BackColor = System.Drawing.Color.FromArgb(CType(CType(179, Byte), Integer), CType(CType(203, Byte), Integer), CType(CType(236, Byte), Integer))
        Appearance10.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(150, Byte), Integer))
        Appearance10.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Appearance10.FontData.BoldAsString = "True"
        Appearance10.FontData.Name = "Arial"
        Appearance10.FontData.SizeInPoints = 10.0!
        Appearance10.ForeColor = System.Drawing.Color.Black
        Appearance10.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ug1.DisplayLayout.Override.HeaderAppearance = Appearance10
        Me.ug1.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortSingle
        Appearance11.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(214, Byte), Integer))
        Appearance11.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(150, Byte), Integer))
        Appearance11.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ug1.DisplayLayout.Override.RowSelectorAppearance = Appearance11
        Appearance12.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(148, Byte), Integer))
        Appearance12.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(149, Byte), Integer), CType(CType(21, Byte), Integer))
        Appearance12.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance12.FontData.BoldAsString = "True"
        Appearance12.ForeColor = System.Drawing.Color.Black
        Me.ug1.DisplayLayout.Override.SelectedRowAppearance = Appearance12
        Me.ug1.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ug1.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ug1.Location = New System.Drawing.Point(7, 61)
        Me.ug1.Name = "ug1"
        Me.ug1.Size = New System.Drawing.Size(1047, 367)
        Me.ug1.TabIndex = 0
        Me.ug1.TabStop = False
        Me.ug1.Visible = False
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(209, 14)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(46, 21)
        Me.ComboBox1.TabIndex = 586
        '
        'ck1
        '
        Me.ck1.Location = New System.Drawing.Point(80, 13)
        Me.ck1.Name = "ck1"
        Me.ck1.Size = New System.Drawing.Size(98, 19)
        Me.ck1.TabIndex = 587
        Me.ck1.Text = "Indenmización"
        Me.ck1.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(1, 4)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(71, 32)
        Me.Label3.TabIndex = 588
        Me.Label3.Text = "Añadir Max 3 Col"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ck2
        '
        Me.ck2.Location = New System.Drawing.Point(182, 13)
        Me.ck2.Name = "ck2"
        Me.ck2.Size = New System.Drawing.Size(80, 19)
        Me.ck2.TabIndex = 587
        Me.ck2.Text = "Venta Prop"
        Me.ck2.UseVisualStyleBackColor = True
        '
        'ck3
        '
        Me.ck3.Location = New System.Drawing.Point(269, 13)
        Me.ck3.Name = "ck3"
        Me.ck3.Size = New System.Drawing.Size(69, 19)
        Me.ck3.TabIndex = 587
        Me.ck3.Text = "Regalías"
        Me.ck3.UseVisualStyleBackColor = True
        '
        'ck4
        '
        Me.ck4.Location = New System.Drawing.Point(343, 13)
        Me.ck4.Name = "ck4"
        Me.ck4.Size = New System.Drawing.Size(91, 19)
        Me.ck4.TabIndex = 587
        Me.ck4.Text = "Salarios/Jorn"
        Me.ck4.UseVisualStyleBackColor = True
        '
        'ck5
        '
        Me.ck5.Location = New System.Drawing.Point(436, 13)
        Me.ck5.Name = "ck5"
        Me.ck5.Size = New System.Drawing.Size(90, 19)
        Me.ck5.TabIndex = 587
        Me.ck5.Text = "Espectáculos"
        Me.ck5.UseVisualStyleBackColor = True
        '
        'ck6
        '
        Me.ck6.Location = New System.Drawing.Point(531, 13)
        Me.ck6.Name = "ck6"
        Me.ck6.Size = New System.Drawing.Size(81, 19)
        Me.ck6.TabIndex = 587
        Me.ck6.Text = "Int 1023.05"
        Me.ck6.UseVisualStyleBackColor = True
        '
        'ck7
        '
        Me.ck7.Location = New System.Drawing.Point(618, 13)
        Me.ck7.Name = "ck7"
        Me.ck7.Size = New System.Drawing.Size(88, 19)
        Me.ck7.TabIndex = 587
        Me.ck7.Text = "Int 1023.04"
        Me.ck7.UseVisualStyleBackColor = True
        '
        'ck8
        '
        Me.ck8.Location = New System.Drawing.Point(707, 13)
        Me.ck8.Name = "ck8"
        Me.ck8.Size = New System.Drawing.Size(74, 19)
        Me.ck8.TabIndex = 587
        Me.ck8.Text = "Plan Pens"
        Me.ck8.UseVisualStyleBackColor = True
        '
        'ck9
        '
        Me.ck9.Location = New System.Drawing.Point(788, 13)
        Me.ck9.Name = "ck9"
        Me.ck9.Size = New System.Drawing.Size(110, 19)
        Me.ck9.TabIndex = 587
        Me.ck9.Text = "Equipo Deportes"
        Me.ck9.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ck17)
        Me.Panel1.Controls.Add(Me.ck16)
        Me.Panel1.Controls.Add(Me.ck15)
        Me.Panel1.Controls.Add(Me.ck12)
        Me.Panel1.Controls.Add(Me.ck14)
        Me.Panel1.Controls.Add(Me.ck11)
        Me.Panel1.Controls.Add(Me.ck13)
        Me.Panel1.Controls.Add(Me.ck10)
        Me.Panel1.Controls.Add(Me.ck1)
        Me.Panel1.Controls.Add(Me.ck4)
        Me.Panel1.Controls.Add(Me.ck3)
        Me.Panel1.Controls.Add(Me.ck6)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.ck2)
        Me.Panel1.Controls.Add(Me.ck5)
        Me.Panel1.Controls.Add(Me.ck9)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Label7)
        Me.Panel1.Controls.Add(Label6)
        Me.Panel1.Controls.Add(Me.ck8)
        Me.Panel1.Controls.Add(Me.ck7)
        Me.Panel1.Location = New System.Drawing.Point(12, 510)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(916, 88)
        Me.Panel1.TabIndex = 589
        Me.Panel1.Visible = False
        '
        'ck17
        '
        Me.ck17.Location = New System.Drawing.Point(754, 33)
        Me.ck17.Name = "ck17"
        Me.ck17.Size = New System.Drawing.Size(136, 19)
        Me.ck17.TabIndex = 587
        Me.ck17.Text = "Herramientas Virt y Tec"
        Me.ck17.UseVisualStyleBackColor = True
        '
        'ck16
        '
        Me.ck16.Location = New System.Drawing.Point(646, 33)
        Me.ck16.Name = "ck16"
        Me.ck16.Size = New System.Drawing.Size(102, 19)
        Me.ck16.TabIndex = 587
        Me.ck16.Text = "Otros Intereses"
        Me.ck16.UseVisualStyleBackColor = True
        '
        'ck15
        '
        Me.ck15.Location = New System.Drawing.Point(570, 33)
        Me.ck15.Name = "ck15"
        Me.ck15.Size = New System.Drawing.Size(71, 19)
        Me.ck15.TabIndex = 587
        Me.ck15.Text = "Anuncios"
        Me.ck15.UseVisualStyleBackColor = True
        '
        'ck12
        '
        Me.ck12.Location = New System.Drawing.Point(301, 33)
        Me.ck12.Name = "ck12"
        Me.ck12.Size = New System.Drawing.Size(98, 19)
        Me.ck12.TabIndex = 587
        Me.ck12.Text = "Div 1062.08"
        Me.ck12.UseVisualStyleBackColor = True
        '
        'ck14
        '
        Me.ck14.Location = New System.Drawing.Point(485, 33)
        Me.ck14.Name = "ck14"
        Me.ck14.Size = New System.Drawing.Size(89, 19)
        Me.ck14.TabIndex = 587
        Me.ck14.Text = "Telecomu"
        Me.ck14.UseVisualStyleBackColor = True
        '
        'ck11
        '
        Me.ck11.Location = New System.Drawing.Point(200, 33)
        Me.ck11.Name = "ck11"
        Me.ck11.Size = New System.Drawing.Size(98, 19)
        Me.ck11.TabIndex = 587
        Me.ck11.Text = "Div 1062.11"
        Me.ck11.UseVisualStyleBackColor = True
        '
        'ck13
        '
        Me.ck13.Location = New System.Drawing.Point(400, 33)
        Me.ck13.Name = "ck13"
        Me.ck13.Size = New System.Drawing.Size(87, 19)
        Me.ck13.TabIndex = 587
        Me.ck13.Text = "Prima Seg"
        Me.ck13.UseVisualStyleBackColor = True
        '
        'ck10
        '
        Me.ck10.Location = New System.Drawing.Point(97, 33)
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
        Me.Label5.Location = New System.Drawing.Point(415, 58)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(422, 15)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Puede sortear las columnas presionando en el nombre de cada una."
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label4.Location = New System.Drawing.Point(22, 54)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(373, 30)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Shift + Click en el selector de líneas para resumir más de una línea" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Puede escoger cualquier" & _
    " fecha sin orden específico)"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ug2
        '
        Appearance13.BackColor = System.Drawing.Color.Transparent
        Me.ug2.DisplayLayout.Appearance = Appearance13
        Me.ug2.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Appearance3.ForeColor = System.Drawing.Color.Black
        Me.ug2.DisplayLayout.CaptionAppearance = Appearance3
        Me.ug2.DisplayLayout.DefaultSelectedBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ug2.DisplayLayout.MaxColScrollRegions = 1
        Me.ug2.DisplayLayout.MaxRowScrollRegions = 1
        Appearance4.BackColor = System.Drawing.Color.Transparent
        Me.ug2.DisplayLayout.Override.CardAreaAppearance = Appearance4
        Me.ug2.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance5.BackColor = System.Drawing.Color.FromArgb(CType(CType(179, Byte), Integer), CType(CType(203, Byte), Integer), CType(CType(236, Byte), Integer))
        Appearance5.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(150, Byte), Integer))
        Appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Appearance5.FontData.BoldAsString = "True"
        Appearance5.FontData.Name = "Arial"
        Appearance5.FontData.SizeInPoints = 10.0!
        Appearance5.ForeColor = System.Drawing.Color.Black
        Appearance5.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ug2.DisplayLayout.Override.HeaderAppearance = Appearance5
        Me.ug2.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortSingle
        Appearance6.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(214, Byte), Integer))
        Appearance6.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(150, Byte), Integer))
        Appearance6.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ug2.DisplayLayout.Override.RowSelectorAppearance = Appearance6
        Appearance14.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(148, Byte), Integer))
        Appearance14.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(149, Byte), Integer), CType(CType(21, Byte), Integer))
        Appearance14.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ug2.DisplayLayout.Override.SelectedRowAppearance = Appearance14
        Me.ug2.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ug2.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ug2.Location = New System.Drawing.Point(6, 431)
        Me.ug2.Name = "ug2"
        Me.ug2.Size = New System.Drawing.Size(1047, 63)
        Me.ug2.TabIndex = 590
        Me.ug2.TabStop = False
        Me.ug2.Visible = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1.Location = New System.Drawing.Point(177, 17)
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
        Appearance15.BackGradientAlignment = Infragistics.Win.GradientAlignment.Form
        Appearance15.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub2.Appearance = Appearance15
        Me.ub2.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista
        Me.ub2.Location = New System.Drawing.Point(942, 565)
        Me.ub2.Name = "ub2"
        Me.ub2.Size = New System.Drawing.Size(104, 30)
        Me.ub2.TabIndex = 591
        Me.ub2.TabStop = False
        Me.ub2.Text = "Pantalla Principal"
        Me.ub2.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub2.WrapText = False
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'rb01
        '
        Me.rb01.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rb01.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb01.Location = New System.Drawing.Point(244, 7)
        Me.rb01.Name = "rb01"
        Me.rb01.Size = New System.Drawing.Size(146, 18)
        Me.rb01.TabIndex = 592
        Me.rb01.TabStop = True
        Me.rb01.Text = "Cheques de Pagos"
        Me.rb01.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rb01.UseVisualStyleBackColor = True
        '
        'rb02
        '
        Me.rb02.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rb02.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb02.Location = New System.Drawing.Point(244, 25)
        Me.rb02.Name = "rb02"
        Me.rb02.Size = New System.Drawing.Size(146, 17)
        Me.rb02.TabIndex = 592
        Me.rb02.TabStop = True
        Me.rb02.Text = "Totales por Fechas"
        Me.rb02.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rb02.UseVisualStyleBackColor = True
        '
        'rb03
        '
        Me.rb03.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rb03.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb03.Location = New System.Drawing.Point(623, 8)
        Me.rb03.Name = "rb03"
        Me.rb03.Size = New System.Drawing.Size(175, 17)
        Me.rb03.TabIndex = 592
        Me.rb03.TabStop = True
        Me.rb03.Text = "Deducción Fija Departamento"
        Me.rb03.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rb03.UseVisualStyleBackColor = True
        '
        'rb04
        '
        Me.rb04.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rb04.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb04.Location = New System.Drawing.Point(623, 25)
        Me.rb04.Name = "rb04"
        Me.rb04.Size = New System.Drawing.Size(175, 17)
        Me.rb04.TabIndex = 592
        Me.rb04.TabStop = True
        Me.rb04.Text = "Deducción Fija Proyecto"
        Me.rb04.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rb04.UseVisualStyleBackColor = True
        '
        'rb05
        '
        Me.rb05.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rb05.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb05.Location = New System.Drawing.Point(811, 8)
        Me.rb05.Name = "rb05"
        Me.rb05.Size = New System.Drawing.Size(207, 17)
        Me.rb05.TabIndex = 592
        Me.rb05.TabStop = True
        Me.rb05.Text = "Pagos Adicionales por Departamento"
        Me.rb05.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rb05.UseVisualStyleBackColor = True
        '
        'rb06
        '
        Me.rb06.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rb06.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb06.Location = New System.Drawing.Point(811, 25)
        Me.rb06.Name = "rb06"
        Me.rb06.Size = New System.Drawing.Size(207, 17)
        Me.rb06.TabIndex = 592
        Me.rb06.TabStop = True
        Me.rb06.Text = "Pagos Adicionales por Proyecto"
        Me.rb06.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rb06.UseVisualStyleBackColor = True
        '
        'rb07
        '
        Me.rb07.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rb07.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb07.Location = New System.Drawing.Point(402, 8)
        Me.rb07.Name = "rb07"
        Me.rb07.Size = New System.Drawing.Size(206, 17)
        Me.rb07.TabIndex = 592
        Me.rb07.TabStop = True
        Me.rb07.Text = "Datos Generales por Contratado"
        Me.rb07.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rb07.UseVisualStyleBackColor = True
        '
        'rb08
        '
        Me.rb08.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rb08.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb08.Location = New System.Drawing.Point(402, 25)
        Me.rb08.Name = "rb08"
        Me.rb08.Size = New System.Drawing.Size(206, 17)
        Me.rb08.TabIndex = 592
        Me.rb08.TabStop = True
        Me.rb08.Text = "Horas Trabajadas por Contratados"
        Me.rb08.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rb08.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label2.Font = New System.Drawing.Font("MS Reference Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label2.Location = New System.Drawing.Point(337, 206)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(469, 102)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "ESCOJA EL INFORME DESEADO CON " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "UN CLICK DEL MOUSE"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Informes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(196, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.CausesValidation = False
        Me.ClientSize = New System.Drawing.Size(1058, 632)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.rb08)
        Me.Controls.Add(Me.rb06)
        Me.Controls.Add(Me.rb07)
        Me.Controls.Add(Me.rb05)
        Me.Controls.Add(Me.rb04)
        Me.Controls.Add(Me.rb03)
        Me.Controls.Add(Me.rb02)
        Me.Controls.Add(Me.rb01)
        Me.Controls.Add(Me.ub2)
        Me.Controls.Add(Me.ug2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ug1)
        Me.Controls.Add(Me.ub1)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(PictureBox2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label10)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "Informes"
        Me.ShowInTaskbar = False
        Me.Text = "Informes"
        CType(PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ug1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.ug2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
