<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ExportQBWPT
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
        Dim PictureBox2 As System.Windows.Forms.PictureBox
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ExportQBWPT))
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
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.ReSize1 = New LarcomAndYoung.Windows.Forms.ReSize(Me.components)
        Me.ub1 = New Infragistics.Win.Misc.UltraButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ck1 = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.tbCheckNo = New System.Windows.Forms.TextBox()
        Me.ck2 = New System.Windows.Forms.CheckBox()
        Me.rb1 = New System.Windows.Forms.RadioButton()
        Me.rb2 = New System.Windows.Forms.RadioButton()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ub5 = New Infragistics.Win.Misc.UltraButton()
        Me.ub3 = New Infragistics.Win.Misc.UltraButton()
        Me.ub2 = New Infragistics.Win.Misc.UltraButton()
        Me.UltraButton1 = New Infragistics.Win.Misc.UltraButton()
        Me.ListBox2 = New System.Windows.Forms.ListBox()
        Me.mbFecImp = New System.Windows.Forms.MaskedTextBox()
        Me.Company1 = New nsoftware.InQB.Company(Me.components)
        Me.Account1 = New nsoftware.InQB.Account(Me.components)
        Me.Check1 = New nsoftware.InQB.Check(Me.components)
        Me.Employee1 = New nsoftware.InQB.Employee(Me.components)
        Me.Item1 = New nsoftware.InQB.Item(Me.components)
        Me.Journalentry1 = New nsoftware.InQB.Journalentry(Me.components)
        Me.Objsearch1 = New nsoftware.InQB.Objsearch(Me.components)
        Me.Qbobject1 = New nsoftware.InQB.Qbobject(Me.components)
        Me.ub4 = New Infragistics.Win.Misc.UltraButton()
        PictureBox2 = New System.Windows.Forms.PictureBox()
        CType(PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.Panel1.SuspendLayout()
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
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Orange
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label25.Location = New System.Drawing.Point(4, 7)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(469, 137)
        Me.Label25.TabIndex = 9
        Me.Label25.Text = resources.GetString("Label25.Text")
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label10.Font = New System.Drawing.Font("MS Reference Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label10.Location = New System.Drawing.Point(57, 7)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(417, 28)
        Me.Label10.TabIndex = 22
        Me.Label10.Text = "Exportar a Programa Contabilidad"
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.MediumSlateBlue
        Me.Label38.Location = New System.Drawing.Point(3, 42)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(996, 7)
        Me.Label38.TabIndex = 569
        '
        'ReSize1
        '
        Me.ReSize1.About = Nothing
        Me.ReSize1.AutoCenterFormOnLoad = False
        Me.ReSize1.Enabled = False
        Me.ReSize1.HostContainer = Me
        Me.ReSize1.InitialHostContainerHeight = 606.0R
        Me.ReSize1.InitialHostContainerWidth = 991.0R
        Me.ReSize1.Tag = Nothing
        '
        'ub1
        '
        Appearance1.BackColor = System.Drawing.Color.Gold
        Appearance1.BackColor2 = System.Drawing.Color.Yellow
        Appearance1.BackColorDisabled = System.Drawing.Color.Silver
        Appearance1.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance1.BackGradientAlignment = CType(4, Infragistics.Win.GradientAlignment)
        Appearance1.BackGradientStyle = CType(24, Infragistics.Win.GradientStyle)
        Appearance1.ThemedElementAlpha = CType(3, Infragistics.Win.Alpha)
        Me.ub1.Appearance = Appearance1
        Me.ub1.ButtonStyle = CType(20, Infragistics.Win.UIElementButtonStyle)
        Appearance2.BackColorDisabled = System.Drawing.Color.Silver
        Appearance2.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance2.BackGradientStyle = CType(2, Infragistics.Win.GradientStyle)
        Appearance2.BackHatchStyle = CType(2, Infragistics.Win.BackHatchStyle)
        Me.ub1.HotTrackAppearance = Appearance2
        Me.ub1.Location = New System.Drawing.Point(22, 567)
        Me.ub1.Name = "ub1"
        Me.ub1.Size = New System.Drawing.Size(74, 30)
        Me.ub1.TabIndex = 582
        Me.ub1.TabStop = False
        Me.ub1.Text = "Procesar"
        Me.ub1.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub1.WrapText = False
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
        'ListBox1
        '
        Me.ListBox1.AllowDrop = True
        Me.ListBox1.BackColor = System.Drawing.Color.LightCyan
        Me.ListBox1.CausesValidation = False
        Me.ListBox1.ColumnWidth = 120
        Me.ListBox1.Location = New System.Drawing.Point(3, 66)
        Me.ListBox1.MultiColumn = True
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(980, 316)
        Me.ListBox1.TabIndex = 0
        Me.ListBox1.TabStop = False
        Me.ListBox1.UseTabStops = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Crimson
        Me.Label2.Location = New System.Drawing.Point(9, 389)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(703, 17)
        Me.Label2.TabIndex = 583
        Me.Label2.Text = "Escoja con un click del mouse la nómina que desea Exportar a QuickBooks y presion" & _
    "e Procesar"
        '
        'ck1
        '
        Me.ck1.Location = New System.Drawing.Point(73, 539)
        Me.ck1.Name = "ck1"
        Me.ck1.Size = New System.Drawing.Size(401, 18)
        Me.ck1.TabIndex = 584
        Me.ck1.TabStop = False
        Me.ck1.Text = "Marque para verificar duplicación de Números de Cheques  (proceso más lento)"
        Me.ck1.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(85, 415)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(333, 15)
        Me.Label3.TabIndex = 583
        Me.Label3.Text = "Entre la fecha que las transacciones se registrarán"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(227, 457)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(479, 15)
        Me.Label4.TabIndex = 583
        Me.Label4.Text = "Escoja el nombre de la cuenta de Banco donde va a efectuar las entradas"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(85, 485)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(556, 35)
        Me.Label5.TabIndex = 583
        Me.Label5.Text = "Si  los cheques de la Nómina a exportar ya se asignaron con este programa, el sis" & _
    "tema" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "utilizará se número de cheque del Récord del empleado, ó e" & _
    "ntre el primer número a utilizar, ó ..."
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Crimson
        Me.Label6.Location = New System.Drawing.Point(86, 433)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(342, 14)
        Me.Label6.TabIndex = 583
        Me.Label6.Text = "(Si deja blanco se utilizará la fecha de la nómina escogida)"
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(19, 454)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(205, 21)
        Me.ComboBox1.TabIndex = 585
        '
        'tbCheckNo
        '
        Me.tbCheckNo.BackColor = System.Drawing.Color.Honeydew
        Me.tbCheckNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbCheckNo.Location = New System.Drawing.Point(19, 483)
        Me.tbCheckNo.MaxLength = 30
        Me.tbCheckNo.Name = "tbCheckNo"
        Me.tbCheckNo.Size = New System.Drawing.Size(63, 20)
        Me.tbCheckNo.TabIndex = 1
        Me.tbCheckNo.Tag = "Entre la Dirección Postal 1"
        '
        'ck2
        '
        Me.ck2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ck2.ForeColor = System.Drawing.Color.DarkViolet
        Me.ck2.Location = New System.Drawing.Point(73, 515)
        Me.ck2.Name = "ck2"
        Me.ck2.Size = New System.Drawing.Size(777, 17)
        Me.ck2.TabIndex = 584
        Me.ck2.TabStop = False
        Me.ck2.Text = "Marque aquí para utilizar la palabra ""ToPrint"" en el número de cheque (luego pue" & _
    "de imprimir directamente de Quickbooks)"
        Me.ck2.UseVisualStyleBackColor = True
        '
        'rb1
        '
        Me.rb1.AutoSize = True
        Me.rb1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb1.ForeColor = System.Drawing.Color.OrangeRed
        Me.rb1.Location = New System.Drawing.Point(518, 13)
        Me.rb1.Name = "rb1"
        Me.rb1.Size = New System.Drawing.Size(93, 17)
        Me.rb1.TabIndex = 586
        Me.rb1.TabStop = True
        Me.rb1.Text = "QuickBooks"
        Me.rb1.UseVisualStyleBackColor = True
        '
        'rb2
        '
        Me.rb2.AutoSize = True
        Me.rb2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb2.ForeColor = System.Drawing.Color.OrangeRed
        Me.rb2.Location = New System.Drawing.Point(622, 13)
        Me.rb2.Name = "rb2"
        Me.rb2.Size = New System.Drawing.Size(87, 17)
        Me.rb2.TabIndex = 586
        Me.rb2.TabStop = True
        Me.rb2.Text = "PeachTree"
        Me.rb2.UseVisualStyleBackColor = True
        Me.rb2.Visible = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.BackColor = System.Drawing.Color.Wheat
        Me.ProgressBar1.Location = New System.Drawing.Point(102, 579)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(858, 16)
        Me.ProgressBar1.TabIndex = 564
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Crimson
        Me.Label8.Location = New System.Drawing.Point(102, 562)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(477, 13)
        Me.Label8.TabIndex = 583
        Me.Label8.Text = "Datos del Proceso"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Moccasin
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.Panel1)
        Me.Panel4.Controls.Add(Me.UltraButton1)
        Me.Panel4.Controls.Add(Me.ListBox2)
        Me.Panel4.Controls.Add(Me.Label25)
        Me.Panel4.Location = New System.Drawing.Point(404, 12)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(479, 553)
        Me.Panel4.TabIndex = 604
        Me.Panel4.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Orange
        Me.Panel1.Controls.Add(Me.ub5)
        Me.Panel1.Controls.Add(Me.ub3)
        Me.Panel1.Controls.Add(Me.ub2)
        Me.Panel1.Location = New System.Drawing.Point(4, 511)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(470, 34)
        Me.Panel1.TabIndex = 585
        '
        'ub5
        '
        Appearance3.BackColor = System.Drawing.Color.Gold
        Appearance3.BackColor2 = System.Drawing.Color.Yellow
        Appearance3.BackColorDisabled = System.Drawing.Color.Silver
        Appearance3.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance3.BackGradientAlignment = CType(4, Infragistics.Win.GradientAlignment)
        Appearance3.BackGradientStyle = CType(24, Infragistics.Win.GradientStyle)
        Appearance3.ThemedElementAlpha = CType(3, Infragistics.Win.Alpha)
        Me.ub5.Appearance = Appearance3
        Me.ub5.ButtonStyle = CType(20, Infragistics.Win.UIElementButtonStyle)
        Appearance4.BackColorDisabled = System.Drawing.Color.Silver
        Appearance4.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance4.BackGradientStyle = CType(2, Infragistics.Win.GradientStyle)
        Appearance4.BackHatchStyle = CType(2, Infragistics.Win.BackHatchStyle)
        Me.ub5.HotTrackAppearance = Appearance4
        Me.ub5.Location = New System.Drawing.Point(165, 2)
        Me.ub5.Name = "ub5"
        Me.ub5.Size = New System.Drawing.Size(74, 30)
        Me.ub5.TabIndex = 582
        Me.ub5.TabStop = False
        Me.ub5.Text = "Continuar"
        Me.ub5.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub5.Visible = False
        Me.ub5.WrapText = False
        '
        'ub3
        '
        Appearance5.BackColor = System.Drawing.Color.Gold
        Appearance5.BackColor2 = System.Drawing.Color.Yellow
        Appearance5.BackColorDisabled = System.Drawing.Color.Silver
        Appearance5.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance5.BackGradientAlignment = CType(4, Infragistics.Win.GradientAlignment)
        Appearance5.BackGradientStyle = CType(24, Infragistics.Win.GradientStyle)
        Appearance5.ThemedElementAlpha = CType(3, Infragistics.Win.Alpha)
        Me.ub3.Appearance = Appearance5
        Me.ub3.ButtonStyle = CType(20, Infragistics.Win.UIElementButtonStyle)
        Appearance6.BackColorDisabled = System.Drawing.Color.Silver
        Appearance6.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance6.BackGradientStyle = CType(2, Infragistics.Win.GradientStyle)
        Appearance6.BackHatchStyle = CType(2, Infragistics.Win.BackHatchStyle)
        Me.ub3.HotTrackAppearance = Appearance6
        Me.ub3.Location = New System.Drawing.Point(85, 2)
        Me.ub3.Name = "ub3"
        Me.ub3.Size = New System.Drawing.Size(74, 30)
        Me.ub3.TabIndex = 582
        Me.ub3.TabStop = False
        Me.ub3.Text = "Cerrar"
        Me.ub3.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub3.WrapText = False
        '
        'ub2
        '
        Appearance7.BackColor = System.Drawing.Color.Gold
        Appearance7.BackColor2 = System.Drawing.Color.Yellow
        Appearance7.BackColorDisabled = System.Drawing.Color.Silver
        Appearance7.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance7.BackGradientAlignment = CType(4, Infragistics.Win.GradientAlignment)
        Appearance7.BackGradientStyle = CType(24, Infragistics.Win.GradientStyle)
        Appearance7.ThemedElementAlpha = CType(3, Infragistics.Win.Alpha)
        Me.ub2.Appearance = Appearance7
        Me.ub2.ButtonStyle = CType(20, Infragistics.Win.UIElementButtonStyle)
        Appearance8.BackColorDisabled = System.Drawing.Color.Silver
        Appearance8.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance8.BackGradientStyle = CType(2, Infragistics.Win.GradientStyle)
        Appearance8.BackHatchStyle = CType(2, Infragistics.Win.BackHatchStyle)
        Me.ub2.HotTrackAppearance = Appearance8
        Me.ub2.Location = New System.Drawing.Point(5, 2)
        Me.ub2.Name = "ub2"
        Me.ub2.Size = New System.Drawing.Size(74, 30)
        Me.ub2.TabIndex = 582
        Me.ub2.TabStop = False
        Me.ub2.Text = "Imprimir"
        Me.ub2.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub2.WrapText = False
        '
        'UltraButton1
        '
        Appearance9.BackColor = System.Drawing.Color.LimeGreen
        Appearance9.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance9.BackGradientAlignment = CType(4, Infragistics.Win.GradientAlignment)
        Appearance9.ThemedElementAlpha = CType(3, Infragistics.Win.Alpha)
        Me.UltraButton1.Appearance = Appearance9
        Me.UltraButton1.ButtonStyle = CType(20, Infragistics.Win.UIElementButtonStyle)
        Me.UltraButton1.Location = New System.Drawing.Point(512, 515)
        Me.UltraButton1.Name = "UltraButton1"
        Me.UltraButton1.Size = New System.Drawing.Size(71, 29)
        Me.UltraButton1.TabIndex = 583
        Me.UltraButton1.TabStop = False
        Me.UltraButton1.Text = "Imprimir"
        Me.UltraButton1.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraButton1.WrapText = False
        '
        'ListBox2
        '
        Me.ListBox2.BackColor = System.Drawing.Color.PowderBlue
        Me.ListBox2.FormattingEnabled = True
        Me.ListBox2.Location = New System.Drawing.Point(4, 152)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(470, 355)
        Me.ListBox2.TabIndex = 584
        '
        'mbFecImp
        '
        Me.mbFecImp.BackColor = System.Drawing.Color.Honeydew
        Me.mbFecImp.Location = New System.Drawing.Point(19, 424)
        Me.mbFecImp.Mask = "00/00/0000"
        Me.mbFecImp.Name = "mbFecImp"
        Me.mbFecImp.Size = New System.Drawing.Size(65, 20)
        Me.mbFecImp.TabIndex = 37
        Me.mbFecImp.Tag = " Entre la fecha así: Día, Mes y Año "
        Me.mbFecImp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mbFecImp.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.mbFecImp.ValidatingType = GetType(Date)
        '
        'Company1
        '
        Me.Company1.About = "QuickBooks Integrator 2020 [Build 7422]"
        '
        'Account1
        '
        Me.Account1.About = "QuickBooks Integrator 2020 [Build 7422]"
        '
        'Check1
        '
        Me.Check1.About = "QuickBooks Integrator 2020 [Build 7422]"
        Me.Check1.Address = "<Addr1></Addr1><Addr2></Addr2><Addr3></Addr3><Addr4></Addr4><City></City><State><" & _
    "/State><PostalCode></PostalCode><Country></Country>"
        '
        'Employee1
        '
        Me.Employee1.About = "QuickBooks Integrator 2020 [Build 7422]"
        Me.Employee1.Address = "<Addr1></Addr1><Addr2></Addr2><City></City><State></State><PostalCode></PostalCod" & _
    "e>"
        '
        'Item1
        '
        Me.Item1.About = "QuickBooks Integrator 2020 [Build 7422]"
        Me.Item1.InventoryTotalValue = "0.00"
        '
        'Journalentry1
        '
        Me.Journalentry1.About = "QuickBooks Integrator 2020 [Build 7422]"
        '
        'Objsearch1
        '
        Me.Objsearch1.About = "QuickBooks Integrator 2020 [Build 7422]"
        '
        'Qbobject1
        '
        Me.Qbobject1.About = "QuickBooks Integrator 2020 [Build 7422]"
        '
        'ub4
        '
        Appearance10.BackColor = System.Drawing.Color.MediumAquamarine
        Appearance10.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance10.BackColorDisabled = System.Drawing.Color.DarkGray
        Appearance10.BackGradientAlignment = CType(4, Infragistics.Win.GradientAlignment)
        Appearance10.ThemedElementAlpha = CType(3, Infragistics.Win.Alpha)
        Me.ub4.Appearance = Appearance10
        Me.ub4.ButtonStyle = CType(20, Infragistics.Win.UIElementButtonStyle)
        Me.ub4.Location = New System.Drawing.Point(854, 536)
        Me.ub4.Name = "ub4"
        Me.ub4.Size = New System.Drawing.Size(104, 30)
        Me.ub4.TabIndex = 605
        Me.ub4.TabStop = False
        Me.ub4.Text = "Pantalla Principal"
        Me.ub4.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub4.WrapText = False
        '
        'ExportQBWPT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(196, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.CausesValidation = False
        Me.ClientSize = New System.Drawing.Size(991, 606)
        Me.Controls.Add(Me.ub4)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.rb2)
        Me.Controls.Add(Me.rb1)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.ck2)
        Me.Controls.Add(Me.ck1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.mbFecImp)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ub1)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(PictureBox2)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.tbCheckNo)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ExportQBWPT"
        Me.ShowInTaskbar = False
        Me.Text = "Exportar a Programa Contabilidad"
        CType(PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents ReSize1 As LarcomAndYoung.Windows.Forms.ReSize
    Friend WithEvents ub1 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents ck1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents tbCheckNo As System.Windows.Forms.TextBox
    Friend WithEvents rb2 As System.Windows.Forms.RadioButton
    Friend WithEvents rb1 As System.Windows.Forms.RadioButton
    Friend WithEvents ck2 As System.Windows.Forms.CheckBox
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents UltraButton1 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents ListBox2 As System.Windows.Forms.ListBox
    Friend WithEvents ub3 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents ub2 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents mbFecImp As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Company1 As nsoftware.InQB.Company
    Friend WithEvents Account1 As nsoftware.InQB.Account
    Friend WithEvents Check1 As nsoftware.InQB.Check
    Friend WithEvents Employee1 As nsoftware.InQB.Employee
    Friend WithEvents Item1 As nsoftware.InQB.Item
    Friend WithEvents Journalentry1 As nsoftware.InQB.Journalentry
    Friend WithEvents Objsearch1 As nsoftware.InQB.Objsearch
    Friend WithEvents Qbobject1 As nsoftware.InQB.Qbobject
    Friend WithEvents ub4 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents ub5 As Infragistics.Win.Misc.UltraButton
End Class
