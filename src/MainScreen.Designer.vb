<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainScreen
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainScreen))
        Dim Appearance106 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance107 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance91 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance92 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance108 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridBand7 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("", -1)
        Dim Appearance93 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance94 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance85 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance109 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance87 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance89 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance90 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance96 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance97 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance98 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance77 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance110 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.ug2 = New Infragistics.Win.Misc.UltraPanel()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.lb3 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lb4 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lb1 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.lb2 = New System.Windows.Forms.Label()
        Me.UltraLabel3 = New Infragistics.Win.Misc.UltraLabel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.UltraPanel3 = New Infragistics.Win.Misc.UltraPanel()
        Me.ug1 = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel()
        Me.ReSize1 = New LarcomAndYoung.Windows.Forms.ReSize(Me.components)
        Me.lb01 = New System.Windows.Forms.Label()
        Me.lb02 = New System.Windows.Forms.Label()
        Me.lb03 = New System.Windows.Forms.Label()
        Me.lb04 = New System.Windows.Forms.Label()
        Me.lb06 = New System.Windows.Forms.Label()
        Me.UltraPanel1 = New Infragistics.Win.Misc.UltraPanel()
        Me.UltraPanelServicios = New Infragistics.Win.Misc.UltraPanel()
        Me.LbPicture02 = New System.Windows.Forms.Label()
        Me.LbPicture07 = New System.Windows.Forms.Label()
        Me.LbPicture05 = New System.Windows.Forms.Label()
        Me.LbPicture10 = New System.Windows.Forms.Label()
        Me.LbPicture04 = New System.Windows.Forms.Label()
        Me.LbPicture09 = New System.Windows.Forms.Label()
        Me.LbPicture08 = New System.Windows.Forms.Label()
        Me.LbPicture03 = New System.Windows.Forms.Label()
        Me.LbPicture01 = New System.Windows.Forms.Label()
        Me.LbPicture06 = New System.Windows.Forms.Label()
        Me.UltraPanel2 = New Infragistics.Win.Misc.UltraPanel()
        Me.lbModo = New System.Windows.Forms.Label()
        Me.lbPicture16 = New System.Windows.Forms.Label()
        Me.lbPicture15 = New System.Windows.Forms.Label()
        Me.lbPicture14 = New System.Windows.Forms.Label()
        Me.LBPicture13 = New System.Windows.Forms.Label()
        Me.PictureBox16 = New System.Windows.Forms.PictureBox()
        Me.LbPicture11 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.LbPicture12 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.lbQuienUsa = New System.Windows.Forms.Label()
        Me.lbAutorizado = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.UltraToolTipManager1 = New Infragistics.Win.UltraWinToolTip.UltraToolTipManager(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.lbPrueba = New System.Windows.Forms.Label()
        Dim PictureBox14 As System.Windows.Forms.PictureBox = New System.Windows.Forms.PictureBox()
        Dim PictureBox01 As System.Windows.Forms.PictureBox = New System.Windows.Forms.PictureBox()
        Dim PictureBox08 As System.Windows.Forms.PictureBox = New System.Windows.Forms.PictureBox()
        Dim PictureBox09 As System.Windows.Forms.PictureBox = New System.Windows.Forms.PictureBox()
        Dim PictureBox05 As System.Windows.Forms.PictureBox = New System.Windows.Forms.PictureBox()
        Dim PictureBox04 As System.Windows.Forms.PictureBox = New System.Windows.Forms.PictureBox()
        Dim PictureBox07 As System.Windows.Forms.PictureBox = New System.Windows.Forms.PictureBox()
        Dim PictureBox02 As System.Windows.Forms.PictureBox = New System.Windows.Forms.PictureBox()
        Dim PictureBox06 As System.Windows.Forms.PictureBox = New System.Windows.Forms.PictureBox()
        Dim PictureBox10 As System.Windows.Forms.PictureBox = New System.Windows.Forms.PictureBox()
        Dim PictureBox03 As System.Windows.Forms.PictureBox = New System.Windows.Forms.PictureBox()
        Dim PictureBox12 As System.Windows.Forms.PictureBox = New System.Windows.Forms.PictureBox()
        Dim PictureBox15 As System.Windows.Forms.PictureBox = New System.Windows.Forms.PictureBox()
        Dim PictureBox7 As System.Windows.Forms.PictureBox = New System.Windows.Forms.PictureBox()
        Dim PictureBox5 As System.Windows.Forms.PictureBox = New System.Windows.Forms.PictureBox()
        Dim PictureBox13 As System.Windows.Forms.PictureBox = New System.Windows.Forms.PictureBox()
        Dim PictureBox11 As System.Windows.Forms.PictureBox = New System.Windows.Forms.PictureBox()
        CType(PictureBox14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox01, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox08, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox09, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox05, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox04, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox07, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox06, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox03, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.ug2.ClientArea.SuspendLayout()
        Me.ug2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.UltraPanel3.ClientArea.SuspendLayout()
        Me.UltraPanel3.SuspendLayout()
        CType(Me.ug1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraPanel1.ClientArea.SuspendLayout()
        Me.UltraPanel1.SuspendLayout()
        Me.UltraPanelServicios.ClientArea.SuspendLayout()
        Me.UltraPanelServicios.SuspendLayout()
        Me.UltraPanel2.ClientArea.SuspendLayout()
        Me.UltraPanel2.SuspendLayout()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox14
        '
        PictureBox14.BackColor = System.Drawing.Color.Transparent
        PictureBox14.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        PictureBox14.Image = CType(resources.GetObject("PictureBox14.Image"), System.Drawing.Image)
        PictureBox14.Location = New System.Drawing.Point(766, 303)
        PictureBox14.Name = "PictureBox14"
        PictureBox14.Size = New System.Drawing.Size(62, 45)
        PictureBox14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        PictureBox14.TabIndex = 612
        PictureBox14.TabStop = False
        AddHandler PictureBox14.Click, AddressOf Me.PictureBox14_Click
        AddHandler PictureBox14.MouseEnter, AddressOf Me.Picture_MouseEnter
        AddHandler PictureBox14.MouseLeave, AddressOf Me.Picture_MouseLeave
        '
        'PictureBox01
        '
        PictureBox01.BackColor = System.Drawing.Color.Transparent
        PictureBox01.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        PictureBox01.Image = CType(resources.GetObject("PictureBox01.Image"), System.Drawing.Image)
        PictureBox01.Location = New System.Drawing.Point(35, 9)
        PictureBox01.Name = "PictureBox01"
        PictureBox01.Size = New System.Drawing.Size(77, 60)
        PictureBox01.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        PictureBox01.TabIndex = 573
        PictureBox01.TabStop = False
        AddHandler PictureBox01.Click, AddressOf Me.PictureBox01_Click
        AddHandler PictureBox01.MouseEnter, AddressOf Me.Picture_MouseEnter
        AddHandler PictureBox01.MouseLeave, AddressOf Me.Picture_MouseLeave
        '
        'PictureBox08
        '
        PictureBox08.BackColor = System.Drawing.Color.Transparent
        PictureBox08.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        PictureBox08.Image = CType(resources.GetObject("PictureBox08.Image"), System.Drawing.Image)
        PictureBox08.Location = New System.Drawing.Point(314, 118)
        PictureBox08.Name = "PictureBox08"
        PictureBox08.Size = New System.Drawing.Size(77, 60)
        PictureBox08.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        PictureBox08.TabIndex = 573
        PictureBox08.TabStop = False
        AddHandler PictureBox08.Click, AddressOf Me.PictureBox08_Click
        AddHandler PictureBox08.MouseEnter, AddressOf Me.Picture_MouseEnter
        AddHandler PictureBox08.MouseLeave, AddressOf Me.Picture_MouseLeave
        '
        'PictureBox09
        '
        PictureBox09.BackColor = System.Drawing.Color.Transparent
        PictureBox09.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        PictureBox09.Image = CType(resources.GetObject("PictureBox09.Image"), System.Drawing.Image)
        PictureBox09.Location = New System.Drawing.Point(456, 118)
        PictureBox09.Name = "PictureBox09"
        PictureBox09.Size = New System.Drawing.Size(77, 60)
        PictureBox09.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        PictureBox09.TabIndex = 573
        PictureBox09.TabStop = False
        AddHandler PictureBox09.Click, AddressOf Me.PictureBox09_Click
        AddHandler PictureBox09.MouseEnter, AddressOf Me.Picture_MouseEnter
        AddHandler PictureBox09.MouseLeave, AddressOf Me.Picture_MouseLeave
        '
        'PictureBox05
        '
        PictureBox05.BackColor = System.Drawing.Color.Transparent
        PictureBox05.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        PictureBox05.Image = CType(resources.GetObject("PictureBox05.Image"), System.Drawing.Image)
        PictureBox05.Location = New System.Drawing.Point(593, 9)
        PictureBox05.Name = "PictureBox05"
        PictureBox05.Size = New System.Drawing.Size(77, 60)
        PictureBox05.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        PictureBox05.TabIndex = 573
        PictureBox05.TabStop = False
        AddHandler PictureBox05.Click, AddressOf Me.PictureBox05_Click
        AddHandler PictureBox05.MouseEnter, AddressOf Me.Picture_MouseEnter
        AddHandler PictureBox05.MouseLeave, AddressOf Me.Picture_MouseLeave
        '
        'PictureBox04
        '
        PictureBox04.BackColor = System.Drawing.Color.Transparent
        PictureBox04.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        PictureBox04.Image = CType(resources.GetObject("PictureBox04.Image"), System.Drawing.Image)
        PictureBox04.Location = New System.Drawing.Point(456, 9)
        PictureBox04.Name = "PictureBox04"
        PictureBox04.Size = New System.Drawing.Size(77, 60)
        PictureBox04.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        PictureBox04.TabIndex = 573
        PictureBox04.TabStop = False
        AddHandler PictureBox04.Click, AddressOf Me.PictureBox04_Click
        AddHandler PictureBox04.MouseEnter, AddressOf Me.Picture_MouseEnter
        AddHandler PictureBox04.MouseLeave, AddressOf Me.Picture_MouseLeave
        '
        'PictureBox07
        '
        PictureBox07.BackColor = System.Drawing.Color.Transparent
        PictureBox07.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        PictureBox07.Image = CType(resources.GetObject("PictureBox07.Image"), System.Drawing.Image)
        PictureBox07.Location = New System.Drawing.Point(171, 118)
        PictureBox07.Name = "PictureBox07"
        PictureBox07.Size = New System.Drawing.Size(77, 60)
        PictureBox07.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        PictureBox07.TabIndex = 573
        PictureBox07.TabStop = False
        AddHandler PictureBox07.Click, AddressOf Me.PictureBox07_Click
        AddHandler PictureBox07.MouseEnter, AddressOf Me.Picture_MouseEnter
        AddHandler PictureBox07.MouseLeave, AddressOf Me.Picture_MouseLeave
        '
        'PictureBox02
        '
        PictureBox02.BackColor = System.Drawing.Color.Transparent
        PictureBox02.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        PictureBox02.Image = CType(resources.GetObject("PictureBox02.Image"), System.Drawing.Image)
        PictureBox02.Location = New System.Drawing.Point(171, 9)
        PictureBox02.Name = "PictureBox02"
        PictureBox02.Size = New System.Drawing.Size(77, 60)
        PictureBox02.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        PictureBox02.TabIndex = 573
        PictureBox02.TabStop = False
        AddHandler PictureBox02.Click, AddressOf Me.PictureBox02_Click
        AddHandler PictureBox02.MouseEnter, AddressOf Me.Picture_MouseEnter
        AddHandler PictureBox02.MouseLeave, AddressOf Me.Picture_MouseLeave
        '
        'PictureBox06
        '
        PictureBox06.BackColor = System.Drawing.Color.Transparent
        PictureBox06.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        PictureBox06.Image = CType(resources.GetObject("PictureBox06.Image"), System.Drawing.Image)
        PictureBox06.Location = New System.Drawing.Point(35, 118)
        PictureBox06.Name = "PictureBox06"
        PictureBox06.Size = New System.Drawing.Size(77, 60)
        PictureBox06.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        PictureBox06.TabIndex = 573
        PictureBox06.TabStop = False
        AddHandler PictureBox06.Click, AddressOf Me.PictureBox06_Click
        AddHandler PictureBox06.MouseEnter, AddressOf Me.Picture_MouseEnter
        AddHandler PictureBox06.MouseLeave, AddressOf Me.Picture_MouseLeave
        '
        'PictureBox10
        '
        PictureBox10.BackColor = System.Drawing.Color.Transparent
        PictureBox10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        PictureBox10.Image = CType(resources.GetObject("PictureBox10.Image"), System.Drawing.Image)
        PictureBox10.Location = New System.Drawing.Point(603, 118)
        PictureBox10.Name = "PictureBox10"
        PictureBox10.Size = New System.Drawing.Size(77, 60)
        PictureBox10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        PictureBox10.TabIndex = 573
        PictureBox10.TabStop = False
        AddHandler PictureBox10.Click, AddressOf Me.PictureBox10_Click
        AddHandler PictureBox10.MouseEnter, AddressOf Me.Picture_MouseEnter
        AddHandler PictureBox10.MouseLeave, AddressOf Me.Picture_MouseLeave
        '
        'PictureBox03
        '
        PictureBox03.BackColor = System.Drawing.Color.Transparent
        PictureBox03.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        PictureBox03.Image = CType(resources.GetObject("PictureBox03.Image"), System.Drawing.Image)
        PictureBox03.Location = New System.Drawing.Point(314, 9)
        PictureBox03.Name = "PictureBox03"
        PictureBox03.Size = New System.Drawing.Size(77, 60)
        PictureBox03.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        PictureBox03.TabIndex = 573
        PictureBox03.TabStop = False
        AddHandler PictureBox03.Click, AddressOf Me.PictureBox03_Click
        AddHandler PictureBox03.MouseEnter, AddressOf Me.Picture_MouseEnter
        AddHandler PictureBox03.MouseLeave, AddressOf Me.Picture_MouseLeave
        '
        'PictureBox12
        '
        PictureBox12.BackColor = System.Drawing.Color.Transparent
        PictureBox12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        PictureBox12.Image = CType(resources.GetObject("PictureBox12.Image"), System.Drawing.Image)
        PictureBox12.Location = New System.Drawing.Point(482, 303)
        PictureBox12.Name = "PictureBox12"
        PictureBox12.Size = New System.Drawing.Size(62, 45)
        PictureBox12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        PictureBox12.TabIndex = 573
        PictureBox12.TabStop = False
        AddHandler PictureBox12.Click, AddressOf Me.PictureBox12_Click
        AddHandler PictureBox12.MouseEnter, AddressOf Me.Picture_MouseEnter
        AddHandler PictureBox12.MouseLeave, AddressOf Me.Picture_MouseLeave
        '
        'PictureBox15
        '
        PictureBox15.BackColor = System.Drawing.Color.Transparent
        PictureBox15.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        PictureBox15.Image = CType(resources.GetObject("PictureBox15.Image"), System.Drawing.Image)
        PictureBox15.Location = New System.Drawing.Point(908, 303)
        PictureBox15.Name = "PictureBox15"
        PictureBox15.Size = New System.Drawing.Size(62, 45)
        PictureBox15.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        PictureBox15.TabIndex = 573
        PictureBox15.TabStop = False
        AddHandler PictureBox15.Click, AddressOf Me.PictureBox15_Click
        AddHandler PictureBox15.MouseEnter, AddressOf Me.Picture_MouseEnter
        AddHandler PictureBox15.MouseLeave, AddressOf Me.Picture_MouseLeave
        '
        'PictureBox7
        '
        PictureBox7.Location = New System.Drawing.Point(0, 0)
        PictureBox7.Name = "PictureBox7"
        PictureBox7.Size = New System.Drawing.Size(100, 50)
        PictureBox7.TabIndex = 609
        PictureBox7.TabStop = False
        '
        'PictureBox5
        '
        PictureBox5.Location = New System.Drawing.Point(0, 0)
        PictureBox5.Name = "PictureBox5"
        PictureBox5.Size = New System.Drawing.Size(100, 50)
        PictureBox5.TabIndex = 610
        PictureBox5.TabStop = False
        '
        'PictureBox13
        '
        PictureBox13.BackColor = System.Drawing.Color.Transparent
        PictureBox13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        PictureBox13.Image = CType(resources.GetObject("PictureBox13.Image"), System.Drawing.Image)
        PictureBox13.Location = New System.Drawing.Point(624, 303)
        PictureBox13.Name = "PictureBox13"
        PictureBox13.Size = New System.Drawing.Size(62, 45)
        PictureBox13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        PictureBox13.TabIndex = 573
        PictureBox13.TabStop = False
        AddHandler PictureBox13.Click, AddressOf Me.PictureBox13_Click
        AddHandler PictureBox13.MouseEnter, AddressOf Me.Picture_MouseEnter
        AddHandler PictureBox13.MouseLeave, AddressOf Me.Picture_MouseLeave
        '
        'PictureBox11
        '
        PictureBox11.BackColor = System.Drawing.Color.Transparent
        PictureBox11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        PictureBox11.Image = CType(resources.GetObject("PictureBox11.Image"), System.Drawing.Image)
        PictureBox11.Location = New System.Drawing.Point(340, 303)
        PictureBox11.Name = "PictureBox11"
        PictureBox11.Size = New System.Drawing.Size(62, 45)
        PictureBox11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        PictureBox11.TabIndex = 573
        PictureBox11.TabStop = False
        AddHandler PictureBox11.Click, AddressOf Me.PictureBox11_Click
        AddHandler PictureBox11.MouseEnter, AddressOf Me.Picture_MouseEnter
        AddHandler PictureBox11.MouseLeave, AddressOf Me.Picture_MouseLeave
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(277, 644)
        Me.Panel1.TabIndex = 0
        '
        'Panel3
        '
        Me.Panel3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(209, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.Panel3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel3.Controls.Add(Me.ug2)
        Me.Panel3.Controls.Add(Me.UltraLabel3)
        Me.Panel3.Location = New System.Drawing.Point(6, 406)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(264, 232)
        Me.Panel3.TabIndex = 0
        '
        'ug2
        '
        Appearance106.BackColor = System.Drawing.Color.SkyBlue
        Appearance106.BackColor2 = System.Drawing.Color.SteelBlue
        Appearance106.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ug2.Appearance = Appearance106
        '
        'ug2.ClientArea
        '
        Me.ug2.ClientArea.Controls.Add(Me.Label22)
        Me.ug2.ClientArea.Controls.Add(Me.lb3)
        Me.ug2.ClientArea.Controls.Add(Me.Label9)
        Me.ug2.ClientArea.Controls.Add(Me.lb4)
        Me.ug2.ClientArea.Controls.Add(Me.Label16)
        Me.ug2.ClientArea.Controls.Add(Me.lb1)
        Me.ug2.ClientArea.Controls.Add(Me.Label20)
        Me.ug2.ClientArea.Controls.Add(Me.lb2)
        Me.ug2.Location = New System.Drawing.Point(5, 28)
        Me.ug2.Name = "ug2"
        Me.ug2.Size = New System.Drawing.Size(255, 200)
        Me.ug2.TabIndex = 576
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label22.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label22.Location = New System.Drawing.Point(8, 155)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(237, 17)
        Me.Label22.TabIndex = 575
        Me.Label22.Text = "Contratados Inactivos"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lb3
        '
        Me.lb3.BackColor = System.Drawing.Color.Transparent
        Me.lb3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lb3.ForeColor = System.Drawing.Color.Black
        Me.lb3.Location = New System.Drawing.Point(8, 177)
        Me.lb3.Name = "lb3"
        Me.lb3.Size = New System.Drawing.Size(237, 17)
        Me.lb3.TabIndex = 575
        Me.lb3.Text = "."
        Me.lb3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label9.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label9.Location = New System.Drawing.Point(8, 58)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(237, 17)
        Me.Label9.TabIndex = 575
        Me.Label9.Text = "Ultimos Contratado Trabajado"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lb4
        '
        Me.lb4.BackColor = System.Drawing.Color.Transparent
        Me.lb4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lb4.ForeColor = System.Drawing.Color.Black
        Me.lb4.Location = New System.Drawing.Point(8, 80)
        Me.lb4.Name = "lb4"
        Me.lb4.Size = New System.Drawing.Size(237, 17)
        Me.lb4.TabIndex = 575
        Me.lb4.Text = "."
        Me.lb4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label16.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label16.Location = New System.Drawing.Point(8, 9)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(237, 17)
        Me.Label16.TabIndex = 575
        Me.Label16.Text = "Ultimos Pagos Trabajados"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lb1
        '
        Me.lb1.BackColor = System.Drawing.Color.Transparent
        Me.lb1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lb1.ForeColor = System.Drawing.Color.Black
        Me.lb1.Location = New System.Drawing.Point(8, 31)
        Me.lb1.Name = "lb1"
        Me.lb1.Size = New System.Drawing.Size(237, 17)
        Me.lb1.TabIndex = 575
        Me.lb1.Text = "."
        Me.lb1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label20.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label20.Location = New System.Drawing.Point(8, 109)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(237, 17)
        Me.Label20.TabIndex = 575
        Me.Label20.Text = "Contratados Activos"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lb2
        '
        Me.lb2.BackColor = System.Drawing.Color.Transparent
        Me.lb2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lb2.ForeColor = System.Drawing.Color.Black
        Me.lb2.Location = New System.Drawing.Point(9, 131)
        Me.lb2.Name = "lb2"
        Me.lb2.Size = New System.Drawing.Size(237, 17)
        Me.lb2.TabIndex = 575
        Me.lb2.Text = "."
        Me.lb2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'UltraLabel3
        '
        Appearance107.BackColor = System.Drawing.Color.LightSteelBlue
        Appearance107.BackColor2 = System.Drawing.Color.Lavender
        Appearance107.BackGradientAlignment = Infragistics.Win.GradientAlignment.Form
        Appearance107.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance107.ForeColor = System.Drawing.Color.Black
        Appearance107.TextHAlignAsString = "Center"
        Appearance107.TextVAlignAsString = "Middle"
        Me.UltraLabel3.Appearance = Appearance107
        Me.UltraLabel3.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.None
        Me.UltraLabel3.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.None
        Me.UltraLabel3.CausesValidation = False
        Me.UltraLabel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.UltraLabel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel3.ImageTransparentColor = System.Drawing.Color.Empty
        Me.UltraLabel3.Location = New System.Drawing.Point(0, 0)
        Me.UltraLabel3.Name = "UltraLabel3"
        Me.UltraLabel3.Size = New System.Drawing.Size(264, 23)
        Me.UltraLabel3.TabIndex = 2
        Me.UltraLabel3.Text = "Información General"
        Me.UltraLabel3.UseAppStyling = False
        '
        'Panel2
        '
        Me.Panel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(209, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel2.Controls.Add(Me.UltraPanel3)
        Me.Panel2.Controls.Add(Me.UltraLabel1)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.ForeColor = System.Drawing.Color.Black
        Me.Panel2.Location = New System.Drawing.Point(6, 8)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(264, 396)
        Me.Panel2.TabIndex = 0
        '
        'UltraPanel3
        '
        Appearance85.BackColor = System.Drawing.Color.SkyBlue
        Appearance85.BackColor2 = System.Drawing.Color.SteelBlue
        Appearance85.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.UltraPanel3.Appearance = Appearance85
        '
        'UltraPanel3.ClientArea
        '
        Me.UltraPanel3.ClientArea.Controls.Add(Me.ug1)
        Me.UltraPanel3.Location = New System.Drawing.Point(5, 35)
        Me.UltraPanel3.Name = "UltraPanel3"
        Me.UltraPanel3.Size = New System.Drawing.Size(254, 320)
        Me.UltraPanel3.TabIndex = 576
        '
        'ug1
        '
        Me.ug1.CausesValidation = False
        Appearance91.BackColor = System.Drawing.Color.SkyBlue
        Appearance91.BackColor2 = System.Drawing.Color.SkyBlue
        Appearance91.BorderColor = System.Drawing.Color.SkyBlue
        Appearance91.BorderColor2 = System.Drawing.Color.SkyBlue
        Appearance91.ForeColor = System.Drawing.Color.SkyBlue
        Appearance91.ForeColorDisabled = System.Drawing.Color.SkyBlue
        Me.ug1.DisplayLayout.AddNewBox.Appearance = Appearance91
        Me.ug1.DisplayLayout.AddNewBox.ButtonConnectorColor = System.Drawing.Color.SkyBlue
        Me.ug1.DisplayLayout.AddNewBox.Tag = "SkyBlue"
        Me.ug1.DisplayLayout.AllowAutoScrollOnMouseActivation = True
        Me.ug1.DisplayLayout.AllowCancelAsyncExport = False
        Appearance108.BackColor = System.Drawing.Color.SkyBlue
        Appearance108.BackColor2 = System.Drawing.Color.SteelBlue
        Appearance108.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance108.BackHatchStyle = Infragistics.Win.BackHatchStyle.None
        Appearance108.BorderAlpha = Infragistics.Win.Alpha.Transparent
        Me.ug1.DisplayLayout.Appearance = Appearance108
        Me.ug1.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        UltraGridBand7.RowLayoutStyle = Infragistics.Win.UltraWinGrid.RowLayoutStyle.ColumnLayout
        Me.ug1.DisplayLayout.BandsSerializer.Add(UltraGridBand7)
        Me.ug1.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Appearance93.BackColor = System.Drawing.Color.SkyBlue
        Appearance93.FontData.Name = "skyblue"
        Appearance93.FontData.Tag = "SkyBlue"
        Appearance93.ForeColor = System.Drawing.Color.Black
        Appearance93.Tag = "SkyBlue"
        Me.ug1.DisplayLayout.CaptionAppearance = Appearance93
        Me.ug1.DisplayLayout.DefaultSelectedBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ug1.DisplayLayout.DefaultSelectedForeColor = System.Drawing.Color.SkyBlue
        Appearance94.BackColor = System.Drawing.Color.SkyBlue
        Me.ug1.DisplayLayout.EmptyRowSettings.CellAppearance = Appearance94
        Me.ug1.DisplayLayout.MaxColScrollRegions = 1
        Me.ug1.DisplayLayout.MaxRowScrollRegions = 1
        Me.ug1.DisplayLayout.Override.ActiveAppearancesEnabled = Infragistics.Win.DefaultableBoolean.True
        Appearance97.BackColor = System.Drawing.Color.SkyBlue
        Appearance97.BackColor2 = System.Drawing.Color.SteelBlue
        Appearance97.BackColorAlpha = Infragistics.Win.Alpha.Transparent
        Appearance97.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ug1.DisplayLayout.Override.ActiveCellAppearance = Appearance97
        Appearance87.BackColor = System.Drawing.Color.Transparent
        Me.ug1.DisplayLayout.Override.CardAreaAppearance = Appearance87
        Me.ug1.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Appearance89.BackColor = System.Drawing.Color.FromArgb(CType(CType(179, Byte), Integer), CType(CType(203, Byte), Integer), CType(CType(236, Byte), Integer))
        Appearance89.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(150, Byte), Integer))
        Appearance89.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Appearance89.FontData.BoldAsString = "True"
        Appearance89.FontData.Name = "Arial"
        Appearance89.FontData.SizeInPoints = 10.0!
        Appearance89.ForeColor = System.Drawing.Color.Black
        Appearance89.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ug1.DisplayLayout.Override.HeaderAppearance = Appearance89
        Me.ug1.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Appearance90.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(214, Byte), Integer))
        Appearance90.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(150, Byte), Integer))
        Appearance90.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ug1.DisplayLayout.Override.RowSelectorAppearance = Appearance90
        Appearance96.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(148, Byte), Integer))
        Appearance96.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(149, Byte), Integer), CType(CType(21, Byte), Integer))
        Appearance96.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ug1.DisplayLayout.Override.SelectedRowAppearance = Appearance96
        Me.ug1.DisplayLayout.RowConnectorColor = System.Drawing.Color.SkyBlue
        Me.ug1.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ug1.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ug1.DisplayLayout.SelectionOverlayBorderColor = System.Drawing.Color.SkyBlue
        Me.ug1.DisplayLayout.SelectionOverlayColor = System.Drawing.Color.SkyBlue
        Me.ug1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ug1.Location = New System.Drawing.Point(6, 5)
        Me.ug1.Name = "ug1"
        Me.ug1.Size = New System.Drawing.Size(244, 311)
        Me.ug1.TabIndex = 596
        Me.ug1.TabStop = False
        Me.ug1.UpdateMode = Infragistics.Win.UltraWinGrid.UpdateMode.OnCellChangeOrLostFocus
        Me.ug1.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        '
        'UltraLabel1
        '
        Appearance77.BackColor = System.Drawing.Color.LightSteelBlue
        Appearance77.BackColor2 = System.Drawing.Color.Lavender
        Appearance77.BackGradientAlignment = Infragistics.Win.GradientAlignment.Form
        Appearance77.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance77.ForeColor = System.Drawing.Color.Black
        Appearance77.TextHAlignAsString = "Center"
        Appearance77.TextVAlignAsString = "Middle"
        Me.UltraLabel1.Appearance = Appearance77
        Me.UltraLabel1.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.None
        Me.UltraLabel1.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.None
        Me.UltraLabel1.CausesValidation = False
        Me.UltraLabel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.UltraLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel1.ImageTransparentColor = System.Drawing.Color.Empty
        Me.UltraLabel1.Location = New System.Drawing.Point(0, 0)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(264, 29)
        Me.UltraLabel1.TabIndex = 2
        Me.UltraLabel1.Text = "Abrir Compañías Utilizadas Previamente"
        Me.UltraLabel1.UseAppStyling = False
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Firebrick
        Me.Label7.Location = New System.Drawing.Point(5, 360)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(255, 28)
        Me.Label7.TabIndex = 572
        Me.Label7.Text = "Escoja la compañía con un click del Mouse" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "o Right Click para borrarlo de la l" & _
    "ista"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'UltraLabel2
        '
        Appearance109.BackColor = System.Drawing.Color.LightSteelBlue
        Appearance109.BackColor2 = System.Drawing.Color.Lavender
        Appearance109.BackGradientAlignment = Infragistics.Win.GradientAlignment.Form
        Appearance109.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance109.ForeColor = System.Drawing.Color.Black
        Appearance109.TextHAlignAsString = "Center"
        Appearance109.TextVAlignAsString = "Middle"
        Me.UltraLabel2.Appearance = Appearance109
        Me.UltraLabel2.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.None
        Me.UltraLabel2.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.None
        Me.UltraLabel2.CausesValidation = False
        Me.UltraLabel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.UltraLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel2.ImageTransparentColor = System.Drawing.Color.Empty
        Me.UltraLabel2.Location = New System.Drawing.Point(0, 0)
        Me.UltraLabel2.Name = "UltraLabel2"
        Me.UltraLabel2.Size = New System.Drawing.Size(1022, 10)
        Me.UltraLabel2.TabIndex = 3
        Me.UltraLabel2.UseAppStyling = False
        '
        'ReSize1
        '
        Me.ReSize1.About = Nothing
        Me.ReSize1.AutoCenterFormOnLoad = False
        Me.ReSize1.Enabled = True
        Me.ReSize1.HostContainer = Me
        Me.ReSize1.InitialHostContainerHeight = 656.0R
        Me.ReSize1.InitialHostContainerWidth = 1022.0R
        Me.ReSize1.Tag = Nothing
        '
        'lb01
        '
        Me.lb01.BackColor = System.Drawing.Color.Transparent
        Me.lb01.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lb01.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb01.ForeColor = System.Drawing.Color.MediumVioletRed
        Me.lb01.Location = New System.Drawing.Point(478, 482)
        Me.lb01.Name = "lb01"
        Me.lb01.Size = New System.Drawing.Size(432, 23)
        Me.lb01.TabIndex = 570
        Me.lb01.Text = "Ninguna"
        Me.lb01.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lb02
        '
        Me.lb02.BackColor = System.Drawing.Color.Transparent
        Me.lb02.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lb02.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb02.ForeColor = System.Drawing.Color.MediumVioletRed
        Me.lb02.Location = New System.Drawing.Point(478, 513)
        Me.lb02.Name = "lb02"
        Me.lb02.Size = New System.Drawing.Size(432, 23)
        Me.lb02.TabIndex = 570
        Me.lb02.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lb03
        '
        Me.lb03.BackColor = System.Drawing.Color.Transparent
        Me.lb03.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lb03.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb03.ForeColor = System.Drawing.Color.MediumVioletRed
        Me.lb03.Location = New System.Drawing.Point(478, 543)
        Me.lb03.Name = "lb03"
        Me.lb03.Size = New System.Drawing.Size(432, 23)
        Me.lb03.TabIndex = 570
        Me.lb03.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lb04
        '
        Me.lb04.BackColor = System.Drawing.Color.Transparent
        Me.lb04.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lb04.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb04.ForeColor = System.Drawing.Color.MediumVioletRed
        Me.lb04.Location = New System.Drawing.Point(478, 573)
        Me.lb04.Name = "lb04"
        Me.lb04.Size = New System.Drawing.Size(432, 23)
        Me.lb04.TabIndex = 570
        Me.lb04.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lb06
        '
        Me.lb06.BackColor = System.Drawing.Color.Transparent
        Me.lb06.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lb06.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb06.ForeColor = System.Drawing.Color.MediumVioletRed
        Me.lb06.Location = New System.Drawing.Point(478, 601)
        Me.lb06.Name = "lb06"
        Me.lb06.Size = New System.Drawing.Size(432, 23)
        Me.lb06.TabIndex = 570
        Me.lb06.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UltraPanel1
        '
        Appearance98.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(235, Byte), Integer))
        Appearance98.BackColor2 = System.Drawing.Color.SkyBlue
        Appearance98.BackGradientStyle = Infragistics.Win.GradientStyle.Circular
        Me.UltraPanel1.Appearance = Appearance98
        '
        'UltraPanel1.ClientArea
        '
        Me.UltraPanel1.ClientArea.Controls.Add(Me.lbPrueba)
        Me.UltraPanel1.ClientArea.Controls.Add(PictureBox14)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.Panel1)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.UltraPanelServicios)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.UltraPanel2)
        Me.UltraPanel1.ClientArea.Controls.Add(PictureBox12)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.lbPicture16)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.lbPicture15)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.lbPicture14)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.LBPicture13)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.PictureBox16)
        Me.UltraPanel1.ClientArea.Controls.Add(PictureBox15)
        Me.UltraPanel1.ClientArea.Controls.Add(PictureBox7)
        Me.UltraPanel1.ClientArea.Controls.Add(PictureBox5)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.LbPicture11)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.Label44)
        Me.UltraPanel1.ClientArea.Controls.Add(PictureBox13)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.Label38)
        Me.UltraPanel1.ClientArea.Controls.Add(PictureBox11)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.LbPicture12)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.Label5)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.Label4)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.Label3)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.Label1)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.Label6)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.Label2)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.Label15)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.Label27)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.lb04)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.lb03)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.lb06)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.lb02)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.lbQuienUsa)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.lbAutorizado)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.lb01)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.Label42)
        Me.UltraPanel1.ForeColor = System.Drawing.Color.Crimson
        Me.UltraPanel1.Location = New System.Drawing.Point(0, 7)
        Me.UltraPanel1.Name = "UltraPanel1"
        Me.UltraPanel1.Size = New System.Drawing.Size(1022, 650)
        Me.UltraPanel1.TabIndex = 574
        Me.UltraPanel1.TabStop = False
        '
        'UltraPanelServicios
        '
        Appearance92.BackColor = System.Drawing.Color.Transparent
        Appearance92.BackColor2 = System.Drawing.Color.Transparent
        Appearance92.BackGradientStyle = Infragistics.Win.GradientStyle.Circular
        Me.UltraPanelServicios.Appearance = Appearance92
        '
        'UltraPanelServicios.ClientArea
        '
        Me.UltraPanelServicios.ClientArea.Controls.Add(Me.LbPicture02)
        Me.UltraPanelServicios.ClientArea.Controls.Add(PictureBox01)
        Me.UltraPanelServicios.ClientArea.Controls.Add(PictureBox08)
        Me.UltraPanelServicios.ClientArea.Controls.Add(Me.LbPicture07)
        Me.UltraPanelServicios.ClientArea.Controls.Add(PictureBox09)
        Me.UltraPanelServicios.ClientArea.Controls.Add(PictureBox05)
        Me.UltraPanelServicios.ClientArea.Controls.Add(Me.LbPicture05)
        Me.UltraPanelServicios.ClientArea.Controls.Add(PictureBox04)
        Me.UltraPanelServicios.ClientArea.Controls.Add(Me.LbPicture10)
        Me.UltraPanelServicios.ClientArea.Controls.Add(Me.LbPicture04)
        Me.UltraPanelServicios.ClientArea.Controls.Add(Me.LbPicture09)
        Me.UltraPanelServicios.ClientArea.Controls.Add(PictureBox07)
        Me.UltraPanelServicios.ClientArea.Controls.Add(Me.LbPicture08)
        Me.UltraPanelServicios.ClientArea.Controls.Add(PictureBox02)
        Me.UltraPanelServicios.ClientArea.Controls.Add(PictureBox06)
        Me.UltraPanelServicios.ClientArea.Controls.Add(PictureBox10)
        Me.UltraPanelServicios.ClientArea.Controls.Add(PictureBox03)
        Me.UltraPanelServicios.ClientArea.Controls.Add(Me.LbPicture03)
        Me.UltraPanelServicios.ClientArea.Controls.Add(Me.LbPicture01)
        Me.UltraPanelServicios.ClientArea.Controls.Add(Me.LbPicture06)
        Me.UltraPanelServicios.Location = New System.Drawing.Point(288, 54)
        Me.UltraPanelServicios.Name = "UltraPanelServicios"
        Me.UltraPanelServicios.Size = New System.Drawing.Size(728, 229)
        Me.UltraPanelServicios.TabIndex = 607
        '
        'LbPicture02
        '
        Me.LbPicture02.BackColor = System.Drawing.Color.Transparent
        Me.LbPicture02.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.LbPicture02.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbPicture02.ForeColor = System.Drawing.Color.DeepPink
        Me.LbPicture02.Location = New System.Drawing.Point(162, 71)
        Me.LbPicture02.Name = "LbPicture02"
        Me.LbPicture02.Size = New System.Drawing.Size(94, 34)
        Me.LbPicture02.TabIndex = 572
        Me.LbPicture02.Text = "Preparar y" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Editar Pagos"
        Me.LbPicture02.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LbPicture07
        '
        Me.LbPicture07.BackColor = System.Drawing.Color.Transparent
        Me.LbPicture07.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.LbPicture07.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbPicture07.ForeColor = System.Drawing.Color.DeepPink
        Me.LbPicture07.Location = New System.Drawing.Point(148, 181)
        Me.LbPicture07.Name = "LbPicture07"
        Me.LbPicture07.Size = New System.Drawing.Size(122, 41)
        Me.LbPicture07.TabIndex = 572
        Me.LbPicture07.Text = "Mostrar Pagos" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "por Contratado"
        Me.LbPicture07.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LbPicture05
        '
        Me.LbPicture05.BackColor = System.Drawing.Color.Transparent
        Me.LbPicture05.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.LbPicture05.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbPicture05.ForeColor = System.Drawing.Color.DeepPink
        Me.LbPicture05.Location = New System.Drawing.Point(580, 71)
        Me.LbPicture05.Name = "LbPicture05"
        Me.LbPicture05.Size = New System.Drawing.Size(103, 34)
        Me.LbPicture05.TabIndex = 572
        Me.LbPicture05.Text = "Mostrar" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Informes"
        Me.LbPicture05.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LbPicture10
        '
        Me.LbPicture10.BackColor = System.Drawing.Color.Transparent
        Me.LbPicture10.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.LbPicture10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbPicture10.ForeColor = System.Drawing.Color.DeepPink
        Me.LbPicture10.Location = New System.Drawing.Point(580, 181)
        Me.LbPicture10.Name = "LbPicture10"
        Me.LbPicture10.Size = New System.Drawing.Size(122, 41)
        Me.LbPicture10.TabIndex = 572
        Me.LbPicture10.Text = "Procesar " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Formas 480"
        Me.LbPicture10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LbPicture04
        '
        Me.LbPicture04.BackColor = System.Drawing.Color.Transparent
        Me.LbPicture04.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.LbPicture04.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbPicture04.ForeColor = System.Drawing.Color.DeepPink
        Me.LbPicture04.Location = New System.Drawing.Point(443, 71)
        Me.LbPicture04.Name = "LbPicture04"
        Me.LbPicture04.Size = New System.Drawing.Size(103, 34)
        Me.LbPicture04.TabIndex = 572
        Me.LbPicture04.Text = "Contribuciones" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Mensuales"
        Me.LbPicture04.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LbPicture09
        '
        Me.LbPicture09.BackColor = System.Drawing.Color.Transparent
        Me.LbPicture09.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.LbPicture09.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbPicture09.ForeColor = System.Drawing.Color.DeepPink
        Me.LbPicture09.Location = New System.Drawing.Point(433, 181)
        Me.LbPicture09.Name = "LbPicture09"
        Me.LbPicture09.Size = New System.Drawing.Size(122, 41)
        Me.LbPicture09.TabIndex = 572
        Me.LbPicture09.Text = "Interface Prog." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Externo"
        Me.LbPicture09.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LbPicture08
        '
        Me.LbPicture08.BackColor = System.Drawing.Color.Transparent
        Me.LbPicture08.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.LbPicture08.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbPicture08.ForeColor = System.Drawing.Color.DeepPink
        Me.LbPicture08.Location = New System.Drawing.Point(291, 181)
        Me.LbPicture08.Name = "LbPicture08"
        Me.LbPicture08.Size = New System.Drawing.Size(122, 41)
        Me.LbPicture08.TabIndex = 572
        Me.LbPicture08.Text = "Mostrar Totales" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "de Pagos"
        Me.LbPicture08.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LbPicture03
        '
        Me.LbPicture03.BackColor = System.Drawing.Color.Transparent
        Me.LbPicture03.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.LbPicture03.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbPicture03.ForeColor = System.Drawing.Color.DeepPink
        Me.LbPicture03.Location = New System.Drawing.Point(284, 71)
        Me.LbPicture03.Name = "LbPicture03"
        Me.LbPicture03.Size = New System.Drawing.Size(137, 34)
        Me.LbPicture03.TabIndex = 572
        Me.LbPicture03.Text = "Imprimir Cheques o " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Comprobantes"
        Me.LbPicture03.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LbPicture01
        '
        Me.LbPicture01.BackColor = System.Drawing.Color.Transparent
        Me.LbPicture01.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.LbPicture01.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbPicture01.ForeColor = System.Drawing.Color.DeepPink
        Me.LbPicture01.Location = New System.Drawing.Point(27, 71)
        Me.LbPicture01.Name = "LbPicture01"
        Me.LbPicture01.Size = New System.Drawing.Size(88, 34)
        Me.LbPicture01.TabIndex = 572
        Me.LbPicture01.Text = "Entrar/Editar Contratados"
        Me.LbPicture01.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LbPicture06
        '
        Me.LbPicture06.BackColor = System.Drawing.Color.Transparent
        Me.LbPicture06.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.LbPicture06.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbPicture06.ForeColor = System.Drawing.Color.DeepPink
        Me.LbPicture06.Location = New System.Drawing.Point(8, 181)
        Me.LbPicture06.Name = "LbPicture06"
        Me.LbPicture06.Size = New System.Drawing.Size(130, 41)
        Me.LbPicture06.TabIndex = 572
        Me.LbPicture06.Text = "Mostrar Pagos" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Trabajados"
        Me.LbPicture06.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'UltraPanel2
        '
        Appearance110.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance110.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(142, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(236, Byte), Integer))
        Appearance110.BackColorAlpha = Infragistics.Win.Alpha.Opaque
        Appearance110.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance110.BackGradientStyle = Infragistics.Win.GradientStyle.Circular
        Appearance110.BackHatchStyle = Infragistics.Win.BackHatchStyle.ForwardDiagonal
        Appearance110.BorderAlpha = Infragistics.Win.Alpha.Transparent
        Appearance110.BorderColor = System.Drawing.Color.Black
        Appearance110.BorderColor2 = System.Drawing.Color.Black
        Appearance110.BorderColor3DBase = System.Drawing.Color.Black
        Me.UltraPanel2.Appearance = Appearance110
        Me.UltraPanel2.BorderStyle = Infragistics.Win.UIElementBorderStyle.InsetSoft
        '
        'UltraPanel2.ClientArea
        '
        Me.UltraPanel2.ClientArea.Controls.Add(Me.lbModo)
        Me.UltraPanel2.Location = New System.Drawing.Point(785, 10)
        Me.UltraPanel2.Name = "UltraPanel2"
        Me.UltraPanel2.Size = New System.Drawing.Size(205, 26)
        Me.UltraPanel2.TabIndex = 608
        '
        'lbModo
        '
        Me.lbModo.AccessibleRole = System.Windows.Forms.AccessibleRole.IpAddress
        Me.lbModo.BackColor = System.Drawing.Color.Transparent
        Me.lbModo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lbModo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbModo.ForeColor = System.Drawing.Color.Red
        Me.lbModo.Location = New System.Drawing.Point(3, 3)
        Me.lbModo.Name = "lbModo"
        Me.lbModo.Size = New System.Drawing.Size(203, 18)
        Me.lbModo.TabIndex = 575
        Me.lbModo.Text = "SERVICIOS PRESTADOS"
        Me.lbModo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbPicture16
        '
        Me.lbPicture16.BackColor = System.Drawing.Color.Transparent
        Me.lbPicture16.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lbPicture16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbPicture16.ForeColor = System.Drawing.Color.DeepPink
        Me.lbPicture16.Location = New System.Drawing.Point(916, 485)
        Me.lbPicture16.Name = "lbPicture16"
        Me.lbPicture16.Size = New System.Drawing.Size(96, 19)
        Me.lbPicture16.TabIndex = 572
        Me.lbPicture16.Text = "Re Login"
        Me.lbPicture16.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lbPicture15
        '
        Me.lbPicture15.BackColor = System.Drawing.Color.Transparent
        Me.lbPicture15.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lbPicture15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbPicture15.ForeColor = System.Drawing.Color.DeepPink
        Me.lbPicture15.Location = New System.Drawing.Point(891, 351)
        Me.lbPicture15.Name = "lbPicture15"
        Me.lbPicture15.Size = New System.Drawing.Size(96, 44)
        Me.lbPicture15.TabIndex = 572
        Me.lbPicture15.Text = "Restaurar la" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Data de" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "la Compañía"
        Me.lbPicture15.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lbPicture14
        '
        Me.lbPicture14.BackColor = System.Drawing.Color.Transparent
        Me.lbPicture14.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lbPicture14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbPicture14.ForeColor = System.Drawing.Color.DeepPink
        Me.lbPicture14.Location = New System.Drawing.Point(743, 351)
        Me.lbPicture14.Name = "lbPicture14"
        Me.lbPicture14.Size = New System.Drawing.Size(109, 44)
        Me.lbPicture14.TabIndex = 572
        Me.lbPicture14.Text = "Ordenar Usuarios, Compañías y Backups"
        Me.lbPicture14.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LBPicture13
        '
        Me.LBPicture13.BackColor = System.Drawing.Color.Transparent
        Me.LBPicture13.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.LBPicture13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBPicture13.ForeColor = System.Drawing.Color.DeepPink
        Me.LBPicture13.Location = New System.Drawing.Point(607, 351)
        Me.LBPicture13.Name = "LBPicture13"
        Me.LBPicture13.Size = New System.Drawing.Size(96, 44)
        Me.LBPicture13.TabIndex = 572
        Me.LBPicture13.Text = "Verificar y Reconstruir" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Base de Datos"
        Me.LBPicture13.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PictureBox16
        '
        Me.PictureBox16.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox16.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox16.Image = My.Resources.Resources.Reload
        Me.PictureBox16.Location = New System.Drawing.Point(933, 437)
        Me.PictureBox16.Name = "PictureBox16"
        Me.PictureBox16.Size = New System.Drawing.Size(62, 45)
        Me.PictureBox16.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox16.TabIndex = 573
        Me.PictureBox16.TabStop = False
        '
        'LbPicture11
        '
        Me.LbPicture11.BackColor = System.Drawing.Color.Transparent
        Me.LbPicture11.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.LbPicture11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbPicture11.ForeColor = System.Drawing.Color.DeepPink
        Me.LbPicture11.Location = New System.Drawing.Point(323, 351)
        Me.LbPicture11.Name = "LbPicture11"
        Me.LbPicture11.Size = New System.Drawing.Size(96, 44)
        Me.LbPicture11.TabIndex = 572
        Me.LbPicture11.Text = "Visitar Nuestra " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Página Internet"
        Me.LbPicture11.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label44
        '
        Me.Label44.BackColor = System.Drawing.Color.DodgerBlue
        Me.Label44.Location = New System.Drawing.Point(278, 43)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(744, 6)
        Me.Label44.TabIndex = 571
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.DodgerBlue
        Me.Label38.Location = New System.Drawing.Point(278, 286)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(744, 6)
        Me.Label38.TabIndex = 571
        '
        'LbPicture12
        '
        Me.LbPicture12.BackColor = System.Drawing.Color.Transparent
        Me.LbPicture12.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.LbPicture12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbPicture12.ForeColor = System.Drawing.Color.DeepPink
        Me.LbPicture12.Location = New System.Drawing.Point(465, 351)
        Me.LbPicture12.Name = "LbPicture12"
        Me.LbPicture12.Size = New System.Drawing.Size(96, 44)
        Me.LbPicture12.TabIndex = 572
        Me.LbPicture12.Text = "¿Qué hay de" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Nuevo en esta Revisión?"
        Me.LbPicture12.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(312, 574)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(159, 21)
        Me.Label5.TabIndex = 575
        Me.Label5.Text = "Ciudad, País y Zip  : "
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(312, 544)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(159, 21)
        Me.Label4.TabIndex = 575
        Me.Label4.Text = "Dirección Línea 2 . : "
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(312, 514)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(159, 21)
        Me.Label3.TabIndex = 575
        Me.Label3.Text = "Dirección Línea 1.. : "
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(312, 439)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(159, 21)
        Me.Label1.TabIndex = 575
        Me.Label1.Text = "Usuario Autorizado:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(312, 602)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(159, 21)
        Me.Label6.TabIndex = 575
        Me.Label6.Text = "Teléfono ................ :"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(312, 483)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(159, 21)
        Me.Label2.TabIndex = 575
        Me.Label2.Text = "Nombre ................ : "
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.DodgerBlue
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label15.Location = New System.Drawing.Point(519, 406)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(291, 20)
        Me.Label15.TabIndex = 575
        Me.Label15.Text = "< < C o m p a ñ í a    e n    U s o > >"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Black
        Me.Label27.Location = New System.Drawing.Point(276, 402)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(745, 2)
        Me.Label27.TabIndex = 571
        '
        'lbQuienUsa
        '
        Me.lbQuienUsa.AccessibleRole = System.Windows.Forms.AccessibleRole.IpAddress
        Me.lbQuienUsa.BackColor = System.Drawing.Color.Transparent
        Me.lbQuienUsa.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lbQuienUsa.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbQuienUsa.ForeColor = System.Drawing.Color.MediumVioletRed
        Me.lbQuienUsa.Location = New System.Drawing.Point(295, 11)
        Me.lbQuienUsa.Name = "lbQuienUsa"
        Me.lbQuienUsa.Size = New System.Drawing.Size(406, 23)
        Me.lbQuienUsa.TabIndex = 570
        Me.lbQuienUsa.Text = "ADMINISTRADOR  -   (botón en Mantenimiento)"
        Me.lbQuienUsa.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbAutorizado
        '
        Me.lbAutorizado.BackColor = System.Drawing.Color.Transparent
        Me.lbAutorizado.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lbAutorizado.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbAutorizado.ForeColor = System.Drawing.Color.MediumVioletRed
        Me.lbAutorizado.Location = New System.Drawing.Point(478, 438)
        Me.lbAutorizado.Name = "lbAutorizado"
        Me.lbAutorizado.Size = New System.Drawing.Size(432, 23)
        Me.lbAutorizado.TabIndex = 570
        Me.lbAutorizado.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label42
        '
        Me.Label42.BackColor = System.Drawing.Color.DodgerBlue
        Me.Label42.Location = New System.Drawing.Point(278, 404)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(743, 24)
        Me.Label42.TabIndex = 571
        '
        'UltraToolTipManager1
        '
        Me.UltraToolTipManager1.ContainingControl = Me
        Me.UltraToolTipManager1.DisplayStyle = Infragistics.Win.ToolTipDisplayStyle.WindowsVista
        Me.UltraToolTipManager1.ToolTipImage = Infragistics.Win.ToolTipImage.Info
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1200
        '
        'lbPrueba
        '
        Me.lbPrueba.BackColor = System.Drawing.Color.AntiqueWhite
        Me.lbPrueba.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lbPrueba.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbPrueba.ForeColor = System.Drawing.Color.Black
        Me.lbPrueba.Location = New System.Drawing.Point(519, 395)
        Me.lbPrueba.Name = "lbPrueba"
        Me.lbPrueba.Size = New System.Drawing.Size(322, 45)
        Me.lbPrueba.TabIndex = 613
        Me.lbPrueba.Text = "COMPANIA DE PRUEBA"
        Me.lbPrueba.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbPrueba.Visible = False
        '
        'MainScreen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScrollMargin = New System.Drawing.Size(0, 50)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.CausesValidation = False
        Me.ClientSize = New System.Drawing.Size(1022, 656)
        Me.Controls.Add(Me.UltraPanel1)
        Me.Controls.Add(Me.UltraLabel2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "MainScreen"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TopMost = True
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(PictureBox14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox01, System.ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox08, System.ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox09, System.ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox05, System.ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox04, System.ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox07, System.ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox06, System.ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox03, System.ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.ug2.ClientArea.ResumeLayout(False)
        Me.ug2.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.UltraPanel3.ClientArea.ResumeLayout(False)
        Me.UltraPanel3.ResumeLayout(False)
        CType(Me.ug1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraPanel1.ClientArea.ResumeLayout(False)
        Me.UltraPanel1.ClientArea.PerformLayout()
        Me.UltraPanel1.ResumeLayout(False)
        Me.UltraPanelServicios.ClientArea.ResumeLayout(False)
        Me.UltraPanelServicios.ResumeLayout(False)
        Me.UltraPanel2.ClientArea.ResumeLayout(False)
        Me.UltraPanel2.ResumeLayout(False)
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents UltraLabel3 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ReSize1 As LarcomAndYoung.Windows.Forms.ReSize
    Friend WithEvents lb04 As System.Windows.Forms.Label
    Friend WithEvents lb03 As System.Windows.Forms.Label
    Friend WithEvents lb06 As System.Windows.Forms.Label
    Friend WithEvents lb02 As System.Windows.Forms.Label
    Friend WithEvents lb01 As System.Windows.Forms.Label
    Friend WithEvents UltraPanel1 As Infragistics.Win.Misc.UltraPanel
    Friend WithEvents LBPicture13 As System.Windows.Forms.Label
    Friend WithEvents lbPicture14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents UltraPanel3 As Infragistics.Win.Misc.UltraPanel
    Friend WithEvents ug2 As Infragistics.Win.Misc.UltraPanel
    Friend WithEvents ug1 As Infragistics.Win.UltraWinGrid.UltraGrid
    Public WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents lb3 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents lb1 As System.Windows.Forms.Label
    Friend WithEvents UltraToolTipManager1 As Infragistics.Win.UltraWinToolTip.UltraToolTipManager
    Friend WithEvents lbPicture15 As System.Windows.Forms.Label
    Friend WithEvents LbPicture11 As System.Windows.Forms.Label
    Friend WithEvents LbPicture12 As System.Windows.Forms.Label
    Friend WithEvents LbPicture10 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents UltraPanelServicios As Infragistics.Win.Misc.UltraPanel
    Friend WithEvents LbPicture02 As System.Windows.Forms.Label
    Friend WithEvents LbPicture07 As System.Windows.Forms.Label
    Friend WithEvents LbPicture04 As System.Windows.Forms.Label
    Friend WithEvents LbPicture09 As System.Windows.Forms.Label
    Friend WithEvents LbPicture08 As System.Windows.Forms.Label
    Friend WithEvents LbPicture03 As System.Windows.Forms.Label
    Friend WithEvents LbPicture01 As System.Windows.Forms.Label
    Friend WithEvents LbPicture06 As System.Windows.Forms.Label
    Friend WithEvents lbModo As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents UltraPanel2 As Infragistics.Win.Misc.UltraPanel
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents LbPicture05 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lb4 As System.Windows.Forms.Label
    Friend WithEvents lb2 As System.Windows.Forms.Label
    Friend WithEvents lbQuienUsa As System.Windows.Forms.Label
    Friend WithEvents lbPicture16 As System.Windows.Forms.Label
    Friend WithEvents PictureBox16 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbAutorizado As System.Windows.Forms.Label
    Friend WithEvents lbPrueba As System.Windows.Forms.Label
End Class
