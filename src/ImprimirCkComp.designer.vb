<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ImprimirCkComp
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim PictureBox2 As System.Windows.Forms.PictureBox
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ImprimirCkComp))
        Dim Label2 As System.Windows.Forms.Label
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance41 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance42 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance43 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance51 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance54 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance52 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance45 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance53 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance46 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ub4 = New Infragistics.Win.Misc.UltraButton()
        Me.lbCant = New System.Windows.Forms.Label()
        Me.ub26 = New Infragistics.Win.Misc.UltraButton()
        Me.ck1 = New System.Windows.Forms.CheckBox()
        Me.ub5 = New Infragistics.Win.Misc.UltraButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ub3 = New Infragistics.Win.Misc.UltraButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ListBox4 = New System.Windows.Forms.ListBox()
        Me.ListBox3 = New System.Windows.Forms.ListBox()
        Me.ListBox2 = New System.Windows.Forms.ListBox()
        Me.tbCodigoS = New System.Windows.Forms.TextBox()
        Me.mbFecha = New System.Windows.Forms.MaskedTextBox()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.tbUCk = New System.Windows.Forms.TextBox()
        Me.mNumCk = New System.Windows.Forms.MaskedTextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.rbd1 = New System.Windows.Forms.RadioButton()
        Me.rbd2 = New System.Windows.Forms.RadioButton()
        Me.rbd4 = New System.Windows.Forms.RadioButton()
        Me.rbd3 = New System.Windows.Forms.RadioButton()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.rb1 = New System.Windows.Forms.RadioButton()
        Me.rb2 = New System.Windows.Forms.RadioButton()
        Me.rb4 = New System.Windows.Forms.RadioButton()
        Me.rb3 = New System.Windows.Forms.RadioButton()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lbExplic = New System.Windows.Forms.Label()
        Me.ub2 = New Infragistics.Win.Misc.UltraButton()
        Me.ub1 = New Infragistics.Win.Misc.UltraButton()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ReSize1 = New LarcomAndYoung.Windows.Forms.ReSize(Me.components)
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.ProgressBar1 = New Infragistics.Win.UltraWinProgressBar.UltraProgressBar()
        Me.tbSubject = New System.Windows.Forms.TextBox()
        Me.tbEmailFrom = New System.Windows.Forms.TextBox()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.ub7 = New Infragistics.Win.Misc.UltraButton()
        Me.ub6 = New Infragistics.Win.Misc.UltraButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        PictureBox2 = New System.Windows.Forms.PictureBox()
        Label2 = New System.Windows.Forms.Label()
        CType(PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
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
        Label2.Location = New System.Drawing.Point(324, 94)
        Label2.Name = "Label2"
        Label2.Size = New System.Drawing.Size(161, 15)
        Label2.TabIndex = 9
        Label2.Text = "Buscar un Contratado>>>"
        Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        Me.Label10.Text = "Imprimir Cheques o Comprobantes"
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
        Me.Panel1.Controls.Add(Me.ub4)
        Me.Panel1.Controls.Add(Me.lbCant)
        Me.Panel1.Controls.Add(Me.ub26)
        Me.Panel1.Controls.Add(Me.ck1)
        Me.Panel1.Controls.Add(Me.ub5)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.ub3)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.ListBox4)
        Me.Panel1.Controls.Add(Me.ListBox3)
        Me.Panel1.Controls.Add(Label2)
        Me.Panel1.Controls.Add(Me.ListBox2)
        Me.Panel1.Controls.Add(Me.tbCodigoS)
        Me.Panel1.Controls.Add(Me.mbFecha)
        Me.Panel1.Controls.Add(Me.ListBox1)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.Panel11)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.lbExplic)
        Me.Panel1.Controls.Add(Me.ub2)
        Me.Panel1.Controls.Add(Me.ub1)
        Me.Panel1.Controls.Add(Me.Label20)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Location = New System.Drawing.Point(-4, 52)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(987, 580)
        Me.Panel1.TabIndex = 582
        '
        'ub4
        '
        Appearance1.BackColor = System.Drawing.Color.LimeGreen
        Appearance1.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance1.BackColorDisabled = System.Drawing.Color.DarkGray
        Appearance1.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance1.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub4.Appearance = Appearance1
        Me.ub4.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
        Me.ub4.Location = New System.Drawing.Point(879, 81)
        Me.ub4.Name = "ub4"
        Me.ub4.Size = New System.Drawing.Size(93, 30)
        Me.ub4.TabIndex = 582
        Me.ub4.TabStop = False
        Me.ub4.Text = "Escoger Todos"
        Me.ub4.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub4.WrapText = False
        '
        'lbCant
        '
        Me.lbCant.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCant.Location = New System.Drawing.Point(795, 460)
        Me.lbCant.Name = "lbCant"
        Me.lbCant.Size = New System.Drawing.Size(35, 18)
        Me.lbCant.TabIndex = 598
        Me.lbCant.Text = "0"
        Me.lbCant.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ub26
        '
        Appearance21.BackColor = System.Drawing.Color.MediumAquamarine
        Appearance21.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance21.BackColorDisabled = System.Drawing.Color.DarkGray
        Appearance21.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance21.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub26.Appearance = Appearance21
        Me.ub26.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
        Me.ub26.Location = New System.Drawing.Point(852, 540)
        Me.ub26.Name = "ub26"
        Me.ub26.Size = New System.Drawing.Size(122, 30)
        Me.ub26.TabIndex = 597
        Me.ub26.TabStop = False
        Me.ub26.Text = "Pantalla Principal"
        Me.ub26.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub26.WrapText = False
        '
        'ck1
        '
        Me.ck1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ck1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ck1.ForeColor = System.Drawing.Color.DeepPink
        Me.ck1.Location = New System.Drawing.Point(159, 544)
        Me.ck1.Name = "ck1"
        Me.ck1.Size = New System.Drawing.Size(500, 22)
        Me.ck1.TabIndex = 596
        Me.ck1.TabStop = False
        Me.ck1.Text = "Enviar todos los que tengan Email y saltar los demás"
        Me.ck1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ck1.UseVisualStyleBackColor = True
        Me.ck1.Visible = False
        '
        'ub5
        '
        Appearance17.BackColor = System.Drawing.Color.Gold
        Appearance17.BackColor2 = System.Drawing.Color.Yellow
        Appearance17.BackColorDisabled = System.Drawing.Color.Silver
        Appearance17.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance17.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance17.BackGradientStyle = Infragistics.Win.GradientStyle.GlassBottom37
        Appearance17.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub5.Appearance = Appearance17
        Me.ub5.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
        Appearance18.BackColorDisabled = System.Drawing.Color.Silver
        Appearance18.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance18.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance18.BackHatchStyle = Infragistics.Win.BackHatchStyle.Horizontal
        Me.ub5.HotTrackAppearance = Appearance18
        Me.ub5.Location = New System.Drawing.Point(664, 540)
        Me.ub5.Name = "ub5"
        Me.ub5.Size = New System.Drawing.Size(93, 30)
        Me.ub5.TabIndex = 595
        Me.ub5.TabStop = False
        Me.ub5.Text = "Enviar por Email"
        Me.ub5.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub5.Visible = False
        Me.ub5.WrapText = False
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.DarkOrange
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Yellow
        Me.Label6.Location = New System.Drawing.Point(737, 112)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(235, 21)
        Me.Label6.TabIndex = 583
        Me.Label6.Text = "Terminar con el Contratado"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.DarkOrange
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Yellow
        Me.Label1.Location = New System.Drawing.Point(490, 112)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(235, 21)
        Me.Label1.TabIndex = 583
        Me.Label1.Text = "Comenzar con el Contratado"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ub3
        '
        Appearance41.BackColor = System.Drawing.Color.Gold
        Appearance41.BackColor2 = System.Drawing.Color.Yellow
        Appearance41.BackColorDisabled = System.Drawing.Color.Silver
        Appearance41.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance41.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance41.BackGradientStyle = Infragistics.Win.GradientStyle.GlassBottom37
        Appearance41.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub3.Appearance = Appearance41
        Me.ub3.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
        Appearance42.BackColorDisabled = System.Drawing.Color.Silver
        Appearance42.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance42.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance42.BackHatchStyle = Infragistics.Win.BackHatchStyle.Horizontal
        Me.ub3.HotTrackAppearance = Appearance42
        Me.ub3.Location = New System.Drawing.Point(13, 504)
        Me.ub3.Name = "ub3"
        Me.ub3.Size = New System.Drawing.Size(151, 30)
        Me.ub3.TabIndex = 582
        Me.ub3.TabStop = False
        Me.ub3.Text = "Reset para Cheques"
        Me.ub3.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub3.WrapText = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.MediumSlateBlue
        Me.Label3.Location = New System.Drawing.Point(2, 489)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(988, 7)
        Me.Label3.TabIndex = 569
        '
        'ListBox4
        '
        Me.ListBox4.AllowDrop = True
        Me.ListBox4.BackColor = System.Drawing.Color.LightCyan
        Me.ListBox4.CausesValidation = False
        Me.ListBox4.ColumnWidth = 120
        Me.ListBox4.Location = New System.Drawing.Point(293, 342)
        Me.ListBox4.Name = "ListBox4"
        Me.ListBox4.Size = New System.Drawing.Size(185, 134)
        Me.ListBox4.TabIndex = 0
        Me.ListBox4.TabStop = False
        Me.ListBox4.UseTabStops = False
        Me.ListBox4.Visible = False
        '
        'ListBox3
        '
        Me.ListBox3.BackColor = System.Drawing.Color.LightCyan
        Me.ListBox3.CausesValidation = False
        Me.ListBox3.ColumnWidth = 120
        Me.ListBox3.Location = New System.Drawing.Point(737, 134)
        Me.ListBox3.Name = "ListBox3"
        Me.ListBox3.Size = New System.Drawing.Size(236, 316)
        Me.ListBox3.TabIndex = 0
        Me.ListBox3.TabStop = False
        Me.ListBox3.UseTabStops = False
        '
        'ListBox2
        '
        Me.ListBox2.BackColor = System.Drawing.Color.LightCyan
        Me.ListBox2.CausesValidation = False
        Me.ListBox2.ColumnWidth = 120
        Me.ListBox2.Location = New System.Drawing.Point(490, 134)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(236, 316)
        Me.ListBox2.TabIndex = 0
        Me.ListBox2.TabStop = False
        Me.ListBox2.UseTabStops = False
        '
        'tbCodigoS
        '
        Me.tbCodigoS.BackColor = System.Drawing.Color.AliceBlue
        Me.tbCodigoS.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbCodigoS.Location = New System.Drawing.Point(490, 91)
        Me.tbCodigoS.MaxLength = 50
        Me.tbCodigoS.Name = "tbCodigoS"
        Me.tbCodigoS.Size = New System.Drawing.Size(235, 20)
        Me.tbCodigoS.TabIndex = 0
        Me.tbCodigoS.Tag = "Entre el Código para Buscar al Contratado"
        '
        'mbFecha
        '
        Me.mbFecha.BackColor = System.Drawing.Color.LemonChiffon
        Me.mbFecha.Location = New System.Drawing.Point(319, 61)
        Me.mbFecha.Mask = "00/00/0000"
        Me.mbFecha.Name = "mbFecha"
        Me.mbFecha.Size = New System.Drawing.Size(72, 20)
        Me.mbFecha.TabIndex = 589
        Me.mbFecha.TabStop = False
        Me.mbFecha.Tag = " Entre la fecha así: Día, Mes y Año "
        Me.mbFecha.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mbFecha.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.mbFecha.ValidatingType = GetType(Date)
        '
        'ListBox1
        '
        Me.ListBox1.BackColor = System.Drawing.Color.LightCyan
        Me.ListBox1.CausesValidation = False
        Me.ListBox1.ColumnWidth = 70
        Me.ListBox1.Location = New System.Drawing.Point(9, 54)
        Me.ListBox1.MultiColumn = True
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(276, 420)
        Me.ListBox1.TabIndex = 0
        Me.ListBox1.TabStop = False
        Me.ListBox1.UseTabStops = False
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label8)
        Me.Panel3.Controls.Add(Me.Label9)
        Me.Panel3.Controls.Add(Me.tbUCk)
        Me.Panel3.Controls.Add(Me.mNumCk)
        Me.Panel3.Location = New System.Drawing.Point(315, 6)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(339, 52)
        Me.Panel3.TabIndex = 593
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label8.Location = New System.Drawing.Point(77, 5)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(248, 20)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "Primer número de Cheque a Imprimir"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label9.Location = New System.Drawing.Point(77, 30)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(210, 20)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = "Número más reciente utilizado"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tbUCk
        '
        Me.tbUCk.BackColor = System.Drawing.Color.LightPink
        Me.tbUCk.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbUCk.Location = New System.Drawing.Point(4, 30)
        Me.tbUCk.MaxLength = 50
        Me.tbUCk.Name = "tbUCk"
        Me.tbUCk.Size = New System.Drawing.Size(72, 20)
        Me.tbUCk.TabIndex = 0
        Me.tbUCk.TabStop = False
        Me.tbUCk.Tag = "Entre el Código para Buscar al Contratado"
        Me.tbUCk.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'mNumCk
        '
        Me.mNumCk.BackColor = System.Drawing.Color.LemonChiffon
        Me.mNumCk.InsertKeyMode = System.Windows.Forms.InsertKeyMode.Insert
        Me.mNumCk.Location = New System.Drawing.Point(4, 7)
        Me.mNumCk.Mask = "##########"
        Me.mNumCk.Name = "mNumCk"
        Me.mNumCk.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.mNumCk.ShortcutsEnabled = False
        Me.mNumCk.Size = New System.Drawing.Size(72, 20)
        Me.mNumCk.TabIndex = 589
        Me.mNumCk.TabStop = False
        Me.mNumCk.Tag = ""
        Me.mNumCk.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.mNumCk.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.mNumCk.ValidatingType = GetType(Date)
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.rbd1)
        Me.Panel2.Controls.Add(Me.rbd2)
        Me.Panel2.Controls.Add(Me.rbd4)
        Me.Panel2.Controls.Add(Me.rbd3)
        Me.Panel2.Location = New System.Drawing.Point(310, 247)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(148, 93)
        Me.Panel2.TabIndex = 593
        '
        'rbd1
        '
        Me.rbd1.AutoSize = True
        Me.rbd1.CausesValidation = False
        Me.rbd1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbd1.ForeColor = System.Drawing.Color.DarkViolet
        Me.rbd1.Location = New System.Drawing.Point(4, 6)
        Me.rbd1.Name = "rbd1"
        Me.rbd1.Size = New System.Drawing.Size(60, 17)
        Me.rbd1.TabIndex = 586
        Me.rbd1.Text = "Todos"
        Me.rbd1.UseVisualStyleBackColor = True
        '
        'rbd2
        '
        Me.rbd2.AutoSize = True
        Me.rbd2.CausesValidation = False
        Me.rbd2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbd2.ForeColor = System.Drawing.Color.DarkViolet
        Me.rbd2.Location = New System.Drawing.Point(4, 26)
        Me.rbd2.Name = "rbd2"
        Me.rbd2.Size = New System.Drawing.Size(124, 17)
        Me.rbd2.TabIndex = 586
        Me.rbd2.Text = "Un Departamento"
        Me.rbd2.UseVisualStyleBackColor = True
        '
        'rbd4
        '
        Me.rbd4.AutoSize = True
        Me.rbd4.CausesValidation = False
        Me.rbd4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbd4.ForeColor = System.Drawing.Color.DarkViolet
        Me.rbd4.Location = New System.Drawing.Point(4, 66)
        Me.rbd4.Name = "rbd4"
        Me.rbd4.Size = New System.Drawing.Size(106, 17)
        Me.rbd4.TabIndex = 586
        Me.rbd4.Text = "Una Categoria"
        Me.rbd4.UseVisualStyleBackColor = True
        '
        'rbd3
        '
        Me.rbd3.AutoSize = True
        Me.rbd3.CausesValidation = False
        Me.rbd3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbd3.ForeColor = System.Drawing.Color.DarkViolet
        Me.rbd3.Location = New System.Drawing.Point(4, 46)
        Me.rbd3.Name = "rbd3"
        Me.rbd3.Size = New System.Drawing.Size(95, 17)
        Me.rbd3.TabIndex = 586
        Me.rbd3.Text = "Un Proyecto"
        Me.rbd3.UseVisualStyleBackColor = True
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.rb1)
        Me.Panel11.Controls.Add(Me.rb2)
        Me.Panel11.Controls.Add(Me.rb4)
        Me.Panel11.Controls.Add(Me.rb3)
        Me.Panel11.Location = New System.Drawing.Point(310, 128)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(135, 93)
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
        Me.rb1.Size = New System.Drawing.Size(84, 17)
        Me.rb1.TabIndex = 586
        Me.rb1.Text = "Sin Sorteo"
        Me.rb1.UseVisualStyleBackColor = True
        '
        'rb2
        '
        Me.rb2.AutoSize = True
        Me.rb2.CausesValidation = False
        Me.rb2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb2.ForeColor = System.Drawing.Color.DarkViolet
        Me.rb2.Location = New System.Drawing.Point(4, 26)
        Me.rb2.Name = "rb2"
        Me.rb2.Size = New System.Drawing.Size(127, 17)
        Me.rb2.TabIndex = 586
        Me.rb2.Text = "Por Departamento"
        Me.rb2.UseVisualStyleBackColor = True
        '
        'rb4
        '
        Me.rb4.AutoSize = True
        Me.rb4.CausesValidation = False
        Me.rb4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb4.ForeColor = System.Drawing.Color.DarkViolet
        Me.rb4.Location = New System.Drawing.Point(4, 66)
        Me.rb4.Name = "rb4"
        Me.rb4.Size = New System.Drawing.Size(102, 17)
        Me.rb4.TabIndex = 586
        Me.rb4.Text = "Por Categoria"
        Me.rb4.UseVisualStyleBackColor = True
        '
        'rb3
        '
        Me.rb3.AutoSize = True
        Me.rb3.CausesValidation = False
        Me.rb3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb3.ForeColor = System.Drawing.Color.DarkViolet
        Me.rb3.Location = New System.Drawing.Point(4, 46)
        Me.rb3.Name = "rb3"
        Me.rb3.Size = New System.Drawing.Size(98, 17)
        Me.rb3.TabIndex = 586
        Me.rb3.Text = "Por Proyecto"
        Me.rb3.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.MediumVioletRed
        Me.Label11.Location = New System.Drawing.Point(188, 501)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(452, 40)
        Me.Label11.TabIndex = 11
        Me.Label11.Text = "Para cambiar las fuentes de impresión utilice la pantalla de Configurar Cheques/Co" & _
    "mprobantes en el menu Configuración"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lbExplic
        '
        Me.lbExplic.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbExplic.ForeColor = System.Drawing.Color.MediumVioletRed
        Me.lbExplic.Location = New System.Drawing.Point(38, 19)
        Me.lbExplic.Name = "lbExplic"
        Me.lbExplic.Size = New System.Drawing.Size(165, 29)
        Me.lbExplic.TabIndex = 11
        Me.lbExplic.Text = "Un Click sobre la fecha de Pagos que desea Imprimir"
        Me.lbExplic.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ub2
        '
        Appearance43.BackColor = System.Drawing.Color.LimeGreen
        Appearance43.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance43.BackColorDisabled = System.Drawing.Color.DarkGray
        Appearance43.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance43.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub2.Appearance = Appearance43
        Me.ub2.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
        Me.ub2.Location = New System.Drawing.Point(779, 504)
        Me.ub2.Name = "ub2"
        Me.ub2.Size = New System.Drawing.Size(195, 30)
        Me.ub2.TabIndex = 582
        Me.ub2.TabStop = False
        Me.ub2.Text = "Configurar Cheques/Comprobantes"
        Me.ub2.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub2.WrapText = False
        '
        'ub1
        '
        Appearance51.BackColor = System.Drawing.Color.LimeGreen
        Appearance51.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance51.BackColorDisabled = System.Drawing.Color.DarkGray
        Appearance51.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance51.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub1.Appearance = Appearance51
        Me.ub1.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
        Me.ub1.Location = New System.Drawing.Point(664, 504)
        Me.ub1.Name = "ub1"
        Me.ub1.Size = New System.Drawing.Size(93, 30)
        Me.ub1.TabIndex = 582
        Me.ub1.TabStop = False
        Me.ub1.Text = "Imprimir Pagos"
        Me.ub1.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub1.WrapText = False
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label20.Location = New System.Drawing.Point(490, 458)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(308, 18)
        Me.Label20.TabIndex = 9
        Me.Label20.Text = "Total de cheques/comprobante para Imprimir:"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label7.Location = New System.Drawing.Point(392, 62)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(406, 18)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Fecha de Impresión (En blanco se usa la fecha de los pagos)"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label12.Location = New System.Drawing.Point(305, 231)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(151, 15)
        Me.Label12.TabIndex = 9
        Me.Label12.Text = "Impresión debe incluir"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label4.Location = New System.Drawing.Point(305, 112)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(61, 15)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Sorteo"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.Panel4)
        Me.Panel5.Location = New System.Drawing.Point(975, 16)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(580, 376)
        Me.Panel5.TabIndex = 613
        Me.Panel5.Visible = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.ProgressBar1)
        Me.Panel4.Controls.Add(Me.tbSubject)
        Me.Panel4.Controls.Add(Me.tbEmailFrom)
        Me.Panel4.Controls.Add(Me.RichTextBox1)
        Me.Panel4.Controls.Add(Me.ub7)
        Me.Panel4.Controls.Add(Me.ub6)
        Me.Panel4.Controls.Add(Me.Label5)
        Me.Panel4.Controls.Add(Me.Label13)
        Me.Panel4.Controls.Add(Me.Label14)
        Me.Panel4.Controls.Add(Me.Label18)
        Me.Panel4.Controls.Add(Me.Label17)
        Me.Panel4.Controls.Add(Me.Label15)
        Me.Panel4.Controls.Add(Me.Label16)
        Me.Panel4.Controls.Add(Me.Label19)
        Me.Panel4.Location = New System.Drawing.Point(4, 6)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(569, 362)
        Me.Panel4.TabIndex = 612
        '
        'ProgressBar1
        '
        Appearance29.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Appearance29.BorderColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Appearance29.FontData.BoldAsString = "True"
        Appearance29.ForeColor = System.Drawing.Color.Black
        Me.ProgressBar1.Appearance = Appearance29
        Me.ProgressBar1.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Appearance54.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Appearance54.FontData.BoldAsString = "True"
        Appearance54.ForeColor = System.Drawing.Color.Black
        Me.ProgressBar1.FillAppearance = Appearance54
        Me.ProgressBar1.Location = New System.Drawing.Point(20, 330)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(423, 19)
        Me.ProgressBar1.TabIndex = 615
        Me.ProgressBar1.Text = "[Formatted]"
        Me.ProgressBar1.Visible = False
        '
        'tbSubject
        '
        Me.tbSubject.Location = New System.Drawing.Point(119, 82)
        Me.tbSubject.Name = "tbSubject"
        Me.tbSubject.Size = New System.Drawing.Size(235, 20)
        Me.tbSubject.TabIndex = 613
        '
        'tbEmailFrom
        '
        Me.tbEmailFrom.Location = New System.Drawing.Point(119, 35)
        Me.tbEmailFrom.Name = "tbEmailFrom"
        Me.tbEmailFrom.Size = New System.Drawing.Size(235, 20)
        Me.tbEmailFrom.TabIndex = 612
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Location = New System.Drawing.Point(15, 125)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(535, 160)
        Me.RichTextBox1.TabIndex = 614
        Me.RichTextBox1.Text = ""
        '
        'ub7
        '
        Appearance52.BackColor = System.Drawing.Color.Gold
        Appearance52.BackColor2 = System.Drawing.Color.Yellow
        Appearance52.BackColorDisabled = System.Drawing.Color.Silver
        Appearance52.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance52.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance52.BackGradientStyle = Infragistics.Win.GradientStyle.GlassBottom37
        Appearance52.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub7.Appearance = Appearance52
        Me.ub7.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
        Appearance45.BackColorDisabled = System.Drawing.Color.Silver
        Appearance45.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance45.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance45.BackHatchStyle = Infragistics.Win.BackHatchStyle.Horizontal
        Me.ub7.HotTrackAppearance = Appearance45
        Me.ub7.Location = New System.Drawing.Point(468, 329)
        Me.ub7.Name = "ub7"
        Me.ub7.Size = New System.Drawing.Size(81, 26)
        Me.ub7.TabIndex = 611
        Me.ub7.TabStop = False
        Me.ub7.Text = "Salir"
        Me.ub7.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub7.WrapText = False
        '
        'ub6
        '
        Appearance53.BackColor = System.Drawing.Color.Gold
        Appearance53.BackColor2 = System.Drawing.Color.Yellow
        Appearance53.BackColorDisabled = System.Drawing.Color.Silver
        Appearance53.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance53.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance53.BackGradientStyle = Infragistics.Win.GradientStyle.GlassBottom37
        Appearance53.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub6.Appearance = Appearance53
        Me.ub6.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
        Appearance46.BackColorDisabled = System.Drawing.Color.Silver
        Appearance46.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance46.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance46.BackHatchStyle = Infragistics.Win.BackHatchStyle.Horizontal
        Me.ub6.HotTrackAppearance = Appearance46
        Me.ub6.Location = New System.Drawing.Point(468, 298)
        Me.ub6.Name = "ub6"
        Me.ub6.Size = New System.Drawing.Size(81, 26)
        Me.ub6.TabIndex = 611
        Me.ub6.TabStop = False
        Me.ub6.Text = "Enviar Ahora"
        Me.ub6.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub6.WrapText = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(16, 85)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(97, 13)
        Me.Label5.TabIndex = 592
        Me.Label5.Text = "Tema (Subject):"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Crimson
        Me.Label13.Location = New System.Drawing.Point(3, 9)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(227, 20)
        Me.Label13.TabIndex = 592
        Me.Label13.Text = "Enviar Talonarios por Email"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(16, 39)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(98, 13)
        Me.Label14.TabIndex = 592
        Me.Label14.Text = "Email de (From):"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Crimson
        Me.Label18.Location = New System.Drawing.Point(65, 59)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(422, 13)
        Me.Label18.TabIndex = 592
        Me.Label18.Text = "^^Puede entrar su Email Default en el menú de Crear/Editar Compañía^^"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.MediumVioletRed
        Me.Label17.Location = New System.Drawing.Point(357, 37)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(161, 13)
        Me.Label17.TabIndex = 592
        Me.Label17.Text = "<< Entre su Email por favor"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label17.Visible = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.MediumVioletRed
        Me.Label15.Location = New System.Drawing.Point(16, 303)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(38, 13)
        Me.Label15.TabIndex = 592
        Me.Label15.Text = "Nota:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(55, 303)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(392, 13)
        Me.Label16.TabIndex = 592
        Me.Label16.Text = "Todos los Contratados que incluya tienen que tener Direccion Email"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(14, 110)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(157, 13)
        Me.Label19.TabIndex = 592
        Me.Label19.Text = "Entre el Mensaje del Email"
        '
        'ImprimirCkComp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(196, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(995, 642)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(PictureBox2)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "ImprimirCkComp"
        Me.ShowInTaskbar = False
        Me.Text = "Imprimir Cheques o Comprobantes"
        CType(PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label10 As Label
    Friend WithEvents Label38 As Label
    Friend WithEvents ListBox1 As ListBox
    Friend WithEvents tbCodigoS As TextBox
    Friend WithEvents lbExplic As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents ub1 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents ListBox2 As ListBox
    Friend WithEvents ListBox3 As ListBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Panel11 As Panel
    Friend WithEvents rb1 As RadioButton
    Friend WithEvents rb2 As RadioButton
    Friend WithEvents rb3 As RadioButton
    Friend WithEvents Label6 As Label
    Friend WithEvents rb4 As RadioButton
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents mbFecha As MaskedTextBox
    Friend WithEvents tbUCk As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents rbd1 As RadioButton
    Friend WithEvents rbd2 As RadioButton
    Friend WithEvents rbd4 As RadioButton
    Friend WithEvents rbd3 As RadioButton
    Friend WithEvents Label12 As Label
    Friend WithEvents ub2 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents Panel3 As Panel
    Friend WithEvents ub3 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents ListBox4 As ListBox
    Friend WithEvents mNumCk As MaskedTextBox
    Friend WithEvents ub4 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents ReSize1 As LarcomAndYoung.Windows.Forms.ReSize
    Friend WithEvents ck1 As CheckBox
    Friend WithEvents ub5 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents ProgressBar1 As Infragistics.Win.UltraWinProgressBar.UltraProgressBar
    Friend WithEvents tbSubject As TextBox
    Friend WithEvents tbEmailFrom As TextBox
    Friend WithEvents RichTextBox1 As RichTextBox
    Friend WithEvents ub7 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents ub6 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents Label5 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents ub26 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents Label20 As Label
    Friend WithEvents lbCant As Label
End Class
