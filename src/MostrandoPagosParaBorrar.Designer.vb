Partial Class MostrandoPagosParaBorrar
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim PictureBox2 As System.Windows.Forms.PictureBox
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MostrandoPagosParaBorrar))
        Dim Label44 As System.Windows.Forms.Label
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.mFecIng = New System.Windows.Forms.MaskedTextBox()
        Me.ub07 = New Infragistics.Win.Misc.UltraButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ub06 = New Infragistics.Win.Misc.UltraButton()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.ub03 = New Infragistics.Win.Misc.UltraButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbExplic = New System.Windows.Forms.Label()
        Me.ReSize1 = New LarcomAndYoung.Windows.Forms.ReSize(Me.components)
        Me.UltraGridBagLayoutPanel1 = New Infragistics.Win.Misc.UltraGridBagLayoutPanel()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.ub02 = New Infragistics.Win.Misc.UltraButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ub04 = New Infragistics.Win.Misc.UltraButton()
        Me.UltraGrid1 = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.ub01 = New Infragistics.Win.Misc.UltraButton()
        Me.ub05 = New Infragistics.Win.Misc.UltraButton()
        PictureBox2 = New System.Windows.Forms.PictureBox()
        Label44 = New System.Windows.Forms.Label()
        CType(PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.UltraGridBagLayoutPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.UltraGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        'Label44
        '
        Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label44.ForeColor = System.Drawing.Color.Crimson
        Label44.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label44.Location = New System.Drawing.Point(71, 86)
        Label44.Name = "Label44"
        Label44.Size = New System.Drawing.Size(84, 15)
        Label44.TabIndex = 588
        Label44.Text = "mm/dd/aaaa"
        Label44.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label10.Location = New System.Drawing.Point(57, 10)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(463, 26)
        Me.Label10.TabIndex = 22
        Me.Label10.Text = "Mostrar Pagos para Borrar o Alterar Fecha"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.ProgressBar1)
        Me.Panel1.Controls.Add(Me.ub03)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.ListBox1)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.lbExplic)
        Me.Panel1.Location = New System.Drawing.Point(7, 56)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1188, 593)
        Me.Panel1.TabIndex = 582
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Green
        Me.Panel3.Controls.Add(Me.Panel4)
        Me.Panel3.Location = New System.Drawing.Point(442, 143)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(234, 174)
        Me.Panel3.TabIndex = 590
        Me.Panel3.Visible = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(196, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel4.Controls.Add(Label44)
        Me.Panel4.Controls.Add(Me.mFecIng)
        Me.Panel4.Controls.Add(Me.ub07)
        Me.Panel4.Controls.Add(Me.Label4)
        Me.Panel4.Controls.Add(Me.ub06)
        Me.Panel4.Location = New System.Drawing.Point(6, 5)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(223, 163)
        Me.Panel4.TabIndex = 590
        '
        'mFecIng
        '
        Me.mFecIng.BackColor = System.Drawing.Color.Honeydew
        Me.mFecIng.Culture = New System.Globalization.CultureInfo("es-PR")
        Me.mFecIng.Location = New System.Drawing.Point(70, 63)
        Me.mFecIng.Mask = "##/##/####"
        Me.mFecIng.Name = "mFecIng"
        Me.mFecIng.Size = New System.Drawing.Size(84, 20)
        Me.mFecIng.TabIndex = 12
        Me.mFecIng.Tag = "Entre la Fecha de Ingreso"
        Me.mFecIng.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mFecIng.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'ub07
        '
        Appearance4.BackColor = System.Drawing.Color.Gold
        Appearance4.BackColor2 = System.Drawing.Color.Yellow
        Appearance4.BackColorDisabled = System.Drawing.Color.Silver
        Appearance4.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance4.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.GlassLight
        Appearance4.ThemedElementAlpha = Infragistics.Win.Alpha.UseAlphaLevel
        Me.ub07.Appearance = Appearance4
        Me.ub07.ButtonStyle = Infragistics.Win.UIElementButtonStyle.VisualStudio2005Button
        Appearance3.BackColorDisabled = System.Drawing.Color.Silver
        Appearance3.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance3.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance3.BackHatchStyle = Infragistics.Win.BackHatchStyle.SmallConfetti
        Me.ub07.HotTrackAppearance = Appearance3
        Me.ub07.Location = New System.Drawing.Point(124, 113)
        Me.ub07.Name = "ub07"
        Me.ub07.Size = New System.Drawing.Size(71, 30)
        Me.ub07.TabIndex = 587
        Me.ub07.TabStop = False
        Me.ub07.Text = "Cancelar"
        Me.ub07.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub07.WrapText = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.LightGreen
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(3, 1)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(217, 46)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Entre la nueva Fecha para Estos Pagos"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ub06
        '
        Appearance13.BackColor = System.Drawing.Color.Gold
        Appearance13.BackColor2 = System.Drawing.Color.Yellow
        Appearance13.BackColorDisabled = System.Drawing.Color.Silver
        Appearance13.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance13.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance13.BackGradientStyle = Infragistics.Win.GradientStyle.GlassLight
        Appearance13.ThemedElementAlpha = Infragistics.Win.Alpha.UseAlphaLevel
        Me.ub06.Appearance = Appearance13
        Me.ub06.ButtonStyle = Infragistics.Win.UIElementButtonStyle.VisualStudio2005Button
        Appearance6.BackColorDisabled = System.Drawing.Color.Silver
        Appearance6.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance6.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance6.BackHatchStyle = Infragistics.Win.BackHatchStyle.SmallConfetti
        Me.ub06.HotTrackAppearance = Appearance6
        Me.ub06.Location = New System.Drawing.Point(30, 113)
        Me.ub06.Name = "ub06"
        Me.ub06.Size = New System.Drawing.Size(71, 30)
        Me.ub06.TabIndex = 587
        Me.ub06.Text = "OK"
        Me.ub06.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub06.WrapText = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(172, 563)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(802, 20)
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar1.TabIndex = 588
        '
        'ub03
        '
        Appearance7.BackColor = System.Drawing.Color.Gold
        Appearance7.BackColor2 = System.Drawing.Color.Yellow
        Appearance7.BackColorDisabled = System.Drawing.Color.Silver
        Appearance7.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance7.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance7.BackGradientStyle = Infragistics.Win.GradientStyle.GlassLight
        Appearance7.ThemedElementAlpha = Infragistics.Win.Alpha.UseAlphaLevel
        Me.ub03.Appearance = Appearance7
        Me.ub03.ButtonStyle = Infragistics.Win.UIElementButtonStyle.VisualStudio2005Button
        Appearance9.BackColorDisabled = System.Drawing.Color.Silver
        Appearance9.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance9.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance9.BackHatchStyle = Infragistics.Win.BackHatchStyle.SmallConfetti
        Me.ub03.HotTrackAppearance = Appearance9
        Me.ub03.Location = New System.Drawing.Point(897, 517)
        Me.ub03.Name = "ub03"
        Me.ub03.Size = New System.Drawing.Size(77, 30)
        Me.ub03.TabIndex = 587
        Me.ub03.TabStop = False
        Me.ub03.Text = "OK (Borrar)"
        Me.ub03.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub03.WrapText = False
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(1, 530)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(890, 22)
        Me.Label3.TabIndex = 586
        Me.Label3.Text = "(Puede escoger más de un pago salteado con CTRL + Click / para varios corridos Sh" & _
            "ift en el Primero, hasta el deseado)"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ListBox1
        '
        Me.ListBox1.AllowDrop = True
        Me.ListBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.ListBox1.CausesValidation = False
        Me.ListBox1.ColumnWidth = 120
        Me.ListBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBox1.HorizontalExtent = 300
        Me.ListBox1.Location = New System.Drawing.Point(2, 4)
        Me.ListBox1.MultiColumn = True
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.ListBox1.Size = New System.Drawing.Size(1183, 472)
        Me.ListBox1.TabIndex = 585
        Me.ListBox1.TabStop = False
        Me.ListBox1.UseTabStops = False
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Crimson
        Me.Label2.Location = New System.Drawing.Point(36, 562)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(130, 22)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Procesar:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label1.Location = New System.Drawing.Point(36, 507)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(855, 22)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Para Borrar pagos completos, presione un sólo Click sobre el pago (o pagos) que " & _
            "desea borrar, luego OK (Borrar)"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbExplic
        '
        Me.lbExplic.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbExplic.ForeColor = System.Drawing.Color.MediumVioletRed
        Me.lbExplic.Location = New System.Drawing.Point(7, 481)
        Me.lbExplic.Name = "lbExplic"
        Me.lbExplic.Size = New System.Drawing.Size(1144, 22)
        Me.lbExplic.TabIndex = 11
        Me.lbExplic.Text = "Presione doble click sobre el pago que desea examinar  -Para alterar la fecha del" & _
            " pago presione botón derecho del mouse sobre el pago"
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
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.MediumSlateBlue
        Me.Label38.Location = New System.Drawing.Point(4, 47)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(1197, 7)
        Me.Label38.TabIndex = 569
        '
        'ub02
        '
        Appearance2.BackColor = System.Drawing.Color.MediumAquamarine
        Appearance2.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance2.BackColorDisabled = System.Drawing.Color.DarkGray
        Appearance2.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance2.ThemedElementAlpha = Infragistics.Win.Alpha.UseAlphaLevel
        Me.ub02.Appearance = Appearance2
        Me.ub02.ButtonStyle = Infragistics.Win.UIElementButtonStyle.VisualStudio2005Button
        Me.ub02.Location = New System.Drawing.Point(1035, 605)
        Me.ub02.Name = "ub02"
        Me.ub02.Size = New System.Drawing.Size(132, 30)
        Me.ub02.TabIndex = 585
        Me.ub02.TabStop = False
        Me.ub02.Text = "Pantalla Principal"
        Me.ub02.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub02.WrapText = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.ub04)
        Me.Panel2.Controls.Add(Me.UltraGrid1)
        Me.Panel2.Controls.Add(Me.ub01)
        Me.Panel2.Location = New System.Drawing.Point(1164, 12)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1188, 593)
        Me.Panel2.TabIndex = 586
        Me.Panel2.Visible = False
        '
        'ub04
        '
        Appearance1.BackColor = System.Drawing.Color.MediumAquamarine
        Appearance1.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance1.BackColorDisabled = System.Drawing.Color.DarkGray
        Appearance1.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance1.ThemedElementAlpha = Infragistics.Win.Alpha.UseAlphaLevel
        Me.ub04.Appearance = Appearance1
        Me.ub04.ButtonStyle = Infragistics.Win.UIElementButtonStyle.VisualStudio2005Button
        Me.ub04.Location = New System.Drawing.Point(1060, 549)
        Me.ub04.Name = "ub04"
        Me.ub04.Size = New System.Drawing.Size(104, 30)
        Me.ub04.TabIndex = 585
        Me.ub04.TabStop = False
        Me.ub04.Text = "Pantalla Principal"
        Me.ub04.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub04.WrapText = False
        '
        'UltraGrid1
        '
        Appearance8.BackColor = System.Drawing.Color.Transparent
        Me.UltraGrid1.DisplayLayout.Appearance = Appearance8
        Me.UltraGrid1.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Appearance10.ForeColor = System.Drawing.Color.Black
        Me.UltraGrid1.DisplayLayout.CaptionAppearance = Appearance10
        Me.UltraGrid1.DisplayLayout.DefaultSelectedBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.UltraGrid1.DisplayLayout.MaxColScrollRegions = 1
        Me.UltraGrid1.DisplayLayout.MaxRowScrollRegions = 1
        Appearance11.BackColor = System.Drawing.Color.Transparent
        Me.UltraGrid1.DisplayLayout.Override.CardAreaAppearance = Appearance11
        Me.UltraGrid1.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance12.BackColor = System.Drawing.Color.FromArgb(CType(CType(179, Byte), Integer), CType(CType(203, Byte), Integer), CType(CType(236, Byte), Integer))
        Appearance12.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(150, Byte), Integer))
        Appearance12.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance12.FontData.BoldAsString = "True"
        Appearance12.FontData.Name = "Arial"
        Appearance12.FontData.SizeInPoints = 10.0!
        Appearance12.ForeColor = System.Drawing.Color.Black
        Appearance12.ThemedElementAlpha = Infragistics.Win.Alpha.UseAlphaLevel
        Me.UltraGrid1.DisplayLayout.Override.HeaderAppearance = Appearance12
        Me.UltraGrid1.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortSingle
        Appearance14.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(214, Byte), Integer))
        Appearance14.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(150, Byte), Integer))
        Appearance14.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Me.UltraGrid1.DisplayLayout.Override.RowSelectorAppearance = Appearance14
        Appearance15.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(148, Byte), Integer))
        Appearance15.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(149, Byte), Integer), CType(CType(21, Byte), Integer))
        Appearance15.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Me.UltraGrid1.DisplayLayout.Override.SelectedRowAppearance = Appearance15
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
        Appearance5.BackColor = System.Drawing.Color.LimeGreen
        Appearance5.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance5.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance5.ThemedElementAlpha = Infragistics.Win.Alpha.UseAlphaLevel
        Me.ub01.Appearance = Appearance5
        Me.ub01.ButtonStyle = Infragistics.Win.UIElementButtonStyle.VisualStudio2005Button
        Me.ub01.Location = New System.Drawing.Point(909, 550)
        Me.ub01.Name = "ub01"
        Me.ub01.Size = New System.Drawing.Size(132, 29)
        Me.ub01.TabIndex = 587
        Me.ub01.TabStop = False
        Me.ub01.Text = "Pantalla Anterior (ESC)"
        Me.ub01.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub01.WrapText = False
        '
        'ub05
        '
        Appearance16.BackColor = System.Drawing.Color.LimeGreen
        Appearance16.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance16.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance16.ThemedElementAlpha = Infragistics.Win.Alpha.UseAlphaLevel
        Me.ub05.Appearance = Appearance16
        Me.ub05.ButtonStyle = Infragistics.Win.UIElementButtonStyle.VisualStudio2005Button
        Me.ub05.Location = New System.Drawing.Point(1035, 569)
        Me.ub05.Name = "ub05"
        Me.ub05.Size = New System.Drawing.Size(132, 29)
        Me.ub05.TabIndex = 589
        Me.ub05.TabStop = False
        Me.ub05.Text = "Mostrar Pagos Orig"
        Me.ub05.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub05.WrapText = False
        '
        'MostrandoPagosParaBorrar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(196, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.CausesValidation = False
        Me.ClientSize = New System.Drawing.Size(1192, 661)
        Me.Controls.Add(Me.ub05)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.ub02)
        Me.Controls.Add(PictureBox2)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label38)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "MostrandoPagosParaBorrar"
        Me.ShowInTaskbar = False
        CType(PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.UltraGridBagLayoutPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        CType(Me.UltraGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lbExplic As System.Windows.Forms.Label
End Class
