<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PagoDirecto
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PagoDirecto))
        Dim Label27 As System.Windows.Forms.Label
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.ReSize1 = New LarcomAndYoung.Windows.Forms.ReSize(Me.components)
        Me.UltraGridBagLayoutPanel1 = New Infragistics.Win.Misc.UltraGridBagLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.ub1 = New Infragistics.Win.Misc.UltraButton()
        Me.ub2 = New Infragistics.Win.Misc.UltraButton()
        Me.Panel22 = New System.Windows.Forms.Panel()
        Me.ub3 = New Infragistics.Win.Misc.UltraButton()
        Me.tbID = New System.Windows.Forms.TextBox()
        Me.tbRuta = New System.Windows.Forms.TextBox()
        Me.tbNombre = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ub5 = New Infragistics.Win.Misc.UltraButton()
        Me.ub6 = New Infragistics.Win.Misc.UltraButton()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.mFechaNYT = New System.Windows.Forms.MaskedTextBox()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.ub7 = New Infragistics.Win.Misc.UltraButton()
        Me.ub8 = New Infragistics.Win.Misc.UltraButton()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.mFechaPre = New System.Windows.Forms.MaskedTextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.ub12 = New Infragistics.Win.Misc.UltraButton()
        Me.UltraButton1 = New Infragistics.Win.Misc.UltraButton()
        Me.ub9 = New Infragistics.Win.Misc.UltraButton()
        Me.UltraButton2 = New Infragistics.Win.Misc.UltraButton()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.ListBox2 = New System.Windows.Forms.ListBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.ub13 = New Infragistics.Win.Misc.UltraButton()
        Me.ub10 = New Infragistics.Win.Misc.UltraButton()
        Me.ub14 = New Infragistics.Win.Misc.UltraButton()
        Me.mFechaReg = New System.Windows.Forms.MaskedTextBox()
        Me.ck2 = New System.Windows.Forms.CheckBox()
        Me.ck1 = New System.Windows.Forms.CheckBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.ub15 = New Infragistics.Win.Misc.UltraButton()
        PictureBox2 = New System.Windows.Forms.PictureBox()
        Label27 = New System.Windows.Forms.Label()
        CType(PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGridBagLayoutPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel22.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox2
        '
        PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        PictureBox2.Location = New System.Drawing.Point(7, 6)
        PictureBox2.Name = "PictureBox2"
        PictureBox2.Size = New System.Drawing.Size(45, 38)
        PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        PictureBox2.TabIndex = 115
        PictureBox2.TabStop = False
        '
        'Label27
        '
        Label27.AutoSize = True
        Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label27.ForeColor = System.Drawing.Color.Crimson
        Label27.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label27.Location = New System.Drawing.Point(637, 557)
        Label27.Name = "Label27"
        Label27.Size = New System.Drawing.Size(79, 13)
        Label27.TabIndex = 620
        Label27.Text = "mm/dd/aaaa"
        Label27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label101.Font = New System.Drawing.Font("MS Reference Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label101.ForeColor = System.Drawing.Color.MediumVioletRed
        Me.Label101.Location = New System.Drawing.Point(50, 12)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(163, 28)
        Me.Label101.TabIndex = 22
        Me.Label101.Text = "Pago Directo"
        '
        'ReSize1
        '
        Me.ReSize1.About = Nothing
        Me.ReSize1.AutoCenterFormOnLoad = False
        Me.ReSize1.Enabled = False
        Me.ReSize1.HostContainer = Me
        Me.ReSize1.InitialHostContainerHeight = 674.0R
        Me.ReSize1.InitialHostContainerWidth = 1028.0R
        Me.ReSize1.Tag = Nothing
        '
        'UltraGridBagLayoutPanel1
        '
        Me.UltraGridBagLayoutPanel1.Location = New System.Drawing.Point(347, 513)
        Me.UltraGridBagLayoutPanel1.Name = "UltraGridBagLayoutPanel1"
        Me.UltraGridBagLayoutPanel1.Size = New System.Drawing.Size(52, 33)
        Me.UltraGridBagLayoutPanel1.TabIndex = 585
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label26)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Location = New System.Drawing.Point(5, 534)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1019, 137)
        Me.Panel1.TabIndex = 583
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Cornsilk
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Purple
        Me.Label26.Location = New System.Drawing.Point(7, 33)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(998, 94)
        Me.Label26.TabIndex = 619
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label5.Font = New System.Drawing.Font("MS Reference Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label5.Location = New System.Drawing.Point(8, 5)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(171, 28)
        Me.Label5.TabIndex = 22
        Me.Label5.Text = "Comentarios:"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.BackColor = System.Drawing.Color.Wheat
        Me.ProgressBar1.Location = New System.Drawing.Point(663, 18)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(339, 16)
        Me.ProgressBar1.TabIndex = 611
        Me.ProgressBar1.Visible = False
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(559, 20)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(97, 13)
        Me.Label8.TabIndex = 610
        Me.Label8.Text = "Procesando"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label8.Visible = False
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.DodgerBlue
        Me.Label38.Location = New System.Drawing.Point(1, 53)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(1027, 7)
        Me.Label38.TabIndex = 612
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label1.Font = New System.Drawing.Font("MS Reference Sans Serif", 16.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.MediumVioletRed
        Me.Label1.Location = New System.Drawing.Point(213, 70)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(602, 28)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "Instrucciones Generales para ACH y Pago Directo"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(21, 106)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(987, 64)
        Me.Label2.TabIndex = 610
        Me.Label2.Text = "Este módulo solamente prepara el archivo a transmitir con el programa del banco p" & _
            "ara efectos de pago directo.  El programa no transfiere directamente a la institu" & _
            "ción."
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Purple
        Me.Label3.Location = New System.Drawing.Point(21, 161)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(987, 43)
        Me.Label3.TabIndex = 610
        Me.Label3.Text = resources.GetString("Label3.Text")
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(21, 247)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(987, 64)
        Me.Label4.TabIndex = 610
        Me.Label4.Text = resources.GetString("Label4.Text")
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label6.Font = New System.Drawing.Font("MS Reference Sans Serif", 16.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Crimson
        Me.Label6.Location = New System.Drawing.Point(172, 212)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(685, 28)
        Me.Label6.TabIndex = 22
        Me.Label6.Text = "Procesar archivo ACH de la nómina Actual (en memoria)"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Purple
        Me.Label7.Location = New System.Drawing.Point(357, 370)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(297, 19)
        Me.Label7.TabIndex = 610
        Me.Label7.Text = "La Nómina Actual en memoria es de:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(658, 370)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(97, 19)
        Me.Label9.TabIndex = 610
        Me.Label9.Text = "Fecha"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Purple
        Me.Label11.Location = New System.Drawing.Point(19, 413)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(635, 19)
        Me.Label11.TabIndex = 610
        Me.Label11.Text = "Entre la fecha en que será efectiva esta nómina en las cuentas de Empleados"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(30, 439)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(987, 32)
        Me.Label12.TabIndex = 610
        Me.Label12.Text = "El archivo se salva con el nombre > Trapag1.nmi ó PreNotes.nmi . . . y se salva al" & _
            " directorio \Zenvorio\Dratavio.nmpr\PagDir"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ub1
        '
        Appearance1.BackColor = System.Drawing.Color.Gold
        Appearance1.BackColor2 = System.Drawing.Color.Yellow
        Appearance1.BackColorDisabled = System.Drawing.Color.Silver
        Appearance1.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance1.BackGradientAlignment = Infragistics.Win.GradientAlignment.Form
        Appearance1.BackGradientStyle = CType(24, Infragistics.Win.GradientStyle)
        Appearance1.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub1.Appearance = Appearance1
        Me.ub1.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton
        Appearance11.BackColorDisabled = System.Drawing.Color.Silver
        Appearance11.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance11.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance11.BackHatchStyle = Infragistics.Win.BackHatchStyle.Horizontal
        Me.ub1.HotTrackAppearance = Appearance11
        Me.ub1.Location = New System.Drawing.Point(447, 474)
        Me.ub1.Name = "ub1"
        Me.ub1.Size = New System.Drawing.Size(136, 49)
        Me.ub1.TabIndex = 614
        Me.ub1.TabStop = False
        Me.ub1.Text = "Preparar el Archivo para Transmitir"
        Me.ub1.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        '
        'ub2
        '
        Appearance2.BackColor = System.Drawing.Color.Gold
        Appearance2.BackColor2 = System.Drawing.Color.Yellow
        Appearance2.BackColorDisabled = System.Drawing.Color.Silver
        Appearance2.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance2.BackGradientAlignment = Infragistics.Win.GradientAlignment.Form
        Appearance2.BackGradientStyle = CType(24, Infragistics.Win.GradientStyle)
        Appearance2.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub2.Appearance = Appearance2
        Me.ub2.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton
        Appearance10.BackColorDisabled = System.Drawing.Color.Silver
        Appearance10.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance10.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance10.BackHatchStyle = Infragistics.Win.BackHatchStyle.Horizontal
        Me.ub2.HotTrackAppearance = Appearance10
        Me.ub2.Location = New System.Drawing.Point(9, 474)
        Me.ub2.Name = "ub2"
        Me.ub2.Size = New System.Drawing.Size(136, 49)
        Me.ub2.TabIndex = 614
        Me.ub2.TabStop = False
        Me.ub2.Text = "Entrar Datos Banco"
        Me.ub2.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        '
        'Panel22
        '
        Me.Panel22.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(211, Byte), Integer))
        Me.Panel22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel22.Controls.Add(Me.ub3)
        Me.Panel22.Controls.Add(Me.tbID)
        Me.Panel22.Controls.Add(Me.tbRuta)
        Me.Panel22.Controls.Add(Me.tbNombre)
        Me.Panel22.Controls.Add(Me.Label17)
        Me.Panel22.Controls.Add(Me.Label15)
        Me.Panel22.Controls.Add(Me.Label14)
        Me.Panel22.Location = New System.Drawing.Point(11, 40)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New System.Drawing.Size(656, 163)
        Me.Panel22.TabIndex = 583
        '
        'ub3
        '
        Appearance3.BackColor = System.Drawing.Color.Gold
        Appearance3.BackColor2 = System.Drawing.Color.Yellow
        Appearance3.BackColorDisabled = System.Drawing.Color.Silver
        Appearance3.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance3.BackGradientAlignment = Infragistics.Win.GradientAlignment.Form
        Appearance3.BackGradientStyle = CType(24, Infragistics.Win.GradientStyle)
        Appearance3.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub3.Appearance = Appearance3
        Me.ub3.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton
        Appearance13.BackColorDisabled = System.Drawing.Color.Silver
        Appearance13.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance13.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance13.BackHatchStyle = Infragistics.Win.BackHatchStyle.Horizontal
        Me.ub3.HotTrackAppearance = Appearance13
        Me.ub3.Location = New System.Drawing.Point(534, 109)
        Me.ub3.Name = "ub3"
        Me.ub3.Size = New System.Drawing.Size(114, 35)
        Me.ub3.TabIndex = 614
        Me.ub3.TabStop = False
        Me.ub3.Text = "Registrar / Salir"
        '
        'tbID
        '
        Me.tbID.BackColor = System.Drawing.Color.AntiqueWhite
        Me.tbID.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbID.Location = New System.Drawing.Point(229, 85)
        Me.tbID.MaxLength = 9
        Me.tbID.Name = "tbID"
        Me.tbID.Size = New System.Drawing.Size(89, 20)
        Me.tbID.TabIndex = 3
        '
        'tbRuta
        '
        Me.tbRuta.BackColor = System.Drawing.Color.AntiqueWhite
        Me.tbRuta.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbRuta.Location = New System.Drawing.Point(229, 54)
        Me.tbRuta.MaxLength = 9
        Me.tbRuta.Name = "tbRuta"
        Me.tbRuta.Size = New System.Drawing.Size(202, 20)
        Me.tbRuta.TabIndex = 1
        '
        'tbNombre
        '
        Me.tbNombre.BackColor = System.Drawing.Color.AntiqueWhite
        Me.tbNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbNombre.Location = New System.Drawing.Point(229, 24)
        Me.tbNombre.Name = "tbNombre"
        Me.tbNombre.Size = New System.Drawing.Size(259, 20)
        Me.tbNombre.TabIndex = 0
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(25, 86)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(198, 19)
        Me.Label17.TabIndex = 610
        Me.Label17.Text = "Número ID del Cliente"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(25, 55)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(198, 19)
        Me.Label15.TabIndex = 610
        Me.Label15.Text = "Número de Ruta"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(25, 25)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(198, 19)
        Me.Label14.TabIndex = 610
        Me.Label14.Text = "Nombre del Banco"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label13.Font = New System.Drawing.Font("MS Reference Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label13.Location = New System.Drawing.Point(11, 7)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(280, 28)
        Me.Label13.TabIndex = 22
        Me.Label13.Text = "Información del Banco"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Panel22)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Location = New System.Drawing.Point(980, 205)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(676, 225)
        Me.Panel2.TabIndex = 583
        Me.Panel2.Visible = False
        '
        'ub5
        '
        Appearance4.BackColor = System.Drawing.Color.Gold
        Appearance4.BackColor2 = System.Drawing.Color.Yellow
        Appearance4.BackColorDisabled = System.Drawing.Color.Silver
        Appearance4.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance4.BackGradientAlignment = Infragistics.Win.GradientAlignment.Form
        Appearance4.BackGradientStyle = CType(24, Infragistics.Win.GradientStyle)
        Appearance4.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub5.Appearance = Appearance4
        Me.ub5.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton
        Appearance14.BackColorDisabled = System.Drawing.Color.Silver
        Appearance14.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance14.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance14.BackHatchStyle = Infragistics.Win.BackHatchStyle.Horizontal
        Me.ub5.HotTrackAppearance = Appearance14
        Me.ub5.Location = New System.Drawing.Point(591, 474)
        Me.ub5.Name = "ub5"
        Me.ub5.Size = New System.Drawing.Size(136, 49)
        Me.ub5.TabIndex = 614
        Me.ub5.TabStop = False
        Me.ub5.Text = "Nóminas ya Trasladadas"
        Me.ub5.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        '
        'ub6
        '
        Appearance5.BackColor = System.Drawing.Color.Gold
        Appearance5.BackColor2 = System.Drawing.Color.Yellow
        Appearance5.BackColorDisabled = System.Drawing.Color.Silver
        Appearance5.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance5.BackGradientAlignment = Infragistics.Win.GradientAlignment.Form
        Appearance5.BackGradientStyle = CType(24, Infragistics.Win.GradientStyle)
        Appearance5.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub6.Appearance = Appearance5
        Me.ub6.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton
        Appearance6.BackColorDisabled = System.Drawing.Color.Silver
        Appearance6.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance6.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance6.BackHatchStyle = Infragistics.Win.BackHatchStyle.Horizontal
        Me.ub6.HotTrackAppearance = Appearance6
        Me.ub6.Location = New System.Drawing.Point(303, 474)
        Me.ub6.Name = "ub6"
        Me.ub6.Size = New System.Drawing.Size(136, 49)
        Me.ub6.TabIndex = 614
        Me.ub6.TabStop = False
        Me.ub6.Text = "Pre-Notas"
        Me.ub6.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Label27)
        Me.Panel3.Controls.Add(Me.mFechaNYT)
        Me.Panel3.Controls.Add(Me.ListBox1)
        Me.Panel3.Controls.Add(Me.Label16)
        Me.Panel3.Controls.Add(Me.ub7)
        Me.Panel3.Controls.Add(Me.ub8)
        Me.Panel3.Location = New System.Drawing.Point(934, 417)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1023, 609)
        Me.Panel3.TabIndex = 616
        Me.Panel3.Visible = False
        '
        'mFechaNYT
        '
        Me.mFechaNYT.BackColor = System.Drawing.Color.Honeydew
        Me.mFechaNYT.Culture = New System.Globalization.CultureInfo("es-PR")
        Me.mFechaNYT.Location = New System.Drawing.Point(640, 575)
        Me.mFechaNYT.Mask = "##/##/####"
        Me.mFechaNYT.Name = "mFechaNYT"
        Me.mFechaNYT.Size = New System.Drawing.Size(72, 20)
        Me.mFechaNYT.TabIndex = 619
        Me.mFechaNYT.Tag = "Entre la Fecha de Ingreso"
        Me.mFechaNYT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mFechaNYT.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'ListBox1
        '
        Me.ListBox1.AllowDrop = True
        Me.ListBox1.BackColor = System.Drawing.Color.LightCyan
        Me.ListBox1.CausesValidation = False
        Me.ListBox1.ColumnWidth = 120
        Me.ListBox1.Location = New System.Drawing.Point(4, 6)
        Me.ListBox1.MultiColumn = True
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(1014, 537)
        Me.ListBox1.TabIndex = 617
        Me.ListBox1.TabStop = False
        Me.ListBox1.UseTabStops = False
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Purple
        Me.Label16.Location = New System.Drawing.Point(7, 575)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(635, 19)
        Me.Label16.TabIndex = 615
        Me.Label16.Text = "Entre la fecha en que será efectiva esta nómina en las cuentas de Empleados . . ." & _
            " ."
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ub7
        '
        Appearance16.BackColor = System.Drawing.Color.LimeGreen
        Appearance16.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance16.BackGradientAlignment = Infragistics.Win.GradientAlignment.Form
        Appearance16.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub7.Appearance = Appearance16
        Me.ub7.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton
        Appearance17.BackColorDisabled = System.Drawing.Color.Silver
        Appearance17.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance17.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance17.BackHatchStyle = Infragistics.Win.BackHatchStyle.Horizontal
        Me.ub7.HotTrackAppearance = Appearance17
        Me.ub7.Location = New System.Drawing.Point(919, 573)
        Me.ub7.Name = "ub7"
        Me.ub7.Size = New System.Drawing.Size(98, 26)
        Me.ub7.TabIndex = 600
        Me.ub7.TabStop = False
        Me.ub7.Text = "Pantalla Anterior"
        Me.ub7.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        '
        'ub8
        '
        Appearance18.BackColor = System.Drawing.Color.Gold
        Appearance18.BackColor2 = System.Drawing.Color.Yellow
        Appearance18.BackColorDisabled = System.Drawing.Color.Silver
        Appearance18.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance18.BackGradientAlignment = Infragistics.Win.GradientAlignment.Form
        Appearance18.BackGradientStyle = CType(24, Infragistics.Win.GradientStyle)
        Appearance18.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub8.Appearance = Appearance18
        Me.ub8.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton
        Appearance7.BackColorDisabled = System.Drawing.Color.Silver
        Appearance7.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance7.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance7.BackHatchStyle = Infragistics.Win.BackHatchStyle.Horizontal
        Me.ub8.HotTrackAppearance = Appearance7
        Me.ub8.Location = New System.Drawing.Point(722, 573)
        Me.ub8.Name = "ub8"
        Me.ub8.Size = New System.Drawing.Size(186, 26)
        Me.ub8.TabIndex = 614
        Me.ub8.TabStop = False
        Me.ub8.Text = "Procesar Archivo Nuevamente"
        Me.ub8.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Label24)
        Me.Panel4.Controls.Add(Me.Label10)
        Me.Panel4.Controls.Add(Me.Label23)
        Me.Panel4.Controls.Add(Me.mFechaPre)
        Me.Panel4.Controls.Add(Me.TextBox2)
        Me.Panel4.Controls.Add(Me.Label18)
        Me.Panel4.Controls.Add(Me.ub12)
        Me.Panel4.Controls.Add(Me.UltraButton1)
        Me.Panel4.Controls.Add(Me.ub9)
        Me.Panel4.Controls.Add(Me.UltraButton2)
        Me.Panel4.Controls.Add(Me.Label19)
        Me.Panel4.Controls.Add(Me.Label21)
        Me.Panel4.Controls.Add(Me.Label20)
        Me.Panel4.Location = New System.Drawing.Point(974, 441)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1023, 478)
        Me.Panel4.TabIndex = 616
        Me.Panel4.Visible = False
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Purple
        Me.Label24.Location = New System.Drawing.Point(398, 151)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(297, 19)
        Me.Label24.TabIndex = 619
        Me.Label24.Text = "La Nómina Actual en memoria es de:"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(699, 151)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(97, 19)
        Me.Label10.TabIndex = 620
        Me.Label10.Text = "Fecha"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Crimson
        Me.Label23.Location = New System.Drawing.Point(756, 227)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(86, 19)
        Me.Label23.TabIndex = 618
        Me.Label23.Text = "mm/dd/aaaa"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'mFechaPre
        '
        Me.mFechaPre.BackColor = System.Drawing.Color.Honeydew
        Me.mFechaPre.Culture = New System.Globalization.CultureInfo("es-PR")
        Me.mFechaPre.Location = New System.Drawing.Point(762, 251)
        Me.mFechaPre.Mask = "##/##/####"
        Me.mFechaPre.Name = "mFechaPre"
        Me.mFechaPre.Size = New System.Drawing.Size(72, 20)
        Me.mFechaPre.TabIndex = 617
        Me.mFechaPre.Tag = "Entre la Fecha de Ingreso"
        Me.mFechaPre.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mFechaPre.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.LemonChiffon
        Me.TextBox2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox2.Location = New System.Drawing.Point(642, 576)
        Me.TextBox2.MaxLength = 20
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(67, 20)
        Me.TextBox2.TabIndex = 616
        Me.TextBox2.TabStop = False
        Me.TextBox2.Tag = ""
        Me.TextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Purple
        Me.Label18.Location = New System.Drawing.Point(7, 575)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(635, 19)
        Me.Label18.TabIndex = 615
        Me.Label18.Text = "Entre la fecha en que será efectiva esta nómina en las cuentas de Empleados . . ." & _
            " ."
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ub12
        '
        Appearance8.BackColor = System.Drawing.Color.LimeGreen
        Appearance8.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance8.BackGradientAlignment = Infragistics.Win.GradientAlignment.Form
        Appearance8.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub12.Appearance = Appearance8
        Me.ub12.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton
        Appearance9.BackColorDisabled = System.Drawing.Color.Silver
        Appearance9.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance9.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance9.BackHatchStyle = Infragistics.Win.BackHatchStyle.Horizontal
        Me.ub12.HotTrackAppearance = Appearance9
        Me.ub12.Location = New System.Drawing.Point(930, 417)
        Me.ub12.Name = "ub12"
        Me.ub12.Size = New System.Drawing.Size(58, 30)
        Me.ub12.TabIndex = 615
        Me.ub12.TabStop = False
        Me.ub12.Text = "Salir"
        Me.ub12.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        '
        'UltraButton1
        '
        Appearance12.BackColor = System.Drawing.Color.LimeGreen
        Appearance12.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance12.BackGradientAlignment = Infragistics.Win.GradientAlignment.Form
        Appearance12.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.UltraButton1.Appearance = Appearance12
        Me.UltraButton1.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton
        Appearance15.BackColorDisabled = System.Drawing.Color.Silver
        Appearance15.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance15.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance15.BackHatchStyle = Infragistics.Win.BackHatchStyle.Horizontal
        Me.UltraButton1.HotTrackAppearance = Appearance15
        Me.UltraButton1.Location = New System.Drawing.Point(919, 573)
        Me.UltraButton1.Name = "UltraButton1"
        Me.UltraButton1.Size = New System.Drawing.Size(98, 26)
        Me.UltraButton1.TabIndex = 600
        Me.UltraButton1.TabStop = False
        Me.UltraButton1.Text = "Pantalla Anterior"
        Me.UltraButton1.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        '
        'ub9
        '
        Appearance19.BackColor = System.Drawing.Color.Gold
        Appearance19.BackColor2 = System.Drawing.Color.Yellow
        Appearance19.BackColorDisabled = System.Drawing.Color.Silver
        Appearance19.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance19.BackGradientAlignment = Infragistics.Win.GradientAlignment.Form
        Appearance19.BackGradientStyle = CType(24, Infragistics.Win.GradientStyle)
        Appearance19.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub9.Appearance = Appearance19
        Me.ub9.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton
        Appearance20.BackColorDisabled = System.Drawing.Color.Silver
        Appearance20.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance20.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance20.BackHatchStyle = Infragistics.Win.BackHatchStyle.Horizontal
        Me.ub9.HotTrackAppearance = Appearance20
        Me.ub9.Location = New System.Drawing.Point(747, 321)
        Me.ub9.Name = "ub9"
        Me.ub9.Size = New System.Drawing.Size(157, 59)
        Me.ub9.TabIndex = 614
        Me.ub9.TabStop = False
        Me.ub9.Text = "Procesar Pre-Notas"
        Me.ub9.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        '
        'UltraButton2
        '
        Appearance21.BackColor = System.Drawing.Color.Gold
        Appearance21.BackColor2 = System.Drawing.Color.Yellow
        Appearance21.BackColorDisabled = System.Drawing.Color.Silver
        Appearance21.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance21.BackGradientAlignment = Infragistics.Win.GradientAlignment.Form
        Appearance21.BackGradientStyle = CType(24, Infragistics.Win.GradientStyle)
        Appearance21.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.UltraButton2.Appearance = Appearance21
        Me.UltraButton2.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton
        Appearance22.BackColorDisabled = System.Drawing.Color.Silver
        Appearance22.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance22.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance22.BackHatchStyle = Infragistics.Win.BackHatchStyle.Horizontal
        Me.UltraButton2.HotTrackAppearance = Appearance22
        Me.UltraButton2.Location = New System.Drawing.Point(722, 573)
        Me.UltraButton2.Name = "UltraButton2"
        Me.UltraButton2.Size = New System.Drawing.Size(186, 26)
        Me.UltraButton2.TabIndex = 614
        Me.UltraButton2.TabStop = False
        Me.UltraButton2.Text = "Procesar Archivo Nuevamente"
        Me.UltraButton2.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Purple
        Me.Label19.Location = New System.Drawing.Point(9, 26)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(987, 69)
        Me.Label19.TabIndex = 610
        Me.Label19.Text = "Este módulo es para crear las Pre-Notas en las cuentas de los empleados." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Cada nuevo e" & _
            "mpleado requiere este proceso para registrarse en el portal del banco escogido" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Crimson
        Me.Label21.Location = New System.Drawing.Point(375, 194)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(479, 19)
        Me.Label21.TabIndex = 610
        Me.Label21.Text = "Nota: Entre la fecha para que se active el botón de Proceso"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Purple
        Me.Label20.Location = New System.Drawing.Point(-3, 252)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(763, 19)
        Me.Label20.TabIndex = 610
        Me.Label20.Text = "Entre o cambie esta fecha para indicar cuando será efectiva esta rutina de Pre-No" & _
            "tes en el Banco "
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Crimson
        Me.Label22.Location = New System.Drawing.Point(649, 391)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(86, 19)
        Me.Label22.TabIndex = 610
        Me.Label22.Text = "mm/dd/aaaa"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.ListBox2)
        Me.Panel5.Controls.Add(Me.Label25)
        Me.Panel5.Controls.Add(Me.ub13)
        Me.Panel5.Controls.Add(Me.ub10)
        Me.Panel5.Controls.Add(Me.ub14)
        Me.Panel5.Location = New System.Drawing.Point(1008, 126)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(771, 586)
        Me.Panel5.TabIndex = 616
        Me.Panel5.Visible = False
        '
        'ListBox2
        '
        Me.ListBox2.AllowDrop = True
        Me.ListBox2.BackColor = System.Drawing.Color.LightCyan
        Me.ListBox2.CausesValidation = False
        Me.ListBox2.ColumnWidth = 230
        Me.ListBox2.Location = New System.Drawing.Point(6, 58)
        Me.ListBox2.MultiColumn = True
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(757, 485)
        Me.ListBox2.TabIndex = 617
        Me.ListBox2.TabStop = False
        Me.ListBox2.UseTabStops = False
        '
        'Label25
        '
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Purple
        Me.Label25.Location = New System.Drawing.Point(8, 9)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(752, 40)
        Me.Label25.TabIndex = 615
        Me.Label25.Text = "Los empleados mostrados no tienen información para Pago Directo" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Debe entrar esos datos e" & _
            "n el récord del Empleado"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ub13
        '
        Appearance23.BackColor = System.Drawing.Color.LimeGreen
        Appearance23.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance23.BackGradientAlignment = Infragistics.Win.GradientAlignment.Form
        Appearance23.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub13.Appearance = Appearance23
        Me.ub13.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton
        Appearance24.BackColorDisabled = System.Drawing.Color.Silver
        Appearance24.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance24.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance24.BackHatchStyle = Infragistics.Win.BackHatchStyle.Horizontal
        Me.ub13.HotTrackAppearance = Appearance24
        Me.ub13.Location = New System.Drawing.Point(702, 550)
        Me.ub13.Name = "ub13"
        Me.ub13.Size = New System.Drawing.Size(46, 26)
        Me.ub13.TabIndex = 600
        Me.ub13.TabStop = False
        Me.ub13.Text = "Salir"
        Me.ub13.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        '
        'ub10
        '
        Appearance25.BackColor = System.Drawing.Color.Gold
        Appearance25.BackColor2 = System.Drawing.Color.Yellow
        Appearance25.BackColorDisabled = System.Drawing.Color.Silver
        Appearance25.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance25.BackGradientAlignment = Infragistics.Win.GradientAlignment.Form
        Appearance25.BackGradientStyle = CType(24, Infragistics.Win.GradientStyle)
        Appearance25.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub10.Appearance = Appearance25
        Me.ub10.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton
        Appearance26.BackColorDisabled = System.Drawing.Color.Silver
        Appearance26.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance26.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance26.BackHatchStyle = Infragistics.Win.BackHatchStyle.Horizontal
        Me.ub10.HotTrackAppearance = Appearance26
        Me.ub10.Location = New System.Drawing.Point(527, 550)
        Me.ub10.Name = "ub10"
        Me.ub10.Size = New System.Drawing.Size(79, 26)
        Me.ub10.TabIndex = 614
        Me.ub10.TabStop = False
        Me.ub10.Text = "Continuar"
        Me.ub10.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub10.Visible = False
        '
        'ub14
        '
        Appearance27.BackColor = System.Drawing.Color.Gold
        Appearance27.BackColor2 = System.Drawing.Color.Yellow
        Appearance27.BackColorDisabled = System.Drawing.Color.Silver
        Appearance27.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance27.BackGradientAlignment = Infragistics.Win.GradientAlignment.Form
        Appearance27.BackGradientStyle = CType(24, Infragistics.Win.GradientStyle)
        Appearance27.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub14.Appearance = Appearance27
        Me.ub14.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton
        Appearance28.BackColorDisabled = System.Drawing.Color.Silver
        Appearance28.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance28.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance28.BackHatchStyle = Infragistics.Win.BackHatchStyle.Horizontal
        Me.ub14.HotTrackAppearance = Appearance28
        Me.ub14.Location = New System.Drawing.Point(613, 550)
        Me.ub14.Name = "ub14"
        Me.ub14.Size = New System.Drawing.Size(79, 26)
        Me.ub14.TabIndex = 614
        Me.ub14.TabStop = False
        Me.ub14.Text = "Imprimir"
        Me.ub14.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        '
        'mFechaReg
        '
        Me.mFechaReg.BackColor = System.Drawing.Color.Honeydew
        Me.mFechaReg.Culture = New System.Globalization.CultureInfo("es-PR")
        Me.mFechaReg.Location = New System.Drawing.Point(655, 413)
        Me.mFechaReg.Mask = "##/##/####"
        Me.mFechaReg.Name = "mFechaReg"
        Me.mFechaReg.Size = New System.Drawing.Size(72, 20)
        Me.mFechaReg.TabIndex = 618
        Me.mFechaReg.Tag = "Entre la Fecha de Ingreso"
        Me.mFechaReg.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mFechaReg.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'ck2
        '
        Me.ck2.AutoSize = True
        Me.ck2.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ck2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ck2.Location = New System.Drawing.Point(557, 340)
        Me.ck2.Name = "ck2"
        Me.ck2.Size = New System.Drawing.Size(105, 19)
        Me.ck2.TabIndex = 622
        Me.ck2.Text = "Banco (otro)"
        Me.ck2.UseVisualStyleBackColor = True
        '
        'ck1
        '
        Me.ck1.AutoSize = True
        Me.ck1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ck1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ck1.Location = New System.Drawing.Point(431, 340)
        Me.ck1.Name = "ck1"
        Me.ck1.Size = New System.Drawing.Size(120, 19)
        Me.ck1.TabIndex = 621
        Me.ck1.Text = "Banco Popular"
        Me.ck1.UseVisualStyleBackColor = True
        '
        'Label28
        '
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Crimson
        Me.Label28.Location = New System.Drawing.Point(431, 317)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(267, 19)
        Me.Label28.TabIndex = 620
        Me.Label28.Text = "---------- Escoja el Banco ----------"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'ub15
        '
        Appearance29.BackColor = System.Drawing.Color.MediumAquamarine
        Appearance29.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance29.BackColorDisabled = System.Drawing.Color.DarkGray
        Appearance29.BackGradientAlignment = Infragistics.Win.GradientAlignment.Form
        Appearance29.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub15.Appearance = Appearance29
        Me.ub15.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton
        Me.ub15.Location = New System.Drawing.Point(855, 474)
        Me.ub15.Name = "ub15"
        Me.ub15.Size = New System.Drawing.Size(136, 49)
        Me.ub15.TabIndex = 623
        Me.ub15.TabStop = False
        Me.ub15.Text = "Pantalla Principal"
        Me.ub15.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub15.WrapText = False
        '
        'PagoDirecto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(196, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.CausesValidation = False
        Me.ClientSize = New System.Drawing.Size(1028, 674)
        Me.ControlBox = False
        Me.Controls.Add(Me.ub15)
        Me.Controls.Add(Me.ck2)
        Me.Controls.Add(Me.ck1)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.ub2)
        Me.Controls.Add(Me.ub6)
        Me.Controls.Add(Me.ub5)
        Me.Controls.Add(Me.ub1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(PictureBox2)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label101)
        Me.Controls.Add(Me.mFechaReg)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "PagoDirecto"
        Me.ShowInTaskbar = False
        Me.Text = "Pagos Directo"
        CType(PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGridBagLayoutPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel22.ResumeLayout(False)
        Me.Panel22.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label101 As System.Windows.Forms.Label
    Friend WithEvents ReSize1 As LarcomAndYoung.Windows.Forms.ReSize
    Friend WithEvents UltraGridBagLayoutPanel1 As Infragistics.Win.Misc.UltraGridBagLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ub1 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents ub2 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel22 As System.Windows.Forms.Panel
    Friend WithEvents ub3 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents tbID As System.Windows.Forms.TextBox
    Friend WithEvents tbRuta As System.Windows.Forms.TextBox
    Friend WithEvents tbNombre As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents ub6 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents ub5 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents ub7 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents ub8 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents UltraButton1 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UltraButton2 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents ub9 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents mFechaPre As System.Windows.Forms.MaskedTextBox
    Friend WithEvents ub12 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents ListBox2 As System.Windows.Forms.ListBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents ub13 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents ub14 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents mFechaReg As System.Windows.Forms.MaskedTextBox
    Friend WithEvents ub10 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents mFechaNYT As System.Windows.Forms.MaskedTextBox
    Friend WithEvents ck2 As System.Windows.Forms.CheckBox
    Friend WithEvents ck1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents ub15 As Infragistics.Win.Misc.UltraButton
End Class
