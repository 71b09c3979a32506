Partial Class MostrandoPagos
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Label6 As System.Windows.Forms.Label
        Dim PictureBox2 As System.Windows.Forms.PictureBox
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MostrandoPagos))
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.Label10 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ub08 = New Infragistics.Win.Misc.UltraButton
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.lbExplic = New System.Windows.Forms.Label
        Me.ReSize1 = New LarcomAndYoung.Windows.Forms.ReSize(Me.components)
        Me.UltraGridBagLayoutPanel1 = New Infragistics.Win.Misc.UltraGridBagLayoutPanel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.ub07 = New Infragistics.Win.Misc.UltraButton
        Me.UltraGrid1 = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.ub01 = New Infragistics.Win.Misc.UltraButton
        Me.ub02 = New Infragistics.Win.Misc.UltraButton
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.UltraGrid2 = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.ub04 = New Infragistics.Win.Misc.UltraButton
        Me.ub05 = New Infragistics.Win.Misc.UltraButton
        Me.Label5 = New System.Windows.Forms.Label
        Me.ub06 = New Infragistics.Win.Misc.UltraButton
        Me.lbCant = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Label6 = New System.Windows.Forms.Label
        PictureBox2 = New System.Windows.Forms.PictureBox
        CType(PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.UltraGridBagLayoutPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.UltraGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.UltraGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label6
        '
        Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label6.ForeColor = System.Drawing.Color.Crimson
        Label6.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label6.Location = New System.Drawing.Point(315, 544)
        Label6.Name = "Label6"
        Label6.Size = New System.Drawing.Size(447, 15)
        Label6.TabIndex = 9
        Label6.Text = "Puede sortear por la columna deseada con un click en el encabezado"
        Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PictureBox2
        '
        PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        PictureBox2.Location = New System.Drawing.Point(14, 6)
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
        Me.Label10.Location = New System.Drawing.Point(57, 10)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(290, 26)
        Me.Label10.TabIndex = 22
        Me.Label10.Text = "Mostrar Pagos Trabajados"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ub08)
        Me.Panel1.Controls.Add(Me.ListBox1)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.lbExplic)
        Me.Panel1.Location = New System.Drawing.Point(7, 56)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1188, 593)
        Me.Panel1.TabIndex = 582
        '
        'ub08
        '
        Appearance1.BackColor = System.Drawing.Color.Gold
        Appearance1.BackColor2 = System.Drawing.Color.Yellow
        Appearance1.BackColorDisabled = System.Drawing.Color.Silver
        Appearance1.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance1.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.HorizontalWithGlassBottom50
        Appearance1.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub08.Appearance = Appearance1
        Me.ub08.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2007RibbonToolButton
        Appearance2.BackColorDisabled = System.Drawing.Color.Silver
        Appearance2.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance2.BackHatchStyle = Infragistics.Win.BackHatchStyle.Horizontal
        Me.ub08.HotTrackAppearance = Appearance2
        Me.ub08.Location = New System.Drawing.Point(891, 551)
        Me.ub08.Name = "ub08"
        Me.ub08.Size = New System.Drawing.Size(38, 27)
        Me.ub08.TabIndex = 582
        Me.ub08.TabStop = False
        Me.ub08.Text = "ok"
        Me.ub08.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub08.WrapText = False
        '
        'ListBox1
        '
        Me.ListBox1.AllowDrop = True
        Me.ListBox1.BackColor = System.Drawing.Color.LightCyan
        Me.ListBox1.CausesValidation = False
        Me.ListBox1.ColumnWidth = 120
        Me.ListBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBox1.HorizontalExtent = 300
        Me.ListBox1.Location = New System.Drawing.Point(2, 4)
        Me.ListBox1.MultiColumn = True
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.ListBox1.Size = New System.Drawing.Size(1183, 511)
        Me.ListBox1.TabIndex = 585
        Me.ListBox1.TabStop = False
        Me.ListBox1.UseTabStops = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label1.Location = New System.Drawing.Point(30, 553)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(855, 22)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Para Borrar uno o mas grupos de pagos, o Alterar la fecha de un grupo de pagos pre" & _
            "sione aquí"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbExplic
        '
        Me.lbExplic.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbExplic.ForeColor = System.Drawing.Color.MediumVioletRed
        Me.lbExplic.Location = New System.Drawing.Point(371, 527)
        Me.lbExplic.Name = "lbExplic"
        Me.lbExplic.Size = New System.Drawing.Size(514, 22)
        Me.lbExplic.TabIndex = 11
        Me.lbExplic.Text = "Presione un sólo click sobre el pago que desea examinar."
        Me.lbExplic.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ReSize1
        '
        Me.ReSize1.About = Nothing
        Me.ReSize1.AutoCenterFormOnLoad = False
        Me.ReSize1.Enabled = False
        Me.ReSize1.HostContainer = Me
        Me.ReSize1.InitialHostContainerHeight = 661.0R
        Me.ReSize1.InitialHostContainerWidth = 1192.0R
        Me.ReSize1.Tag = Nothing
        '
        'UltraGridBagLayoutPanel1
        '
        Me.UltraGridBagLayoutPanel1.Location = New System.Drawing.Point(347, 513)
        Me.UltraGridBagLayoutPanel1.Name = "UltraGridBagLayoutPanel1"
        Me.UltraGridBagLayoutPanel1.Size = New System.Drawing.Size(52, 33)
        Me.UltraGridBagLayoutPanel1.TabIndex = 585
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lbCant)
        Me.Panel2.Controls.Add(Me.Label20)
        Me.Panel2.Controls.Add(Me.ub07)
        Me.Panel2.Controls.Add(Me.UltraGrid1)
        Me.Panel2.Controls.Add(Me.ub01)
        Me.Panel2.Controls.Add(Me.ub02)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Label6)
        Me.Panel2.Location = New System.Drawing.Point(75, 4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1188, 593)
        Me.Panel2.TabIndex = 582
        Me.Panel2.Visible = False
        '
        'ub07
        '
        Appearance3.BackColor = System.Drawing.Color.MediumAquamarine
        Appearance3.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance3.BackColorDisabled = System.Drawing.Color.DarkGray
        Appearance3.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance3.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub07.Appearance = Appearance3
        Me.ub07.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2007RibbonToolButton
        Me.ub07.Location = New System.Drawing.Point(1049, 537)
        Me.ub07.Name = "ub07"
        Me.ub07.Size = New System.Drawing.Size(104, 30)
        Me.ub07.TabIndex = 585
        Me.ub07.TabStop = False
        Me.ub07.Text = "Pantalla Principal"
        Me.ub07.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub07.WrapText = False
        '
        'UltraGrid1
        '
        Appearance4.BackColor = System.Drawing.Color.Transparent
        Me.UltraGrid1.DisplayLayout.Appearance = Appearance4
        Me.UltraGrid1.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Appearance5.ForeColor = System.Drawing.Color.Black
        Me.UltraGrid1.DisplayLayout.CaptionAppearance = Appearance5
        Me.UltraGrid1.DisplayLayout.DefaultSelectedBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.UltraGrid1.DisplayLayout.MaxColScrollRegions = 1
        Me.UltraGrid1.DisplayLayout.MaxRowScrollRegions = 1
        Appearance6.BackColor = System.Drawing.Color.Transparent
        Me.UltraGrid1.DisplayLayout.Override.CardAreaAppearance = Appearance6
        Me.UltraGrid1.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Appearance7.BackColor = System.Drawing.Color.FromArgb(CType(CType(179, Byte), Integer), CType(CType(203, Byte), Integer), CType(CType(236, Byte), Integer))
        Appearance7.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(150, Byte), Integer))
        Appearance7.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Appearance7.FontData.BoldAsString = "True"
        Appearance7.FontData.Name = "Arial"
        Appearance7.FontData.SizeInPoints = 10.0!
        Appearance7.ForeColor = System.Drawing.Color.Black
        Appearance7.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.UltraGrid1.DisplayLayout.Override.HeaderAppearance = Appearance7
        Me.UltraGrid1.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Appearance8.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(214, Byte), Integer))
        Appearance8.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(150, Byte), Integer))
        Appearance8.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.UltraGrid1.DisplayLayout.Override.RowSelectorAppearance = Appearance8
        Appearance9.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(148, Byte), Integer))
        Appearance9.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(149, Byte), Integer), CType(CType(21, Byte), Integer))
        Appearance9.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.UltraGrid1.DisplayLayout.Override.SelectedRowAppearance = Appearance9
        Me.UltraGrid1.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.UltraGrid1.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.UltraGrid1.Location = New System.Drawing.Point(4, 6)
        Me.UltraGrid1.Name = "UltraGrid1"
        Me.UltraGrid1.Size = New System.Drawing.Size(1181, 525)
        Me.UltraGrid1.TabIndex = 588
        Me.UltraGrid1.TabStop = False
        '
        'ub01
        '
        Appearance10.BackColor = System.Drawing.Color.LimeGreen
        Appearance10.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance10.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance10.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub01.Appearance = Appearance10
        Me.ub01.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2007RibbonToolButton
        Me.ub01.Location = New System.Drawing.Point(862, 537)
        Me.ub01.Name = "ub01"
        Me.ub01.Size = New System.Drawing.Size(132, 29)
        Me.ub01.TabIndex = 587
        Me.ub01.TabStop = False
        Me.ub01.Text = "Pantalla Anterior (ESC)"
        Me.ub01.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub01.WrapText = False
        '
        'ub02
        '
        Appearance11.BackColor = System.Drawing.Color.Gold
        Appearance11.BackColor2 = System.Drawing.Color.Yellow
        Appearance11.BackColorDisabled = System.Drawing.Color.Silver
        Appearance11.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance11.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance11.BackGradientStyle = Infragistics.Win.GradientStyle.HorizontalWithGlassBottom50
        Appearance11.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub02.Appearance = Appearance11
        Me.ub02.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2007RibbonToolButton
        Appearance12.BackColorDisabled = System.Drawing.Color.Silver
        Appearance12.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance12.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance12.BackHatchStyle = Infragistics.Win.BackHatchStyle.Horizontal
        Me.ub02.HotTrackAppearance = Appearance12
        Me.ub02.Location = New System.Drawing.Point(768, 537)
        Me.ub02.Name = "ub02"
        Me.ub02.Size = New System.Drawing.Size(74, 29)
        Me.ub02.TabIndex = 582
        Me.ub02.TabStop = False
        Me.ub02.Text = "Imprimir"
        Me.ub02.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub02.WrapText = False
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label4.Location = New System.Drawing.Point(420, 569)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(580, 22)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Para ver el detalle de cada entrada, presione un click sobre la línea deseada"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.MediumSlateBlue
        Me.Label38.Location = New System.Drawing.Point(4, 47)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(1197, 7)
        Me.Label38.TabIndex = 569
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.UltraGrid2)
        Me.Panel3.Controls.Add(Me.ub04)
        Me.Panel3.Controls.Add(Me.ub05)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Enabled = False
        Me.Panel3.Location = New System.Drawing.Point(1138, 532)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1185, 592)
        Me.Panel3.TabIndex = 584
        Me.Panel3.Visible = False
        '
        'UltraGrid2
        '
        Appearance13.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.UltraGrid2.DisplayLayout.Appearance = Appearance13
        Me.UltraGrid2.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Appearance14.ForeColor = System.Drawing.Color.Black
        Me.UltraGrid2.DisplayLayout.CaptionAppearance = Appearance14
        Me.UltraGrid2.DisplayLayout.DefaultSelectedBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.UltraGrid2.DisplayLayout.MaxColScrollRegions = 1
        Me.UltraGrid2.DisplayLayout.MaxRowScrollRegions = 1
        Appearance15.BackColor = System.Drawing.Color.Transparent
        Me.UltraGrid2.DisplayLayout.Override.CardAreaAppearance = Appearance15
        Me.UltraGrid2.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Appearance16.BackColor = System.Drawing.Color.FromArgb(CType(CType(179, Byte), Integer), CType(CType(203, Byte), Integer), CType(CType(236, Byte), Integer))
        Appearance16.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(150, Byte), Integer))
        Appearance16.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Appearance16.FontData.BoldAsString = "True"
        Appearance16.FontData.Name = "Arial"
        Appearance16.FontData.SizeInPoints = 10.0!
        Appearance16.ForeColor = System.Drawing.Color.Black
        Appearance16.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.UltraGrid2.DisplayLayout.Override.HeaderAppearance = Appearance16
        Me.UltraGrid2.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Appearance17.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(214, Byte), Integer))
        Appearance17.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(150, Byte), Integer))
        Appearance17.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.UltraGrid2.DisplayLayout.Override.RowSelectorAppearance = Appearance17
        Appearance18.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(148, Byte), Integer))
        Appearance18.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(149, Byte), Integer), CType(CType(21, Byte), Integer))
        Appearance18.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.UltraGrid2.DisplayLayout.Override.SelectedRowAppearance = Appearance18
        Me.UltraGrid2.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.UltraGrid2.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.UltraGrid2.Location = New System.Drawing.Point(7, 39)
        Me.UltraGrid2.Name = "UltraGrid2"
        Me.UltraGrid2.Size = New System.Drawing.Size(1169, 505)
        Me.UltraGrid2.TabIndex = 0
        Me.UltraGrid2.TabStop = False
        '
        'ub04
        '
        Appearance19.BackColor = System.Drawing.Color.Gold
        Appearance19.BackColor2 = System.Drawing.Color.Yellow
        Appearance19.BackColorDisabled = System.Drawing.Color.Silver
        Appearance19.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance19.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance19.BackGradientStyle = Infragistics.Win.GradientStyle.HorizontalWithGlassBottom50
        Appearance19.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub04.Appearance = Appearance19
        Me.ub04.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2007RibbonToolButton
        Appearance20.BackColorDisabled = System.Drawing.Color.Silver
        Appearance20.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance20.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance20.BackHatchStyle = Infragistics.Win.BackHatchStyle.Horizontal
        Me.ub04.HotTrackAppearance = Appearance20
        Me.ub04.Location = New System.Drawing.Point(998, 550)
        Me.ub04.Name = "ub04"
        Me.ub04.Size = New System.Drawing.Size(86, 30)
        Me.ub04.TabIndex = 582
        Me.ub04.TabStop = False
        Me.ub04.Text = "Imprimir"
        Me.ub04.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub04.WrapText = False
        '
        'ub05
        '
        Appearance21.BackColor = System.Drawing.Color.Gold
        Appearance21.BackColor2 = System.Drawing.Color.Yellow
        Appearance21.BackColorDisabled = System.Drawing.Color.Silver
        Appearance21.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance21.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance21.BackGradientStyle = Infragistics.Win.GradientStyle.HorizontalWithGlassBottom50
        Appearance21.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub05.Appearance = Appearance21
        Me.ub05.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2007RibbonToolButton
        Appearance22.BackColorDisabled = System.Drawing.Color.Silver
        Appearance22.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance22.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance22.BackHatchStyle = Infragistics.Win.BackHatchStyle.Horizontal
        Me.ub05.HotTrackAppearance = Appearance22
        Me.ub05.Location = New System.Drawing.Point(1090, 550)
        Me.ub05.Name = "ub05"
        Me.ub05.Size = New System.Drawing.Size(86, 30)
        Me.ub05.TabIndex = 582
        Me.ub05.TabStop = False
        Me.ub05.Text = "Cerrar (Esc)"
        Me.ub05.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub05.WrapText = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label5.Location = New System.Drawing.Point(8, 5)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(127, 26)
        Me.Label5.TabIndex = 22
        Me.Label5.Text = "Detalle de:"
        '
        'ub06
        '
        Appearance23.BackColor = System.Drawing.Color.MediumAquamarine
        Appearance23.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance23.BackColorDisabled = System.Drawing.Color.DarkGray
        Appearance23.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance23.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub06.Appearance = Appearance23
        Me.ub06.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2007RibbonToolButton
        Me.ub06.Location = New System.Drawing.Point(1070, 603)
        Me.ub06.Name = "ub06"
        Me.ub06.Size = New System.Drawing.Size(104, 30)
        Me.ub06.TabIndex = 585
        Me.ub06.TabStop = False
        Me.ub06.Text = "Pantalla Principal"
        Me.ub06.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub06.WrapText = False
        '
        'lbCant
        '
        Me.lbCant.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCant.Location = New System.Drawing.Point(126, 548)
        Me.lbCant.Name = "lbCant"
        Me.lbCant.Size = New System.Drawing.Size(35, 18)
        Me.lbCant.TabIndex = 600
        Me.lbCant.Text = "0"
        Me.lbCant.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label20.Location = New System.Drawing.Point(12, 548)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(112, 18)
        Me.Label20.TabIndex = 599
        Me.Label20.Text = "Total de Pagos:"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MostrandoPagos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(196, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.CausesValidation = False
        Me.ClientSize = New System.Drawing.Size(1192, 661)
        Me.Controls.Add(Me.ub06)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(PictureBox2)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label38)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "MostrandoPagos"
        Me.ShowInTaskbar = False
        CType(PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.UltraGridBagLayoutPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        CType(Me.UltraGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.UltraGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
