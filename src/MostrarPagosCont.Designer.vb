<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MostrarPagosCont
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MostrarPagosCont))
        Dim PictureBox2 As System.Windows.Forms.PictureBox
        Dim Label2 As System.Windows.Forms.Label
        Dim Label6 As System.Windows.Forms.Label
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.ub3 = New Infragistics.Win.Misc.UltraButton()
        Me.lbExplic = New System.Windows.Forms.Label()
        Me.tbCodigoS = New System.Windows.Forms.TextBox()
        Me.ReSize1 = New LarcomAndYoung.Windows.Forms.ReSize(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ub1 = New Infragistics.Win.Misc.UltraButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cb2 = New System.Windows.Forms.ComboBox()
        Me.cb1 = New System.Windows.Forms.ComboBox()
        Me.UltraGrid1 = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.ub5 = New Infragistics.Win.Misc.UltraButton()
        Me.ub2 = New Infragistics.Win.Misc.UltraButton()
        Me.ub6 = New Infragistics.Win.Misc.UltraButton()
        PictureBox2 = New System.Windows.Forms.PictureBox()
        Label2 = New System.Windows.Forms.Label()
        Label6 = New System.Windows.Forms.Label()
        CType(PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.UltraGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Label2.Size = New System.Drawing.Size(148, 15)
        Label2.TabIndex = 9
        Label2.Text = "<< Buscar un Contratado"
        Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label6.ForeColor = System.Drawing.Color.Crimson
        Label6.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label6.Location = New System.Drawing.Point(583, 531)
        Label6.Name = "Label6"
        Label6.Size = New System.Drawing.Size(163, 50)
        Label6.TabIndex = 583
        Label6.Text = "Puede sortear por la columna deseada con un click en el encabezado"
        Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label10.Font = New System.Drawing.Font("MS Reference Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label10.Location = New System.Drawing.Point(57, 7)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(333, 28)
        Me.Label10.TabIndex = 22
        Me.Label10.Text = "Mostrar Pagos Contratados"
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.MediumSlateBlue
        Me.Label38.Location = New System.Drawing.Point(3, 42)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(996, 7)
        Me.Label38.TabIndex = 569
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.ListBox1)
        Me.Panel1.Controls.Add(Me.ub3)
        Me.Panel1.Controls.Add(Me.lbExplic)
        Me.Panel1.Controls.Add(Me.tbCodigoS)
        Me.Panel1.Controls.Add(Label2)
        Me.Panel1.Location = New System.Drawing.Point(925, 555)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(987, 568)
        Me.Panel1.TabIndex = 582
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Peru
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.Info
        Me.Label1.Location = New System.Drawing.Point(399, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(255, 21)
        Me.Label1.TabIndex = 583
        Me.Label1.Text = "Listado de Contratados Activos"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.MediumSlateBlue
        Me.Label3.Location = New System.Drawing.Point(2, 504)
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
        Me.ListBox1.Size = New System.Drawing.Size(980, 433)
        Me.ListBox1.TabIndex = 0
        Me.ListBox1.TabStop = False
        Me.ListBox1.UseTabStops = False
        '
        'ub3
        '
        Appearance1.BackColor = System.Drawing.Color.Gold
        Appearance1.BackColor2 = System.Drawing.Color.Yellow
        Appearance1.BackGradientAlignment = Infragistics.Win.GradientAlignment.Container
        Appearance1.ThemedElementAlpha = Infragistics.Win.Alpha.Opaque
        Me.ub3.Appearance = Appearance1
        Me.ub3.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2010RibbonToolButton
        Me.ub3.Location = New System.Drawing.Point(12, 516)
        Me.ub3.Name = "ub3"
        Me.ub3.Size = New System.Drawing.Size(182, 30)
        Me.ub3.TabIndex = 582
        Me.ub3.TabStop = False
        Me.ub3.Text = "Listado de Contratados Inactivos"
        Me.ub3.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub3.WrapText = False
        '
        'lbExplic
        '
        Me.lbExplic.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbExplic.ForeColor = System.Drawing.Color.MediumVioletRed
        Me.lbExplic.Location = New System.Drawing.Point(188, 465)
        Me.lbExplic.Name = "lbExplic"
        Me.lbExplic.Size = New System.Drawing.Size(586, 35)
        Me.lbExplic.TabIndex = 11
        Me.lbExplic.Text = "Para mostrar pagos de un contratado presione un click sobre su código" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ó entre el nombr" &
    "e en el encasillado arriba y presione ENTER"
        Me.lbExplic.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.tbCodigoS.WordWrap = False
        '
        'ReSize1
        '
        Me.ReSize1.About = Nothing
        Me.ReSize1.AutoCenterFormOnLoad = False
        Me.ReSize1.Enabled = True
        Me.ReSize1.HostContainer = Me
        Me.ReSize1.InitialHostContainerHeight = 662.0R
        Me.ReSize1.InitialHostContainerWidth = 995.0R
        Me.ReSize1.Tag = Nothing
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.ub1)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.cb2)
        Me.Panel2.Controls.Add(Me.cb1)
        Me.Panel2.Controls.Add(Label6)
        Me.Panel2.Controls.Add(Me.UltraGrid1)
        Me.Panel2.Controls.Add(Me.ub5)
        Me.Panel2.Controls.Add(Me.ub2)
        Me.Panel2.Location = New System.Drawing.Point(9, 52)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(990, 606)
        Me.Panel2.TabIndex = 583
        Me.Panel2.Visible = False
        '
        'ub1
        '
        Appearance7.BackColor = System.Drawing.Color.LimeGreen
        Appearance7.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance7.BackGradientAlignment = Infragistics.Win.GradientAlignment.Container
        Appearance7.ThemedElementAlpha = Infragistics.Win.Alpha.Opaque
        Me.ub1.Appearance = Appearance7
        Me.ub1.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2010RibbonToolButton
        Me.ub1.Location = New System.Drawing.Point(833, 534)
        Me.ub1.Name = "ub1"
        Me.ub1.Size = New System.Drawing.Size(139, 29)
        Me.ub1.TabIndex = 586
        Me.ub1.TabStop = False
        Me.ub1.Text = "Pantalla Anterior (ESC)"
        Me.ub1.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub1.WrapText = False
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(195, 538)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(97, 13)
        Me.Label5.TabIndex = 585
        Me.Label5.Text = "Terminar Año"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(13, 538)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(106, 13)
        Me.Label4.TabIndex = 585
        Me.Label4.Text = "Comienzar Año"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cb2
        '
        Me.cb2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb2.FormattingEnabled = True
        Me.cb2.Location = New System.Drawing.Point(302, 534)
        Me.cb2.MaxDropDownItems = 12
        Me.cb2.Name = "cb2"
        Me.cb2.Size = New System.Drawing.Size(53, 21)
        Me.cb2.TabIndex = 584
        '
        'cb1
        '
        Me.cb1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb1.FormattingEnabled = True
        Me.cb1.Location = New System.Drawing.Point(129, 534)
        Me.cb1.MaxDropDownItems = 12
        Me.cb1.Name = "cb1"
        Me.cb1.Size = New System.Drawing.Size(53, 21)
        Me.cb1.TabIndex = 584
        '
        'UltraGrid1
        '
        Appearance2.BackColor = System.Drawing.Color.Transparent
        Me.UltraGrid1.DisplayLayout.Appearance = Appearance2
        Me.UltraGrid1.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Appearance21.ForeColor = System.Drawing.Color.Black
        Me.UltraGrid1.DisplayLayout.CaptionAppearance = Appearance21
        Me.UltraGrid1.DisplayLayout.DefaultSelectedBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.UltraGrid1.DisplayLayout.MaxColScrollRegions = 1
        Me.UltraGrid1.DisplayLayout.MaxRowScrollRegions = 1
        Appearance12.BackColor = System.Drawing.Color.Transparent
        Me.UltraGrid1.DisplayLayout.Override.CardAreaAppearance = Appearance12
        Me.UltraGrid1.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Appearance22.BackColor = System.Drawing.Color.FromArgb(CType(CType(179, Byte), Integer), CType(CType(203, Byte), Integer), CType(CType(236, Byte), Integer))
        Appearance22.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(150, Byte), Integer))
        Appearance22.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Appearance22.FontData.BoldAsString = "True"
        Appearance22.FontData.Name = "Arial"
        Appearance22.FontData.SizeInPoints = 10.0!
        Appearance22.ForeColor = System.Drawing.Color.Black
        Appearance22.ThemedElementAlpha = Infragistics.Win.Alpha.Opaque
        Me.UltraGrid1.DisplayLayout.Override.HeaderAppearance = Appearance22
        Me.UltraGrid1.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Appearance24.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(214, Byte), Integer))
        Appearance24.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(150, Byte), Integer))
        Appearance24.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.UltraGrid1.DisplayLayout.Override.RowSelectorAppearance = Appearance24
        Appearance25.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(148, Byte), Integer))
        Appearance25.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(149, Byte), Integer), CType(CType(21, Byte), Integer))
        Appearance25.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.UltraGrid1.DisplayLayout.Override.SelectedRowAppearance = Appearance25
        Me.UltraGrid1.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.UltraGrid1.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.UltraGrid1.Location = New System.Drawing.Point(3, 3)
        Me.UltraGrid1.Name = "UltraGrid1"
        Me.UltraGrid1.Size = New System.Drawing.Size(980, 521)
        Me.UltraGrid1.TabIndex = 0
        Me.UltraGrid1.TabStop = False
        '
        'ub5
        '
        Appearance26.BackColor = System.Drawing.Color.Gold
        Appearance26.BackColor2 = System.Drawing.Color.Yellow
        Appearance26.BackColorDisabled = System.Drawing.Color.Silver
        Appearance26.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance26.BackGradientAlignment = Infragistics.Win.GradientAlignment.Container
        Appearance26.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop37
        Appearance26.ThemedElementAlpha = Infragistics.Win.Alpha.Opaque
        Me.ub5.Appearance = Appearance26
        Me.ub5.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2010RibbonToolButton
        Appearance18.BackColorDisabled = System.Drawing.Color.Silver
        Appearance18.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance18.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance18.BackHatchStyle = Infragistics.Win.BackHatchStyle.Horizontal
        Me.ub5.HotTrackAppearance = Appearance18
        Me.ub5.Location = New System.Drawing.Point(367, 529)
        Me.ub5.Name = "ub5"
        Me.ub5.Size = New System.Drawing.Size(140, 30)
        Me.ub5.TabIndex = 582
        Me.ub5.TabStop = False
        Me.ub5.Text = "Mostrar Todos los Años"
        Me.ub5.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub5.WrapText = False
        '
        'ub2
        '
        Appearance4.BackColor = System.Drawing.Color.Gold
        Appearance4.BackColor2 = System.Drawing.Color.Yellow
        Appearance4.BackColorDisabled = System.Drawing.Color.Silver
        Appearance4.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance4.BackGradientAlignment = Infragistics.Win.GradientAlignment.Container
        Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop37
        Appearance4.ThemedElementAlpha = Infragistics.Win.Alpha.Opaque
        Me.ub2.Appearance = Appearance4
        Me.ub2.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2010RibbonToolButton
        Appearance5.BackColorDisabled = System.Drawing.Color.Silver
        Appearance5.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance5.BackHatchStyle = Infragistics.Win.BackHatchStyle.Horizontal
        Me.ub2.HotTrackAppearance = Appearance5
        Me.ub2.Location = New System.Drawing.Point(751, 533)
        Me.ub2.Name = "ub2"
        Me.ub2.Size = New System.Drawing.Size(74, 30)
        Me.ub2.TabIndex = 582
        Me.ub2.TabStop = False
        Me.ub2.Text = "Imprimir"
        Me.ub2.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub2.WrapText = False
        '
        'ub6
        '
        Appearance3.BackColor = System.Drawing.Color.MediumAquamarine
        Appearance3.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance3.BackColorDisabled = System.Drawing.Color.DarkGray
        Appearance3.BackGradientAlignment = Infragistics.Win.GradientAlignment.Container
        Appearance3.ThemedElementAlpha = Infragistics.Win.Alpha.Opaque
        Me.ub6.Appearance = Appearance3
        Me.ub6.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2010RibbonToolButton
        Me.ub6.Location = New System.Drawing.Point(879, 603)
        Me.ub6.Name = "ub6"
        Me.ub6.Size = New System.Drawing.Size(104, 29)
        Me.ub6.TabIndex = 587
        Me.ub6.TabStop = False
        Me.ub6.Text = "Pantalla Principal"
        Me.ub6.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub6.WrapText = False
        '
        'MostrarPagosCont
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(196, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.CausesValidation = False
        Me.ClientSize = New System.Drawing.Size(995, 662)
        Me.Controls.Add(Me.ub6)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(PictureBox2)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "MostrarPagosCont"
        Me.ShowInTaskbar = False
        Me.Text = "Mostrar Pagos por Contratado"
        CType(PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.UltraGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label10 As Label
    Friend WithEvents Label38 As Label
    Friend WithEvents ListBox1 As ListBox
    Friend WithEvents tbCodigoS As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents ReSize1 As LarcomAndYoung.Windows.Forms.ReSize
    Friend WithEvents ub3 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents lbExplic As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents UltraGrid1 As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents ub2 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents cb2 As ComboBox
    Friend WithEvents cb1 As ComboBox
    Friend WithEvents ub5 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents ub1 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents ub6 As Infragistics.Win.Misc.UltraButton
End Class
