Partial Class Contribuciones
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Label41 As System.Windows.Forms.Label
        Dim Label2 As System.Windows.Forms.Label
        Dim Label22 As System.Windows.Forms.Label
        Dim PictureBox2 As System.Windows.Forms.PictureBox
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Contribuciones))
        Dim UltraButton26_Appearance As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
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
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance37 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ub26 = New Infragistics.Win.Misc.UltraButton
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label19 = New System.Windows.Forms.Label
        Me.TotCor4 = New System.Windows.Forms.TextBox
        Me.RetIndT4 = New System.Windows.Forms.TextBox
        Me.TotCor3 = New System.Windows.Forms.TextBox
        Me.RetIndT3 = New System.Windows.Forms.TextBox
        Me.TotCor2 = New System.Windows.Forms.TextBox
        Me.RetIndT2 = New System.Windows.Forms.TextBox
        Me.TotCor1 = New System.Windows.Forms.TextBox
        Me.RetIndT1 = New System.Windows.Forms.TextBox
        Me.RetCor12 = New System.Windows.Forms.TextBox
        Me.RetInd12 = New System.Windows.Forms.TextBox
        Me.RetCor09 = New System.Windows.Forms.TextBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.RetInd09 = New System.Windows.Forms.TextBox
        Me.RetCor06 = New System.Windows.Forms.TextBox
        Me.RetInd06 = New System.Windows.Forms.TextBox
        Me.RetCor03 = New System.Windows.Forms.TextBox
        Me.RetInd03 = New System.Windows.Forms.TextBox
        Me.RetCor11 = New System.Windows.Forms.TextBox
        Me.RetInd11 = New System.Windows.Forms.TextBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.RetCor08 = New System.Windows.Forms.TextBox
        Me.RetInd08 = New System.Windows.Forms.TextBox
        Me.RetCor05 = New System.Windows.Forms.TextBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.RetCor02 = New System.Windows.Forms.TextBox
        Me.RetInd05 = New System.Windows.Forms.TextBox
        Me.RetInd02 = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.RetCor10 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.RetInd10 = New System.Windows.Forms.TextBox
        Me.RetCor07 = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.RetInd07 = New System.Windows.Forms.TextBox
        Me.RetCor04 = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.RetInd04 = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.RetCor01 = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.RetInd01 = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.rbIT4 = New System.Windows.Forms.RadioButton
        Me.rbIT3 = New System.Windows.Forms.RadioButton
        Me.rbIT2 = New System.Windows.Forms.RadioButton
        Me.rbIT1 = New System.Windows.Forms.RadioButton
        Me.lbProcTMN = New System.Windows.Forms.Label
        Me.lbProcTM = New System.Windows.Forms.Label
        Me.UltraGroupBox3 = New Infragistics.Win.Misc.UltraGroupBox
        Me.ListBox2 = New System.Windows.Forms.ListBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.rbD4 = New System.Windows.Forms.RadioButton
        Me.rbD3 = New System.Windows.Forms.RadioButton
        Me.rbD2 = New System.Windows.Forms.RadioButton
        Me.rbD1 = New System.Windows.Forms.RadioButton
        Me.UltraGroupBox2 = New Infragistics.Win.Misc.UltraGroupBox
        Me.rbT12 = New System.Windows.Forms.RadioButton
        Me.rbT11 = New System.Windows.Forms.RadioButton
        Me.rbT10 = New System.Windows.Forms.RadioButton
        Me.rbT9 = New System.Windows.Forms.RadioButton
        Me.rbT8 = New System.Windows.Forms.RadioButton
        Me.rbT7 = New System.Windows.Forms.RadioButton
        Me.rbT6 = New System.Windows.Forms.RadioButton
        Me.rbT5 = New System.Windows.Forms.RadioButton
        Me.rbT4 = New System.Windows.Forms.RadioButton
        Me.rbT3 = New System.Windows.Forms.RadioButton
        Me.rbT2 = New System.Windows.Forms.RadioButton
        Me.rbT1 = New System.Windows.Forms.RadioButton
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox
        Me.rbC12 = New System.Windows.Forms.RadioButton
        Me.rbC11 = New System.Windows.Forms.RadioButton
        Me.rbC10 = New System.Windows.Forms.RadioButton
        Me.rbC9 = New System.Windows.Forms.RadioButton
        Me.rbC8 = New System.Windows.Forms.RadioButton
        Me.rbC7 = New System.Windows.Forms.RadioButton
        Me.rbC6 = New System.Windows.Forms.RadioButton
        Me.rbC5 = New System.Windows.Forms.RadioButton
        Me.rbC4 = New System.Windows.Forms.RadioButton
        Me.rbC3 = New System.Windows.Forms.RadioButton
        Me.rbC2 = New System.Windows.Forms.RadioButton
        Me.rbC1 = New System.Windows.Forms.RadioButton
        Me.ub41 = New Infragistics.Win.Misc.UltraButton
        Me.ug2 = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.ub4 = New Infragistics.Win.Misc.UltraButton
        Me.lbPanPara = New System.Windows.Forms.Label
        Me.ub40 = New Infragistics.Win.Misc.UltraButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.FlechaLeft = New System.Windows.Forms.PictureBox
        Me.lbFlechaLeft = New System.Windows.Forms.Label
        Me.Label93 = New System.Windows.Forms.Label
        Me.ub7 = New Infragistics.Win.Misc.UltraButton
        Me.ReSize1 = New LarcomAndYoung.Windows.Forms.ReSize(Me.components)
        Me.ug1 = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.lbPeriodo = New System.Windows.Forms.Label
        Me.ub6 = New Infragistics.Win.Misc.UltraButton
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.lbP1 = New System.Windows.Forms.Label
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.ub5 = New Infragistics.Win.Misc.UltraButton
        Label41 = New System.Windows.Forms.Label
        Label2 = New System.Windows.Forms.Label
        Label22 = New System.Windows.Forms.Label
        PictureBox2 = New System.Windows.Forms.PictureBox
        CType(PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.UltraGroupBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox3.SuspendLayout()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox2.SuspendLayout()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        CType(Me.ug2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FlechaLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ug1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label41
        '
        Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label41.ForeColor = System.Drawing.Color.MediumVioletRed
        Label41.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label41.Location = New System.Drawing.Point(636, 196)
        Label41.Name = "Label41"
        Label41.Size = New System.Drawing.Size(357, 65)
        Label41.TabIndex = 9
        Label41.Text = "Escoja el Año arriba, luego con el mouse, escoja el mes de comienzo y el mes de t" & _
            "erminar, luego presione abajo el informe deseado"
        Label41.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Label2.BackColor = System.Drawing.Color.Transparent
        Label2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label2.ForeColor = System.Drawing.Color.AliceBlue
        Label2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label2.Location = New System.Drawing.Point(16, 160)
        Label2.Name = "Label2"
        Label2.Size = New System.Drawing.Size(244, 142)
        Label2.TabIndex = 9
        Label2.Text = "Los Totales se mostrarán sin clasificar; un monto para cada encasillado, sin emba" & _
            "rgo usted puede indicar si desea por Departamento, Proyecto o Categoría"
        Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label22
        '
        Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label22.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label22.Location = New System.Drawing.Point(395, 13)
        Label22.Name = "Label22"
        Label22.Size = New System.Drawing.Size(29, 15)
        Label22.TabIndex = 9
        Label22.Text = "Año"
        Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PictureBox2
        '
        PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        PictureBox2.Location = New System.Drawing.Point(7, 3)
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
        Me.Label10.Location = New System.Drawing.Point(47, 7)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(292, 26)
        Me.Label10.TabIndex = 22
        Me.Label10.Text = "Contribuciones Mensuales"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.MediumSlateBlue
        Me.Label38.Location = New System.Drawing.Point(3, 42)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(1118, 7)
        Me.Label38.TabIndex = 569
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ub26)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.lbProcTMN)
        Me.Panel1.Controls.Add(Me.lbProcTM)
        Me.Panel1.Controls.Add(Me.UltraGroupBox3)
        Me.Panel1.Controls.Add(Me.UltraGroupBox2)
        Me.Panel1.Controls.Add(Me.UltraGroupBox1)
        Me.Panel1.Controls.Add(Me.ub41)
        Me.Panel1.Controls.Add(Me.ub4)
        Me.Panel1.Controls.Add(Me.lbPanPara)
        Me.Panel1.Controls.Add(Label41)
        Me.Panel1.Controls.Add(Me.ub40)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(6, 52)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1115, 723)
        Me.Panel1.TabIndex = 583
        Me.Panel1.Visible = False
        '
        'ub26
        '
        UltraButton26_Appearance.BackColor = System.Drawing.Color.MediumAquamarine
        UltraButton26_Appearance.BackColor2 = System.Drawing.Color.PowderBlue
        UltraButton26_Appearance.BackColorDisabled = System.Drawing.Color.DarkGray
        UltraButton26_Appearance.BackGradientAlignment = Infragistics.Win.GradientAlignment.Form
        UltraButton26_Appearance.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub26.Appearance = UltraButton26_Appearance
        Me.ub26.ButtonStyle = Infragistics.Win.UIElementButtonStyle.VisualStudio2005Button
        Me.ub26.Location = New System.Drawing.Point(946, 677)
        Me.ub26.Name = "ub26"
        Me.ub26.Size = New System.Drawing.Size(103, 31)
        Me.ub26.TabIndex = 589
        Me.ub26.TabStop = False
        Me.ub26.Text = "Pantalla Principal"
        Me.ub26.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub26.WrapText = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel2.Controls.Add(Me.Label19)
        Me.Panel2.Controls.Add(Me.TotCor4)
        Me.Panel2.Controls.Add(Me.RetIndT4)
        Me.Panel2.Controls.Add(Me.TotCor3)
        Me.Panel2.Controls.Add(Me.RetIndT3)
        Me.Panel2.Controls.Add(Me.TotCor2)
        Me.Panel2.Controls.Add(Me.RetIndT2)
        Me.Panel2.Controls.Add(Me.TotCor1)
        Me.Panel2.Controls.Add(Me.RetIndT1)
        Me.Panel2.Controls.Add(Me.RetCor12)
        Me.Panel2.Controls.Add(Me.RetInd12)
        Me.Panel2.Controls.Add(Me.RetCor09)
        Me.Panel2.Controls.Add(Me.Label32)
        Me.Panel2.Controls.Add(Me.RetInd09)
        Me.Panel2.Controls.Add(Me.RetCor06)
        Me.Panel2.Controls.Add(Me.RetInd06)
        Me.Panel2.Controls.Add(Me.RetCor03)
        Me.Panel2.Controls.Add(Me.RetInd03)
        Me.Panel2.Controls.Add(Me.RetCor11)
        Me.Panel2.Controls.Add(Me.RetInd11)
        Me.Panel2.Controls.Add(Me.Label35)
        Me.Panel2.Controls.Add(Me.RetCor08)
        Me.Panel2.Controls.Add(Me.RetInd08)
        Me.Panel2.Controls.Add(Me.RetCor05)
        Me.Panel2.Controls.Add(Me.Label34)
        Me.Panel2.Controls.Add(Me.RetCor02)
        Me.Panel2.Controls.Add(Me.RetInd05)
        Me.Panel2.Controls.Add(Me.RetInd02)
        Me.Panel2.Controls.Add(Me.Label20)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.Label21)
        Me.Panel2.Controls.Add(Me.Label18)
        Me.Panel2.Controls.Add(Me.Label23)
        Me.Panel2.Controls.Add(Me.Label15)
        Me.Panel2.Controls.Add(Me.Label24)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.RetCor10)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.Label25)
        Me.Panel2.Controls.Add(Me.RetInd10)
        Me.Panel2.Controls.Add(Me.RetCor07)
        Me.Panel2.Controls.Add(Me.Label17)
        Me.Panel2.Controls.Add(Me.Label26)
        Me.Panel2.Controls.Add(Me.RetInd07)
        Me.Panel2.Controls.Add(Me.RetCor04)
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.Controls.Add(Me.Label27)
        Me.Panel2.Controls.Add(Me.RetInd04)
        Me.Panel2.Controls.Add(Me.Label28)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.RetCor01)
        Me.Panel2.Controls.Add(Me.Label16)
        Me.Panel2.Controls.Add(Me.Label29)
        Me.Panel2.Controls.Add(Me.RetInd01)
        Me.Panel2.Controls.Add(Me.Label30)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.Label31)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Label33)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.rbIT4)
        Me.Panel2.Controls.Add(Me.rbIT3)
        Me.Panel2.Controls.Add(Me.rbIT2)
        Me.Panel2.Controls.Add(Me.rbIT1)
        Me.Panel2.Location = New System.Drawing.Point(79, 468)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(891, 166)
        Me.Panel2.TabIndex = 588
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label19.Location = New System.Drawing.Point(811, 31)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(56, 17)
        Me.Label19.TabIndex = 586
        Me.Label19.Text = "Total"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'TotCor4
        '
        Me.TotCor4.Location = New System.Drawing.Point(813, 128)
        Me.TotCor4.Name = "TotCor4"
        Me.TotCor4.ReadOnly = True
        Me.TotCor4.Size = New System.Drawing.Size(54, 20)
        Me.TotCor4.TabIndex = 587
        Me.TotCor4.TabStop = False
        Me.TotCor4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'RetIndT4
        '
        Me.RetIndT4.Location = New System.Drawing.Point(414, 128)
        Me.RetIndT4.Name = "RetIndT4"
        Me.RetIndT4.ReadOnly = True
        Me.RetIndT4.Size = New System.Drawing.Size(54, 20)
        Me.RetIndT4.TabIndex = 587
        Me.RetIndT4.TabStop = False
        Me.RetIndT4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TotCor3
        '
        Me.TotCor3.Location = New System.Drawing.Point(813, 102)
        Me.TotCor3.Name = "TotCor3"
        Me.TotCor3.ReadOnly = True
        Me.TotCor3.Size = New System.Drawing.Size(54, 20)
        Me.TotCor3.TabIndex = 587
        Me.TotCor3.TabStop = False
        Me.TotCor3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'RetIndT3
        '
        Me.RetIndT3.Location = New System.Drawing.Point(414, 102)
        Me.RetIndT3.Name = "RetIndT3"
        Me.RetIndT3.ReadOnly = True
        Me.RetIndT3.Size = New System.Drawing.Size(54, 20)
        Me.RetIndT3.TabIndex = 587
        Me.RetIndT3.TabStop = False
        Me.RetIndT3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TotCor2
        '
        Me.TotCor2.Location = New System.Drawing.Point(813, 76)
        Me.TotCor2.Name = "TotCor2"
        Me.TotCor2.ReadOnly = True
        Me.TotCor2.Size = New System.Drawing.Size(54, 20)
        Me.TotCor2.TabIndex = 587
        Me.TotCor2.TabStop = False
        Me.TotCor2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'RetIndT2
        '
        Me.RetIndT2.Location = New System.Drawing.Point(414, 76)
        Me.RetIndT2.Name = "RetIndT2"
        Me.RetIndT2.ReadOnly = True
        Me.RetIndT2.Size = New System.Drawing.Size(54, 20)
        Me.RetIndT2.TabIndex = 587
        Me.RetIndT2.TabStop = False
        Me.RetIndT2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TotCor1
        '
        Me.TotCor1.Location = New System.Drawing.Point(813, 50)
        Me.TotCor1.Name = "TotCor1"
        Me.TotCor1.ReadOnly = True
        Me.TotCor1.Size = New System.Drawing.Size(54, 20)
        Me.TotCor1.TabIndex = 587
        Me.TotCor1.TabStop = False
        Me.TotCor1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'RetIndT1
        '
        Me.RetIndT1.Location = New System.Drawing.Point(414, 50)
        Me.RetIndT1.Name = "RetIndT1"
        Me.RetIndT1.ReadOnly = True
        Me.RetIndT1.Size = New System.Drawing.Size(54, 20)
        Me.RetIndT1.TabIndex = 587
        Me.RetIndT1.TabStop = False
        Me.RetIndT1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'RetCor12
        '
        Me.RetCor12.Location = New System.Drawing.Point(741, 128)
        Me.RetCor12.Name = "RetCor12"
        Me.RetCor12.ReadOnly = True
        Me.RetCor12.Size = New System.Drawing.Size(54, 20)
        Me.RetCor12.TabIndex = 587
        Me.RetCor12.TabStop = False
        Me.RetCor12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'RetInd12
        '
        Me.RetInd12.Location = New System.Drawing.Point(349, 128)
        Me.RetInd12.Name = "RetInd12"
        Me.RetInd12.ReadOnly = True
        Me.RetInd12.Size = New System.Drawing.Size(54, 20)
        Me.RetInd12.TabIndex = 587
        Me.RetInd12.TabStop = False
        Me.RetInd12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'RetCor09
        '
        Me.RetCor09.Location = New System.Drawing.Point(741, 102)
        Me.RetCor09.Name = "RetCor09"
        Me.RetCor09.ReadOnly = True
        Me.RetCor09.Size = New System.Drawing.Size(54, 20)
        Me.RetCor09.TabIndex = 587
        Me.RetCor09.TabStop = False
        Me.RetCor09.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.MediumSlateBlue
        Me.Label32.Location = New System.Drawing.Point(488, 2)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(2, 162)
        Me.Label32.TabIndex = 569
        '
        'RetInd09
        '
        Me.RetInd09.Location = New System.Drawing.Point(349, 102)
        Me.RetInd09.Name = "RetInd09"
        Me.RetInd09.ReadOnly = True
        Me.RetInd09.Size = New System.Drawing.Size(54, 20)
        Me.RetInd09.TabIndex = 587
        Me.RetInd09.TabStop = False
        Me.RetInd09.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'RetCor06
        '
        Me.RetCor06.Location = New System.Drawing.Point(741, 76)
        Me.RetCor06.Name = "RetCor06"
        Me.RetCor06.ReadOnly = True
        Me.RetCor06.Size = New System.Drawing.Size(54, 20)
        Me.RetCor06.TabIndex = 587
        Me.RetCor06.TabStop = False
        Me.RetCor06.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'RetInd06
        '
        Me.RetInd06.Location = New System.Drawing.Point(349, 76)
        Me.RetInd06.Name = "RetInd06"
        Me.RetInd06.ReadOnly = True
        Me.RetInd06.Size = New System.Drawing.Size(54, 20)
        Me.RetInd06.TabIndex = 587
        Me.RetInd06.TabStop = False
        Me.RetInd06.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'RetCor03
        '
        Me.RetCor03.Location = New System.Drawing.Point(741, 50)
        Me.RetCor03.Name = "RetCor03"
        Me.RetCor03.ReadOnly = True
        Me.RetCor03.Size = New System.Drawing.Size(54, 20)
        Me.RetCor03.TabIndex = 587
        Me.RetCor03.TabStop = False
        Me.RetCor03.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'RetInd03
        '
        Me.RetInd03.Location = New System.Drawing.Point(349, 50)
        Me.RetInd03.Name = "RetInd03"
        Me.RetInd03.ReadOnly = True
        Me.RetInd03.Size = New System.Drawing.Size(54, 20)
        Me.RetInd03.TabIndex = 587
        Me.RetInd03.TabStop = False
        Me.RetInd03.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'RetCor11
        '
        Me.RetCor11.Location = New System.Drawing.Point(644, 128)
        Me.RetCor11.Name = "RetCor11"
        Me.RetCor11.ReadOnly = True
        Me.RetCor11.Size = New System.Drawing.Size(54, 20)
        Me.RetCor11.TabIndex = 587
        Me.RetCor11.TabStop = False
        Me.RetCor11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'RetInd11
        '
        Me.RetInd11.Location = New System.Drawing.Point(252, 128)
        Me.RetInd11.Name = "RetInd11"
        Me.RetInd11.ReadOnly = True
        Me.RetInd11.Size = New System.Drawing.Size(54, 20)
        Me.RetInd11.TabIndex = 587
        Me.RetInd11.TabStop = False
        Me.RetInd11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label35
        '
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.Crimson
        Me.Label35.Location = New System.Drawing.Point(526, 13)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(143, 24)
        Me.Label35.TabIndex = 47
        Me.Label35.Text = "Corporaciones"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RetCor08
        '
        Me.RetCor08.Location = New System.Drawing.Point(644, 102)
        Me.RetCor08.Name = "RetCor08"
        Me.RetCor08.ReadOnly = True
        Me.RetCor08.Size = New System.Drawing.Size(54, 20)
        Me.RetCor08.TabIndex = 587
        Me.RetCor08.TabStop = False
        Me.RetCor08.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'RetInd08
        '
        Me.RetInd08.Location = New System.Drawing.Point(252, 102)
        Me.RetInd08.Name = "RetInd08"
        Me.RetInd08.ReadOnly = True
        Me.RetInd08.Size = New System.Drawing.Size(54, 20)
        Me.RetInd08.TabIndex = 587
        Me.RetInd08.TabStop = False
        Me.RetInd08.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'RetCor05
        '
        Me.RetCor05.Location = New System.Drawing.Point(644, 76)
        Me.RetCor05.Name = "RetCor05"
        Me.RetCor05.ReadOnly = True
        Me.RetCor05.Size = New System.Drawing.Size(54, 20)
        Me.RetCor05.TabIndex = 587
        Me.RetCor05.TabStop = False
        Me.RetCor05.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label34
        '
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.Crimson
        Me.Label34.Location = New System.Drawing.Point(10, 13)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(107, 24)
        Me.Label34.TabIndex = 47
        Me.Label34.Text = "Individuos"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RetCor02
        '
        Me.RetCor02.Location = New System.Drawing.Point(644, 50)
        Me.RetCor02.Name = "RetCor02"
        Me.RetCor02.ReadOnly = True
        Me.RetCor02.Size = New System.Drawing.Size(54, 20)
        Me.RetCor02.TabIndex = 587
        Me.RetCor02.TabStop = False
        Me.RetCor02.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'RetInd05
        '
        Me.RetInd05.Location = New System.Drawing.Point(252, 76)
        Me.RetInd05.Name = "RetInd05"
        Me.RetInd05.ReadOnly = True
        Me.RetInd05.Size = New System.Drawing.Size(54, 20)
        Me.RetInd05.TabIndex = 587
        Me.RetInd05.TabStop = False
        Me.RetInd05.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'RetInd02
        '
        Me.RetInd02.Location = New System.Drawing.Point(252, 50)
        Me.RetInd02.Name = "RetInd02"
        Me.RetInd02.ReadOnly = True
        Me.RetInd02.Size = New System.Drawing.Size(54, 20)
        Me.RetInd02.TabIndex = 587
        Me.RetInd02.TabStop = False
        Me.RetInd02.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Crimson
        Me.Label20.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label20.Location = New System.Drawing.Point(704, 128)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(31, 21)
        Me.Label20.TabIndex = 586
        Me.Label20.Text = "Dic"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label8.Location = New System.Drawing.Point(411, 31)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(56, 17)
        Me.Label8.TabIndex = 586
        Me.Label8.Text = "Total"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Crimson
        Me.Label21.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label21.Location = New System.Drawing.Point(704, 102)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(31, 21)
        Me.Label21.TabIndex = 586
        Me.Label21.Text = "Sep"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Crimson
        Me.Label18.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label18.Location = New System.Drawing.Point(312, 128)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(31, 21)
        Me.Label18.TabIndex = 586
        Me.Label18.Text = "Dic"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Crimson
        Me.Label23.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label23.Location = New System.Drawing.Point(704, 76)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(31, 21)
        Me.Label23.TabIndex = 586
        Me.Label23.Text = "Jun"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Crimson
        Me.Label15.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label15.Location = New System.Drawing.Point(312, 102)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(31, 21)
        Me.Label15.TabIndex = 586
        Me.Label15.Text = "Sep"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Crimson
        Me.Label24.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label24.Location = New System.Drawing.Point(704, 50)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(31, 21)
        Me.Label24.TabIndex = 586
        Me.Label24.Text = "Mar"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Crimson
        Me.Label12.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label12.Location = New System.Drawing.Point(312, 76)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(31, 21)
        Me.Label12.TabIndex = 586
        Me.Label12.Text = "Jun"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'RetCor10
        '
        Me.RetCor10.Location = New System.Drawing.Point(545, 128)
        Me.RetCor10.Name = "RetCor10"
        Me.RetCor10.ReadOnly = True
        Me.RetCor10.Size = New System.Drawing.Size(54, 20)
        Me.RetCor10.TabIndex = 587
        Me.RetCor10.TabStop = False
        Me.RetCor10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Crimson
        Me.Label7.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label7.Location = New System.Drawing.Point(312, 50)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(31, 21)
        Me.Label7.TabIndex = 586
        Me.Label7.Text = "Mar"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label25
        '
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Crimson
        Me.Label25.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label25.Location = New System.Drawing.Point(607, 128)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(31, 21)
        Me.Label25.TabIndex = 586
        Me.Label25.Text = "Nov"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'RetInd10
        '
        Me.RetInd10.Location = New System.Drawing.Point(153, 128)
        Me.RetInd10.Name = "RetInd10"
        Me.RetInd10.ReadOnly = True
        Me.RetInd10.Size = New System.Drawing.Size(54, 20)
        Me.RetInd10.TabIndex = 587
        Me.RetInd10.TabStop = False
        Me.RetInd10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'RetCor07
        '
        Me.RetCor07.Location = New System.Drawing.Point(545, 102)
        Me.RetCor07.Name = "RetCor07"
        Me.RetCor07.ReadOnly = True
        Me.RetCor07.Size = New System.Drawing.Size(54, 20)
        Me.RetCor07.TabIndex = 587
        Me.RetCor07.TabStop = False
        Me.RetCor07.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Crimson
        Me.Label17.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label17.Location = New System.Drawing.Point(215, 128)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(31, 21)
        Me.Label17.TabIndex = 586
        Me.Label17.Text = "Nov"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label26
        '
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Crimson
        Me.Label26.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label26.Location = New System.Drawing.Point(607, 102)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(31, 21)
        Me.Label26.TabIndex = 586
        Me.Label26.Text = "Ago"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'RetInd07
        '
        Me.RetInd07.Location = New System.Drawing.Point(153, 102)
        Me.RetInd07.Name = "RetInd07"
        Me.RetInd07.ReadOnly = True
        Me.RetInd07.Size = New System.Drawing.Size(54, 20)
        Me.RetInd07.TabIndex = 587
        Me.RetInd07.TabStop = False
        Me.RetInd07.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'RetCor04
        '
        Me.RetCor04.Location = New System.Drawing.Point(545, 76)
        Me.RetCor04.Name = "RetCor04"
        Me.RetCor04.ReadOnly = True
        Me.RetCor04.Size = New System.Drawing.Size(54, 20)
        Me.RetCor04.TabIndex = 587
        Me.RetCor04.TabStop = False
        Me.RetCor04.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Crimson
        Me.Label14.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label14.Location = New System.Drawing.Point(215, 102)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(31, 21)
        Me.Label14.TabIndex = 586
        Me.Label14.Text = "Ago"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label27
        '
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Crimson
        Me.Label27.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label27.Location = New System.Drawing.Point(607, 76)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(31, 21)
        Me.Label27.TabIndex = 586
        Me.Label27.Text = "May"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'RetInd04
        '
        Me.RetInd04.Location = New System.Drawing.Point(153, 76)
        Me.RetInd04.Name = "RetInd04"
        Me.RetInd04.ReadOnly = True
        Me.RetInd04.Size = New System.Drawing.Size(54, 20)
        Me.RetInd04.TabIndex = 587
        Me.RetInd04.TabStop = False
        Me.RetInd04.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label28
        '
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Crimson
        Me.Label28.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label28.Location = New System.Drawing.Point(508, 128)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(31, 21)
        Me.Label28.TabIndex = 586
        Me.Label28.Text = "Oct"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Crimson
        Me.Label11.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label11.Location = New System.Drawing.Point(215, 76)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(31, 21)
        Me.Label11.TabIndex = 586
        Me.Label11.Text = "May"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'RetCor01
        '
        Me.RetCor01.Location = New System.Drawing.Point(545, 50)
        Me.RetCor01.Name = "RetCor01"
        Me.RetCor01.ReadOnly = True
        Me.RetCor01.Size = New System.Drawing.Size(54, 20)
        Me.RetCor01.TabIndex = 587
        Me.RetCor01.TabStop = False
        Me.RetCor01.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Crimson
        Me.Label16.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label16.Location = New System.Drawing.Point(116, 128)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(31, 21)
        Me.Label16.TabIndex = 586
        Me.Label16.Text = "Oct"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label29
        '
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Crimson
        Me.Label29.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label29.Location = New System.Drawing.Point(508, 102)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(31, 21)
        Me.Label29.TabIndex = 586
        Me.Label29.Text = "Jul"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'RetInd01
        '
        Me.RetInd01.Location = New System.Drawing.Point(153, 50)
        Me.RetInd01.Name = "RetInd01"
        Me.RetInd01.ReadOnly = True
        Me.RetInd01.Size = New System.Drawing.Size(54, 20)
        Me.RetInd01.TabIndex = 587
        Me.RetInd01.TabStop = False
        Me.RetInd01.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label30
        '
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Crimson
        Me.Label30.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label30.Location = New System.Drawing.Point(607, 50)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(31, 21)
        Me.Label30.TabIndex = 586
        Me.Label30.Text = "Feb"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Crimson
        Me.Label13.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label13.Location = New System.Drawing.Point(116, 102)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(31, 21)
        Me.Label13.TabIndex = 586
        Me.Label13.Text = "Jul"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label31
        '
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Crimson
        Me.Label31.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label31.Location = New System.Drawing.Point(508, 76)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(31, 21)
        Me.Label31.TabIndex = 586
        Me.Label31.Text = "Abr"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Crimson
        Me.Label6.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label6.Location = New System.Drawing.Point(215, 50)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(31, 21)
        Me.Label6.TabIndex = 586
        Me.Label6.Text = "Feb"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label33
        '
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Crimson
        Me.Label33.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label33.Location = New System.Drawing.Point(508, 50)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(31, 21)
        Me.Label33.TabIndex = 586
        Me.Label33.Text = "Ene"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Crimson
        Me.Label9.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label9.Location = New System.Drawing.Point(116, 76)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(31, 21)
        Me.Label9.TabIndex = 586
        Me.Label9.Text = "Abr"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Crimson
        Me.Label5.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label5.Location = New System.Drawing.Point(116, 50)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(31, 21)
        Me.Label5.TabIndex = 586
        Me.Label5.Text = "Ene"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rbIT4
        '
        Me.rbIT4.BackColor = System.Drawing.Color.Transparent
        Me.rbIT4.Location = New System.Drawing.Point(14, 128)
        Me.rbIT4.Name = "rbIT4"
        Me.rbIT4.Size = New System.Drawing.Size(89, 20)
        Me.rbIT4.TabIndex = 0
        Me.rbIT4.TabStop = True
        Me.rbIT4.Text = "4to Trimestre"
        Me.rbIT4.UseVisualStyleBackColor = False
        '
        'rbIT3
        '
        Me.rbIT3.BackColor = System.Drawing.Color.Transparent
        Me.rbIT3.Location = New System.Drawing.Point(14, 102)
        Me.rbIT3.Name = "rbIT3"
        Me.rbIT3.Size = New System.Drawing.Size(89, 20)
        Me.rbIT3.TabIndex = 0
        Me.rbIT3.TabStop = True
        Me.rbIT3.Text = "3er Trimestre"
        Me.rbIT3.UseVisualStyleBackColor = False
        '
        'rbIT2
        '
        Me.rbIT2.BackColor = System.Drawing.Color.Transparent
        Me.rbIT2.Location = New System.Drawing.Point(14, 76)
        Me.rbIT2.Name = "rbIT2"
        Me.rbIT2.Size = New System.Drawing.Size(89, 20)
        Me.rbIT2.TabIndex = 0
        Me.rbIT2.TabStop = True
        Me.rbIT2.Text = "2do Trimestre"
        Me.rbIT2.UseVisualStyleBackColor = False
        '
        'rbIT1
        '
        Me.rbIT1.BackColor = System.Drawing.Color.Transparent
        Me.rbIT1.Location = New System.Drawing.Point(14, 50)
        Me.rbIT1.Name = "rbIT1"
        Me.rbIT1.Size = New System.Drawing.Size(89, 20)
        Me.rbIT1.TabIndex = 0
        Me.rbIT1.TabStop = True
        Me.rbIT1.Text = "1er Trimestre"
        Me.rbIT1.UseVisualStyleBackColor = False
        '
        'lbProcTMN
        '
        Me.lbProcTMN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbProcTMN.ForeColor = System.Drawing.Color.Crimson
        Me.lbProcTMN.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbProcTMN.Location = New System.Drawing.Point(786, 403)
        Me.lbProcTMN.Name = "lbProcTMN"
        Me.lbProcTMN.Size = New System.Drawing.Size(207, 21)
        Me.lbProcTMN.TabIndex = 586
        Me.lbProcTMN.Text = "Nombre"
        Me.lbProcTMN.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbProcTMN.Visible = False
        '
        'lbProcTM
        '
        Me.lbProcTM.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbProcTM.ForeColor = System.Drawing.Color.DarkBlue
        Me.lbProcTM.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbProcTM.Location = New System.Drawing.Point(682, 403)
        Me.lbProcTM.Name = "lbProcTM"
        Me.lbProcTM.Size = New System.Drawing.Size(106, 21)
        Me.lbProcTM.TabIndex = 587
        Me.lbProcTM.Text = "Procesando a:"
        Me.lbProcTM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbProcTM.Visible = False
        '
        'UltraGroupBox3
        '
        Appearance1.BackColor = System.Drawing.Color.DeepSkyBlue
        Appearance1.BackColor2 = System.Drawing.Color.SlateGray
        Appearance1.BackColorAlpha = Infragistics.Win.Alpha.Opaque
        Appearance1.BackGradientAlignment = Infragistics.Win.GradientAlignment.Container
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.UltraGroupBox3.Appearance = Appearance1
        Me.UltraGroupBox3.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.Rounded4Bold
        Me.UltraGroupBox3.CaptionAlignment = Infragistics.Win.Misc.GroupBoxCaptionAlignment.Near
        Me.UltraGroupBox3.Controls.Add(Me.ListBox2)
        Me.UltraGroupBox3.Controls.Add(Me.Label4)
        Me.UltraGroupBox3.Controls.Add(Me.Label3)
        Me.UltraGroupBox3.Controls.Add(Me.rbD4)
        Me.UltraGroupBox3.Controls.Add(Me.rbD3)
        Me.UltraGroupBox3.Controls.Add(Me.rbD2)
        Me.UltraGroupBox3.Controls.Add(Me.rbD1)
        Me.UltraGroupBox3.Controls.Add(Label2)
        Me.UltraGroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance2.ForeColor = System.Drawing.Color.DarkOrchid
        Me.UltraGroupBox3.HeaderAppearance = Appearance2
        Me.UltraGroupBox3.Location = New System.Drawing.Point(318, 36)
        Me.UltraGroupBox3.Name = "UltraGroupBox3"
        Me.UltraGroupBox3.Size = New System.Drawing.Size(275, 390)
        Me.UltraGroupBox3.TabIndex = 585
        Me.UltraGroupBox3.Text = "¿Cómo desea los Totales?"
        '
        'ListBox2
        '
        Me.ListBox2.BackColor = System.Drawing.Color.PowderBlue
        Me.ListBox2.FormattingEnabled = True
        Me.ListBox2.ItemHeight = 16
        Me.ListBox2.Location = New System.Drawing.Point(8, 118)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(259, 260)
        Me.ListBox2.TabIndex = 584
        Me.ListBox2.Visible = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(21, 318)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(237, 2)
        Me.Label4.TabIndex = 115
        Me.Label4.Text = vbCrLf
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(20, 152)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(237, 2)
        Me.Label3.TabIndex = 115
        Me.Label3.Text = vbCrLf
        '
        'rbD4
        '
        Me.rbD4.BackColor = System.Drawing.Color.Transparent
        Me.rbD4.Location = New System.Drawing.Point(12, 89)
        Me.rbD4.Name = "rbD4"
        Me.rbD4.Size = New System.Drawing.Size(139, 20)
        Me.rbD4.TabIndex = 0
        Me.rbD4.TabStop = True
        Me.rbD4.Text = "Por Categoria"
        Me.rbD4.UseVisualStyleBackColor = False
        '
        'rbD3
        '
        Me.rbD3.BackColor = System.Drawing.Color.Transparent
        Me.rbD3.Location = New System.Drawing.Point(12, 67)
        Me.rbD3.Name = "rbD3"
        Me.rbD3.Size = New System.Drawing.Size(139, 20)
        Me.rbD3.TabIndex = 0
        Me.rbD3.TabStop = True
        Me.rbD3.Text = "Por Proyecto"
        Me.rbD3.UseVisualStyleBackColor = False
        '
        'rbD2
        '
        Me.rbD2.BackColor = System.Drawing.Color.Transparent
        Me.rbD2.Location = New System.Drawing.Point(12, 45)
        Me.rbD2.Name = "rbD2"
        Me.rbD2.Size = New System.Drawing.Size(157, 20)
        Me.rbD2.TabIndex = 0
        Me.rbD2.TabStop = True
        Me.rbD2.Text = "Por Departamento"
        Me.rbD2.UseVisualStyleBackColor = False
        '
        'rbD1
        '
        Me.rbD1.BackColor = System.Drawing.Color.Transparent
        Me.rbD1.Location = New System.Drawing.Point(12, 23)
        Me.rbD1.Name = "rbD1"
        Me.rbD1.Size = New System.Drawing.Size(172, 20)
        Me.rbD1.TabIndex = 0
        Me.rbD1.TabStop = True
        Me.rbD1.Text = "Normal (Sin Sorteo)"
        Me.rbD1.UseVisualStyleBackColor = False
        '
        'UltraGroupBox2
        '
        Appearance3.BackColor = System.Drawing.Color.DeepSkyBlue
        Appearance3.BackColor2 = System.Drawing.Color.SlateGray
        Appearance3.BackColorAlpha = Infragistics.Win.Alpha.Opaque
        Appearance3.BackGradientAlignment = Infragistics.Win.GradientAlignment.Container
        Appearance3.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.UltraGroupBox2.Appearance = Appearance3
        Me.UltraGroupBox2.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.Rounded4Bold
        Me.UltraGroupBox2.CaptionAlignment = Infragistics.Win.Misc.GroupBoxCaptionAlignment.Near
        Me.UltraGroupBox2.Controls.Add(Me.rbT12)
        Me.UltraGroupBox2.Controls.Add(Me.rbT11)
        Me.UltraGroupBox2.Controls.Add(Me.rbT10)
        Me.UltraGroupBox2.Controls.Add(Me.rbT9)
        Me.UltraGroupBox2.Controls.Add(Me.rbT8)
        Me.UltraGroupBox2.Controls.Add(Me.rbT7)
        Me.UltraGroupBox2.Controls.Add(Me.rbT6)
        Me.UltraGroupBox2.Controls.Add(Me.rbT5)
        Me.UltraGroupBox2.Controls.Add(Me.rbT4)
        Me.UltraGroupBox2.Controls.Add(Me.rbT3)
        Me.UltraGroupBox2.Controls.Add(Me.rbT2)
        Me.UltraGroupBox2.Controls.Add(Me.rbT1)
        Me.UltraGroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance4.ForeColor = System.Drawing.Color.DarkOrchid
        Me.UltraGroupBox2.HeaderAppearance = Appearance4
        Me.UltraGroupBox2.Location = New System.Drawing.Point(181, 36)
        Me.UltraGroupBox2.Name = "UltraGroupBox2"
        Me.UltraGroupBox2.Size = New System.Drawing.Size(131, 391)
        Me.UltraGroupBox2.TabIndex = 585
        Me.UltraGroupBox2.Text = "Terminar con"
        '
        'rbT12
        '
        Me.rbT12.BackColor = System.Drawing.Color.Transparent
        Me.rbT12.Location = New System.Drawing.Point(16, 358)
        Me.rbT12.Name = "rbT12"
        Me.rbT12.Size = New System.Drawing.Size(105, 20)
        Me.rbT12.TabIndex = 0
        Me.rbT12.TabStop = True
        Me.rbT12.Text = "Diciembre"
        Me.rbT12.UseVisualStyleBackColor = False
        '
        'rbT11
        '
        Me.rbT11.BackColor = System.Drawing.Color.Transparent
        Me.rbT11.Location = New System.Drawing.Point(17, 328)
        Me.rbT11.Name = "rbT11"
        Me.rbT11.Size = New System.Drawing.Size(105, 20)
        Me.rbT11.TabIndex = 0
        Me.rbT11.TabStop = True
        Me.rbT11.Text = "Noviembre"
        Me.rbT11.UseVisualStyleBackColor = False
        '
        'rbT10
        '
        Me.rbT10.BackColor = System.Drawing.Color.Transparent
        Me.rbT10.Location = New System.Drawing.Point(16, 298)
        Me.rbT10.Name = "rbT10"
        Me.rbT10.Size = New System.Drawing.Size(105, 20)
        Me.rbT10.TabIndex = 0
        Me.rbT10.TabStop = True
        Me.rbT10.Text = "Octubre"
        Me.rbT10.UseVisualStyleBackColor = False
        '
        'rbT9
        '
        Me.rbT9.BackColor = System.Drawing.Color.Transparent
        Me.rbT9.Location = New System.Drawing.Point(16, 268)
        Me.rbT9.Name = "rbT9"
        Me.rbT9.Size = New System.Drawing.Size(105, 20)
        Me.rbT9.TabIndex = 0
        Me.rbT9.TabStop = True
        Me.rbT9.Text = "Septiembre"
        Me.rbT9.UseVisualStyleBackColor = False
        '
        'rbT8
        '
        Me.rbT8.BackColor = System.Drawing.Color.Transparent
        Me.rbT8.Location = New System.Drawing.Point(16, 238)
        Me.rbT8.Name = "rbT8"
        Me.rbT8.Size = New System.Drawing.Size(105, 20)
        Me.rbT8.TabIndex = 0
        Me.rbT8.TabStop = True
        Me.rbT8.Text = "Agosto"
        Me.rbT8.UseVisualStyleBackColor = False
        '
        'rbT7
        '
        Me.rbT7.BackColor = System.Drawing.Color.Transparent
        Me.rbT7.Location = New System.Drawing.Point(16, 208)
        Me.rbT7.Name = "rbT7"
        Me.rbT7.Size = New System.Drawing.Size(105, 20)
        Me.rbT7.TabIndex = 0
        Me.rbT7.TabStop = True
        Me.rbT7.Text = "Julio"
        Me.rbT7.UseVisualStyleBackColor = False
        '
        'rbT6
        '
        Me.rbT6.BackColor = System.Drawing.Color.Transparent
        Me.rbT6.Location = New System.Drawing.Point(16, 178)
        Me.rbT6.Name = "rbT6"
        Me.rbT6.Size = New System.Drawing.Size(105, 20)
        Me.rbT6.TabIndex = 0
        Me.rbT6.TabStop = True
        Me.rbT6.Text = "Junio"
        Me.rbT6.UseVisualStyleBackColor = False
        '
        'rbT5
        '
        Me.rbT5.BackColor = System.Drawing.Color.Transparent
        Me.rbT5.Location = New System.Drawing.Point(16, 148)
        Me.rbT5.Name = "rbT5"
        Me.rbT5.Size = New System.Drawing.Size(105, 20)
        Me.rbT5.TabIndex = 0
        Me.rbT5.TabStop = True
        Me.rbT5.Text = "Mayo"
        Me.rbT5.UseVisualStyleBackColor = False
        '
        'rbT4
        '
        Me.rbT4.BackColor = System.Drawing.Color.Transparent
        Me.rbT4.Location = New System.Drawing.Point(16, 118)
        Me.rbT4.Name = "rbT4"
        Me.rbT4.Size = New System.Drawing.Size(105, 20)
        Me.rbT4.TabIndex = 0
        Me.rbT4.TabStop = True
        Me.rbT4.Text = "Abril"
        Me.rbT4.UseVisualStyleBackColor = False
        '
        'rbT3
        '
        Me.rbT3.BackColor = System.Drawing.Color.Transparent
        Me.rbT3.Location = New System.Drawing.Point(16, 88)
        Me.rbT3.Name = "rbT3"
        Me.rbT3.Size = New System.Drawing.Size(105, 20)
        Me.rbT3.TabIndex = 0
        Me.rbT3.TabStop = True
        Me.rbT3.Text = "Marzo"
        Me.rbT3.UseVisualStyleBackColor = False
        '
        'rbT2
        '
        Me.rbT2.BackColor = System.Drawing.Color.Transparent
        Me.rbT2.Location = New System.Drawing.Point(16, 58)
        Me.rbT2.Name = "rbT2"
        Me.rbT2.Size = New System.Drawing.Size(105, 20)
        Me.rbT2.TabIndex = 0
        Me.rbT2.TabStop = True
        Me.rbT2.Text = "Febrero"
        Me.rbT2.UseVisualStyleBackColor = False
        '
        'rbT1
        '
        Me.rbT1.BackColor = System.Drawing.Color.Transparent
        Me.rbT1.Location = New System.Drawing.Point(16, 28)
        Me.rbT1.Name = "rbT1"
        Me.rbT1.Size = New System.Drawing.Size(105, 20)
        Me.rbT1.TabIndex = 0
        Me.rbT1.TabStop = True
        Me.rbT1.Text = "Enero"
        Me.rbT1.UseVisualStyleBackColor = False
        '
        'UltraGroupBox1
        '
        Appearance5.BackColor = System.Drawing.Color.DeepSkyBlue
        Appearance5.BackColor2 = System.Drawing.Color.SlateGray
        Appearance5.BackColorAlpha = Infragistics.Win.Alpha.Opaque
        Appearance5.BackGradientAlignment = Infragistics.Win.GradientAlignment.Container
        Appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.UltraGroupBox1.Appearance = Appearance5
        Me.UltraGroupBox1.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.Rounded4Bold
        Me.UltraGroupBox1.CaptionAlignment = Infragistics.Win.Misc.GroupBoxCaptionAlignment.Near
        Me.UltraGroupBox1.Controls.Add(Me.rbC12)
        Me.UltraGroupBox1.Controls.Add(Me.rbC11)
        Me.UltraGroupBox1.Controls.Add(Me.rbC10)
        Me.UltraGroupBox1.Controls.Add(Me.rbC9)
        Me.UltraGroupBox1.Controls.Add(Me.rbC8)
        Me.UltraGroupBox1.Controls.Add(Me.rbC7)
        Me.UltraGroupBox1.Controls.Add(Me.rbC6)
        Me.UltraGroupBox1.Controls.Add(Me.rbC5)
        Me.UltraGroupBox1.Controls.Add(Me.rbC4)
        Me.UltraGroupBox1.Controls.Add(Me.rbC3)
        Me.UltraGroupBox1.Controls.Add(Me.rbC2)
        Me.UltraGroupBox1.Controls.Add(Me.rbC1)
        Me.UltraGroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance6.ForeColor = System.Drawing.Color.DarkOrchid
        Me.UltraGroupBox1.HeaderAppearance = Appearance6
        Me.UltraGroupBox1.Location = New System.Drawing.Point(44, 36)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.Size = New System.Drawing.Size(131, 391)
        Me.UltraGroupBox1.TabIndex = 585
        Me.UltraGroupBox1.Text = "Comenzar con"
        '
        'rbC12
        '
        Me.rbC12.BackColor = System.Drawing.Color.Transparent
        Me.rbC12.Location = New System.Drawing.Point(16, 356)
        Me.rbC12.Name = "rbC12"
        Me.rbC12.Size = New System.Drawing.Size(114, 20)
        Me.rbC12.TabIndex = 0
        Me.rbC12.TabStop = True
        Me.rbC12.Text = "Diciembre"
        Me.rbC12.UseVisualStyleBackColor = False
        '
        'rbC11
        '
        Me.rbC11.BackColor = System.Drawing.Color.Transparent
        Me.rbC11.Location = New System.Drawing.Point(17, 326)
        Me.rbC11.Name = "rbC11"
        Me.rbC11.Size = New System.Drawing.Size(114, 20)
        Me.rbC11.TabIndex = 0
        Me.rbC11.TabStop = True
        Me.rbC11.Text = "Noviembre"
        Me.rbC11.UseVisualStyleBackColor = False
        '
        'rbC10
        '
        Me.rbC10.BackColor = System.Drawing.Color.Transparent
        Me.rbC10.Location = New System.Drawing.Point(16, 296)
        Me.rbC10.Name = "rbC10"
        Me.rbC10.Size = New System.Drawing.Size(114, 20)
        Me.rbC10.TabIndex = 0
        Me.rbC10.TabStop = True
        Me.rbC10.Text = "Octubre"
        Me.rbC10.UseVisualStyleBackColor = False
        '
        'rbC9
        '
        Me.rbC9.BackColor = System.Drawing.Color.Transparent
        Me.rbC9.Location = New System.Drawing.Point(16, 266)
        Me.rbC9.Name = "rbC9"
        Me.rbC9.Size = New System.Drawing.Size(114, 20)
        Me.rbC9.TabIndex = 0
        Me.rbC9.TabStop = True
        Me.rbC9.Text = "Septiembre"
        Me.rbC9.UseVisualStyleBackColor = False
        '
        'rbC8
        '
        Me.rbC8.BackColor = System.Drawing.Color.Transparent
        Me.rbC8.Location = New System.Drawing.Point(16, 236)
        Me.rbC8.Name = "rbC8"
        Me.rbC8.Size = New System.Drawing.Size(114, 20)
        Me.rbC8.TabIndex = 0
        Me.rbC8.TabStop = True
        Me.rbC8.Text = "Agosto"
        Me.rbC8.UseVisualStyleBackColor = False
        '
        'rbC7
        '
        Me.rbC7.BackColor = System.Drawing.Color.Transparent
        Me.rbC7.Location = New System.Drawing.Point(16, 206)
        Me.rbC7.Name = "rbC7"
        Me.rbC7.Size = New System.Drawing.Size(114, 20)
        Me.rbC7.TabIndex = 0
        Me.rbC7.TabStop = True
        Me.rbC7.Text = "Julio"
        Me.rbC7.UseVisualStyleBackColor = False
        '
        'rbC6
        '
        Me.rbC6.BackColor = System.Drawing.Color.Transparent
        Me.rbC6.Location = New System.Drawing.Point(16, 176)
        Me.rbC6.Name = "rbC6"
        Me.rbC6.Size = New System.Drawing.Size(114, 20)
        Me.rbC6.TabIndex = 0
        Me.rbC6.TabStop = True
        Me.rbC6.Text = "Junio"
        Me.rbC6.UseVisualStyleBackColor = False
        '
        'rbC5
        '
        Me.rbC5.BackColor = System.Drawing.Color.Transparent
        Me.rbC5.Location = New System.Drawing.Point(16, 146)
        Me.rbC5.Name = "rbC5"
        Me.rbC5.Size = New System.Drawing.Size(114, 20)
        Me.rbC5.TabIndex = 0
        Me.rbC5.TabStop = True
        Me.rbC5.Text = "Mayo"
        Me.rbC5.UseVisualStyleBackColor = False
        '
        'rbC4
        '
        Me.rbC4.BackColor = System.Drawing.Color.Transparent
        Me.rbC4.Location = New System.Drawing.Point(16, 116)
        Me.rbC4.Name = "rbC4"
        Me.rbC4.Size = New System.Drawing.Size(114, 20)
        Me.rbC4.TabIndex = 0
        Me.rbC4.TabStop = True
        Me.rbC4.Text = "Abril"
        Me.rbC4.UseVisualStyleBackColor = False
        '
        'rbC3
        '
        Me.rbC3.BackColor = System.Drawing.Color.Transparent
        Me.rbC3.Location = New System.Drawing.Point(16, 86)
        Me.rbC3.Name = "rbC3"
        Me.rbC3.Size = New System.Drawing.Size(114, 20)
        Me.rbC3.TabIndex = 0
        Me.rbC3.TabStop = True
        Me.rbC3.Text = "Marzo"
        Me.rbC3.UseVisualStyleBackColor = False
        '
        'rbC2
        '
        Me.rbC2.BackColor = System.Drawing.Color.Transparent
        Me.rbC2.Location = New System.Drawing.Point(16, 56)
        Me.rbC2.Name = "rbC2"
        Me.rbC2.Size = New System.Drawing.Size(114, 20)
        Me.rbC2.TabIndex = 0
        Me.rbC2.TabStop = True
        Me.rbC2.Text = "Febrero"
        Me.rbC2.UseVisualStyleBackColor = False
        '
        'rbC1
        '
        Me.rbC1.BackColor = System.Drawing.Color.Transparent
        Me.rbC1.Location = New System.Drawing.Point(16, 26)
        Me.rbC1.Name = "rbC1"
        Me.rbC1.Size = New System.Drawing.Size(74, 20)
        Me.rbC1.TabIndex = 0
        Me.rbC1.TabStop = True
        Me.rbC1.Text = "Enero"
        Me.rbC1.UseVisualStyleBackColor = False
        '
        'ub41
        '
        Appearance7.BackColor = System.Drawing.Color.LimeGreen
        Appearance7.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance7.BackGradientAlignment = Infragistics.Win.GradientAlignment.Form
        Appearance7.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub41.Appearance = Appearance7
        Me.ub41.ButtonStyle = Infragistics.Win.UIElementButtonStyle.VisualStudio2005Button
        Me.ub41.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ub41.Location = New System.Drawing.Point(817, 264)
        Me.ub41.Name = "ub41"
        Me.ub41.Size = New System.Drawing.Size(211, 60)
        Me.ub41.TabIndex = 583
        Me.ub41.TabStop = False
        Me.ub41.Text = "Mostrar Deducciones"
        Me.ub41.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub41.WrapText = False
        '
        'ug2
        '
        Appearance8.BackColor = System.Drawing.Color.Transparent
        Me.ug2.DisplayLayout.Appearance = Appearance8
        Me.ug2.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Appearance9.ForeColor = System.Drawing.Color.Black
        Me.ug2.DisplayLayout.CaptionAppearance = Appearance9
        Me.ug2.DisplayLayout.DefaultSelectedBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ug2.DisplayLayout.MaxColScrollRegions = 1
        Me.ug2.DisplayLayout.MaxRowScrollRegions = 1
        Appearance10.BackColor = System.Drawing.Color.Transparent
        Me.ug2.DisplayLayout.Override.CardAreaAppearance = Appearance10
        Me.ug2.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.CellSelect
        Appearance11.BackColor = System.Drawing.Color.FromArgb(CType(CType(179, Byte), Integer), CType(CType(203, Byte), Integer), CType(CType(236, Byte), Integer))
        Appearance11.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(150, Byte), Integer))
        Appearance11.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Appearance11.FontData.BoldAsString = "True"
        Appearance11.FontData.Name = "Arial"
        Appearance11.FontData.SizeInPoints = 10.0!
        Appearance11.ForeColor = System.Drawing.Color.Black
        Appearance11.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ug2.DisplayLayout.Override.HeaderAppearance = Appearance11
        Me.ug2.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Appearance22.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(214, Byte), Integer))
        Appearance22.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(150, Byte), Integer))
        Appearance22.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ug2.DisplayLayout.Override.RowSelectorAppearance = Appearance22
        Appearance23.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(148, Byte), Integer))
        Appearance23.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(149, Byte), Integer), CType(CType(21, Byte), Integer))
        Appearance23.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ug2.DisplayLayout.Override.SelectedRowAppearance = Appearance23
        Me.ug2.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ug2.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ug2.Location = New System.Drawing.Point(-44, -33)
        Me.ug2.Name = "ug2"
        Me.ug2.Size = New System.Drawing.Size(1112, 723)
        Me.ug2.TabIndex = 602
        Me.ug2.TabStop = False
        '
        'ub4
        '
        Appearance24.BackColor = System.Drawing.Color.LimeGreen
        Appearance24.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance24.BackGradientAlignment = Infragistics.Win.GradientAlignment.Form
        Appearance24.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub4.Appearance = Appearance24
        Me.ub4.ButtonStyle = Infragistics.Win.UIElementButtonStyle.VisualStudio2005Button
        Me.ub4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ub4.Location = New System.Drawing.Point(599, 264)
        Me.ub4.Name = "ub4"
        Me.ub4.Size = New System.Drawing.Size(211, 60)
        Me.ub4.TabIndex = 583
        Me.ub4.TabStop = False
        Me.ub4.Text = "Mostrar Contribución Mensual"
        Me.ub4.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub4.WrapText = False
        '
        'lbPanPara
        '
        Me.lbPanPara.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbPanPara.ForeColor = System.Drawing.Color.Crimson
        Me.lbPanPara.Location = New System.Drawing.Point(40, 9)
        Me.lbPanPara.Name = "lbPanPara"
        Me.lbPanPara.Size = New System.Drawing.Size(234, 24)
        Me.lbPanPara.TabIndex = 47
        Me.lbPanPara.Text = "Contribuciones por Período"
        Me.lbPanPara.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ub40
        '
        Appearance25.BackColor = System.Drawing.Color.Gold
        Appearance25.BackColor2 = System.Drawing.Color.Yellow
        Appearance25.BackColorDisabled = System.Drawing.Color.Silver
        Appearance25.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance25.BackGradientAlignment = Infragistics.Win.GradientAlignment.Form
        Appearance25.BackGradientStyle = Infragistics.Win.GradientStyle.Final_Color_Blend
        Appearance25.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub40.Appearance = Appearance25
        Me.ub40.ButtonStyle = Infragistics.Win.UIElementButtonStyle.VisualStudio2005Button
        Appearance26.BackColorDisabled = System.Drawing.Color.Silver
        Appearance26.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance26.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance26.BackHatchStyle = Infragistics.Win.BackHatchStyle.Horizontal
        Me.ub40.HotTrackAppearance = Appearance26
        Me.ub40.Location = New System.Drawing.Point(718, 337)
        Me.ub40.Name = "ub40"
        Me.ub40.Size = New System.Drawing.Size(208, 63)
        Me.ub40.TabIndex = 582
        Me.ub40.TabStop = False
        Me.ub40.Text = "Mostrar Retención Mensual"
        Me.ub40.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub40.WrapText = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.LemonChiffon
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(79, 441)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(891, 24)
        Me.Label1.TabIndex = 47
        Me.Label1.Text = "Cumplimentar Planilla Retención 10% en Suri"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'FlechaLeft
        '
        Me.FlechaLeft.BackColor = System.Drawing.Color.Transparent
        Me.FlechaLeft.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.FlechaLeft.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FlechaLeft.Image = CType(resources.GetObject("FlechaLeft.Image"), System.Drawing.Image)
        Me.FlechaLeft.Location = New System.Drawing.Point(238, 701)
        Me.FlechaLeft.Name = "FlechaLeft"
        Me.FlechaLeft.Size = New System.Drawing.Size(31, 22)
        Me.FlechaLeft.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.FlechaLeft.TabIndex = 593
        Me.FlechaLeft.TabStop = False
        Me.FlechaLeft.Visible = False
        '
        'lbFlechaLeft
        '
        Me.lbFlechaLeft.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbFlechaLeft.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbFlechaLeft.Location = New System.Drawing.Point(271, 705)
        Me.lbFlechaLeft.Name = "lbFlechaLeft"
        Me.lbFlechaLeft.Size = New System.Drawing.Size(78, 15)
        Me.lbFlechaLeft.TabIndex = 591
        Me.lbFlechaLeft.Text = "Data Previa"
        Me.lbFlechaLeft.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbFlechaLeft.Visible = False
        '
        'Label93
        '
        Me.Label93.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label93.ForeColor = System.Drawing.Color.Crimson
        Me.Label93.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label93.Location = New System.Drawing.Point(514, 699)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(286, 54)
        Me.Label93.TabIndex = 591
        Me.Label93.Text = "Se resta el total del Descuento para mostrar total" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "neto al final de la columna de Retención"
        Me.Label93.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label93.Visible = False
        '
        'ub7
        '
        Appearance27.BackColor = System.Drawing.Color.Gold
        Appearance27.BackColor2 = System.Drawing.Color.Yellow
        Appearance27.BackColorDisabled = System.Drawing.Color.Silver
        Appearance27.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance27.BackGradientAlignment = Infragistics.Win.GradientAlignment.Form
        Appearance27.BackGradientStyle = Infragistics.Win.GradientStyle.Final_Color_Blend
        Appearance27.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub7.Appearance = Appearance27
        Me.ub7.ButtonStyle = Infragistics.Win.UIElementButtonStyle.VisualStudio2005Button
        Appearance28.BackColorDisabled = System.Drawing.Color.Silver
        Appearance28.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance28.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance28.BackHatchStyle = Infragistics.Win.BackHatchStyle.Horizontal
        Me.ub7.HotTrackAppearance = Appearance28
        Me.ub7.Location = New System.Drawing.Point(236, 725)
        Me.ub7.Name = "ub7"
        Me.ub7.Size = New System.Drawing.Size(103, 31)
        Me.ub7.TabIndex = 582
        Me.ub7.TabStop = False
        Me.ub7.Text = "Continuar"
        Me.ub7.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub7.Visible = False
        '
        'ReSize1
        '
        Me.ReSize1.About = Nothing
        Me.ReSize1.AutoCenterFormOnLoad = False
        Me.ReSize1.Enabled = False
        Me.ReSize1.HostContainer = Me
        Me.ReSize1.InitialHostContainerHeight = 778.0R
        Me.ReSize1.InitialHostContainerWidth = 1124.0R
        Me.ReSize1.Tag = Nothing
        '
        'ug1
        '
        Appearance29.BackColor = System.Drawing.Color.Transparent
        Me.ug1.DisplayLayout.Appearance = Appearance29
        Me.ug1.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Appearance30.ForeColor = System.Drawing.Color.Black
        Me.ug1.DisplayLayout.CaptionAppearance = Appearance30
        Me.ug1.DisplayLayout.DefaultSelectedBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ug1.DisplayLayout.MaxColScrollRegions = 1
        Me.ug1.DisplayLayout.MaxRowScrollRegions = 1
        Appearance31.BackColor = System.Drawing.Color.Transparent
        Me.ug1.DisplayLayout.Override.CardAreaAppearance = Appearance31
        Me.ug1.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.CellSelect
        Appearance32.BackColor = System.Drawing.Color.FromArgb(CType(CType(179, Byte), Integer), CType(CType(203, Byte), Integer), CType(CType(236, Byte), Integer))
        Appearance32.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(150, Byte), Integer))
        Appearance32.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Appearance32.FontData.BoldAsString = "True"
        Appearance32.FontData.Name = "Arial"
        Appearance32.FontData.SizeInPoints = 10.0!
        Appearance32.ForeColor = System.Drawing.Color.Black
        Appearance32.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ug1.DisplayLayout.Override.HeaderAppearance = Appearance32
        Me.ug1.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Appearance33.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(214, Byte), Integer))
        Appearance33.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(150, Byte), Integer))
        Appearance33.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ug1.DisplayLayout.Override.RowSelectorAppearance = Appearance33
        Appearance34.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(148, Byte), Integer))
        Appearance34.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(149, Byte), Integer), CType(CType(21, Byte), Integer))
        Appearance34.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ug1.DisplayLayout.Override.SelectedRowAppearance = Appearance34
        Me.ug1.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ug1.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ug1.Location = New System.Drawing.Point(1091, 3)
        Me.ug1.Name = "ug1"
        Me.ug1.Size = New System.Drawing.Size(1112, 723)
        Me.ug1.TabIndex = 584
        Me.ug1.TabStop = False
        Me.ug1.Visible = False
        '
        'lbPeriodo
        '
        Me.lbPeriodo.AutoSize = True
        Me.lbPeriodo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbPeriodo.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbPeriodo.Location = New System.Drawing.Point(22, 707)
        Me.lbPeriodo.Name = "lbPeriodo"
        Me.lbPeriodo.Size = New System.Drawing.Size(93, 13)
        Me.lbPeriodo.TabIndex = 9
        Me.lbPeriodo.Text = "Cubre de hasta"
        Me.lbPeriodo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbPeriodo.Visible = False
        '
        'ub6
        '
        Appearance35.BackColor = System.Drawing.Color.Gold
        Appearance35.BackColor2 = System.Drawing.Color.Yellow
        Appearance35.BackColorDisabled = System.Drawing.Color.Silver
        Appearance35.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance35.BackGradientAlignment = Infragistics.Win.GradientAlignment.Form
        Appearance35.BackGradientStyle = Infragistics.Win.GradientStyle.Final_Color_Blend
        Appearance35.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub6.Appearance = Appearance35
        Me.ub6.ButtonStyle = Infragistics.Win.UIElementButtonStyle.VisualStudio2005Button
        Appearance36.BackColorDisabled = System.Drawing.Color.Silver
        Appearance36.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance36.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance36.BackHatchStyle = Infragistics.Win.BackHatchStyle.Horizontal
        Me.ub6.HotTrackAppearance = Appearance36
        Me.ub6.Location = New System.Drawing.Point(130, 725)
        Me.ub6.Name = "ub6"
        Me.ub6.Size = New System.Drawing.Size(103, 31)
        Me.ub6.TabIndex = 582
        Me.ub6.TabStop = False
        Me.ub6.Text = "Imprimir"
        Me.ub6.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub6.Visible = False
        Me.ub6.WrapText = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.BackColor = System.Drawing.Color.Wheat
        Me.ProgressBar1.Location = New System.Drawing.Point(573, 9)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(164, 23)
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar1.TabIndex = 564
        Me.ProgressBar1.Visible = False
        '
        'lbP1
        '
        Me.lbP1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbP1.Location = New System.Drawing.Point(492, 13)
        Me.lbP1.Name = "lbP1"
        Me.lbP1.Size = New System.Drawing.Size(78, 15)
        Me.lbP1.TabIndex = 594
        Me.lbP1.Text = "Procesando"
        Me.lbP1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbP1.Visible = False
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(427, 10)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(58, 21)
        Me.ComboBox1.TabIndex = 586
        Me.ComboBox1.TabStop = False
        '
        'ub5
        '
        Appearance37.BackColor = System.Drawing.Color.LimeGreen
        Appearance37.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance37.BackGradientAlignment = Infragistics.Win.GradientAlignment.Form
        Appearance37.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub5.Appearance = Appearance37
        Me.ub5.ButtonStyle = Infragistics.Win.UIElementButtonStyle.VisualStudio2005Button
        Me.ub5.Location = New System.Drawing.Point(19, 725)
        Me.ub5.Name = "ub5"
        Me.ub5.Size = New System.Drawing.Size(103, 31)
        Me.ub5.TabIndex = 601
        Me.ub5.TabStop = False
        Me.ub5.Text = "Pantalla Anterior"
        Me.ub5.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub5.WrapText = False
        '
        'Contribuciones
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(196, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.CausesValidation = False
        Me.ClientSize = New System.Drawing.Size(1124, 795)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.FlechaLeft)
        Me.Controls.Add(Me.lbPeriodo)
        Me.Controls.Add(Me.lbFlechaLeft)
        Me.Controls.Add(Me.Label93)
        Me.Controls.Add(Me.ub5)
        Me.Controls.Add(Me.ub6)
        Me.Controls.Add(Me.ub7)
        Me.Controls.Add(Me.lbP1)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Label22)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.ug1)
        Me.Controls.Add(Me.ug2)
        Me.Controls.Add(PictureBox2)
        Me.Controls.Add(Me.Label10)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "Contribuciones"
        Me.ShowInTaskbar = False
        Me.Text = "Contribuciones22"
        CType(PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.UltraGroupBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox3.ResumeLayout(False)
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox2.ResumeLayout(False)
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        CType(Me.ug2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FlechaLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ug1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
