Partial Class Pagos
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim fecPago As System.Windows.Forms.Label
        Dim Label1 As System.Windows.Forms.Label
        Dim Label3 As System.Windows.Forms.Label
        Dim Label4 As System.Windows.Forms.Label
        Dim Label5 As System.Windows.Forms.Label
        Dim Label7 As System.Windows.Forms.Label
        Dim Label11 As System.Windows.Forms.Label
        Dim Label13 As System.Windows.Forms.Label
        Dim Label14 As System.Windows.Forms.Label
        Dim Label15 As System.Windows.Forms.Label
        Dim Label16 As System.Windows.Forms.Label
        Dim Label19 As System.Windows.Forms.Label
        Dim Label24 As System.Windows.Forms.Label
        Dim Label8 As System.Windows.Forms.Label
        Dim Label35 As System.Windows.Forms.Label
        Dim Label22 As System.Windows.Forms.Label
        Dim Label28 As System.Windows.Forms.Label
        Dim Label36 As System.Windows.Forms.Label
        Dim Label37 As System.Windows.Forms.Label
        Dim Label39 As System.Windows.Forms.Label
        Dim Label41 As System.Windows.Forms.Label
        Dim Label44 As System.Windows.Forms.Label
        Dim Label47 As System.Windows.Forms.Label
        Dim Label48 As System.Windows.Forms.Label
        Dim Label49 As System.Windows.Forms.Label
        Dim Label50 As System.Windows.Forms.Label
        Dim Label51 As System.Windows.Forms.Label
        Dim Label52 As System.Windows.Forms.Label
        Dim Label40 As System.Windows.Forms.Label
        Dim Label55 As System.Windows.Forms.Label
        Dim Label57 As System.Windows.Forms.Label
        Dim Label58 As System.Windows.Forms.Label
        Dim Label17 As System.Windows.Forms.Label
        Dim Label18 As System.Windows.Forms.Label
        Dim Label20 As System.Windows.Forms.Label
        Dim Label23 As System.Windows.Forms.Label
        Dim Label25 As System.Windows.Forms.Label
        Dim Label29 As System.Windows.Forms.Label
        Dim FlechaRight As System.Windows.Forms.PictureBox
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Pagos))
        Dim FlechaLeft As System.Windows.Forms.PictureBox
        Dim PictureBox1 As System.Windows.Forms.PictureBox
        Dim PictureBox2 As System.Windows.Forms.PictureBox
        Dim Label27 As System.Windows.Forms.Label
        Dim Label31 As System.Windows.Forms.Label
        Dim Label45 As System.Windows.Forms.Label
        Dim Label53 As System.Windows.Forms.Label
        Dim Label54 As System.Windows.Forms.Label
        Dim Label59 As System.Windows.Forms.Label
        Dim Label61 As System.Windows.Forms.Label
        Dim Label65 As System.Windows.Forms.Label
        Dim Label69 As System.Windows.Forms.Label
        Dim Label6 As System.Windows.Forms.Label
        Dim Label12 As System.Windows.Forms.Label
        Dim lbResetNC As System.Windows.Forms.Label
        Dim FlechaLeftAno As System.Windows.Forms.PictureBox
        Dim FlechaRightAno As System.Windows.Forms.PictureBox
        Dim Label21 As System.Windows.Forms.Label
        Dim Label33 As System.Windows.Forms.Label
        Dim Label42 As System.Windows.Forms.Label
        Dim Label60 As System.Windows.Forms.Label
        Dim Label63 As System.Windows.Forms.Label
        Dim Label81 As System.Windows.Forms.Label
        Dim Label43 As System.Windows.Forms.Label
        Dim Label82 As System.Windows.Forms.Label
        Dim Label84 As System.Windows.Forms.Label
        Dim Appearance38 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance51 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance52 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance53 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance54 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance48 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance49 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance85 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance83 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance84 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance78 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance79 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance80 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance81 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance82 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance47 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance37 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance40 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance41 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance42 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance43 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance46 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance87 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance86 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance39 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.tbCodigo = New System.Windows.Forms.TextBox()
        Me.tbNombre = New System.Windows.Forms.TextBox()
        Me.tbApePat = New System.Windows.Forms.TextBox()
        Me.tbPADes1 = New System.Windows.Forms.TextBox()
        Me.tbInicial = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tbPHS1 = New System.Windows.Forms.TextBox()
        Me.tbHSR1 = New System.Windows.Forms.TextBox()
        Me.tbTHS1 = New System.Windows.Forms.TextBox()
        Me.tbHDR1 = New System.Windows.Forms.TextBox()
        Me.tbTHD1 = New System.Windows.Forms.TextBox()
        Me.tbPHD1 = New System.Windows.Forms.TextBox()
        Me.tbHMR1 = New System.Windows.Forms.TextBox()
        Me.tbTHM1 = New System.Windows.Forms.TextBox()
        Me.tbPHM1 = New System.Windows.Forms.TextBox()
        Me.tbTotHora = New System.Windows.Forms.TextBox()
        Me.ug1 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.ck01 = New System.Windows.Forms.CheckBox()
        Me.tbPHM2 = New System.Windows.Forms.TextBox()
        Me.tbPHD2 = New System.Windows.Forms.TextBox()
        Me.tbPHS2 = New System.Windows.Forms.TextBox()
        Me.tbTHM2 = New System.Windows.Forms.TextBox()
        Me.tbHSR2 = New System.Windows.Forms.TextBox()
        Me.tbHDR2 = New System.Windows.Forms.TextBox()
        Me.tbTHD2 = New System.Windows.Forms.TextBox()
        Me.tbTHS2 = New System.Windows.Forms.TextBox()
        Me.tbHMR2 = New System.Windows.Forms.TextBox()
        Me.tb01 = New System.Windows.Forms.TextBox()
        Me.tb02 = New System.Windows.Forms.TextBox()
        Me.tbTSp = New System.Windows.Forms.TextBox()
        Me.tb03 = New System.Windows.Forms.TextBox()
        Me.tb04 = New System.Windows.Forms.TextBox()
        Me.tb06 = New System.Windows.Forms.TextBox()
        Me.tb05 = New System.Windows.Forms.TextBox()
        Me.tb07 = New System.Windows.Forms.TextBox()
        Me.tb08 = New System.Windows.Forms.TextBox()
        Me.tb09 = New System.Windows.Forms.TextBox()
        Me.ReSize1 = New LarcomAndYoung.Windows.Forms.ReSize(Me.components)
        Me.tbPA1 = New System.Windows.Forms.TextBox()
        Me.tbPA2 = New System.Windows.Forms.TextBox()
        Me.tbPA3 = New System.Windows.Forms.TextBox()
        Me.tbPA4 = New System.Windows.Forms.TextBox()
        Me.tbPADes2 = New System.Windows.Forms.TextBox()
        Me.tbPADes3 = New System.Windows.Forms.TextBox()
        Me.tbPADes4 = New System.Windows.Forms.TextBox()
        Me.tbApeMat = New System.Windows.Forms.TextBox()
        Me.tbTotPA = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.tbDF1 = New System.Windows.Forms.TextBox()
        Me.tbDF3 = New System.Windows.Forms.TextBox()
        Me.tbDF2 = New System.Windows.Forms.TextBox()
        Me.tbDF4 = New System.Windows.Forms.TextBox()
        Me.tbDFDes1 = New System.Windows.Forms.TextBox()
        Me.tbDFDes2 = New System.Windows.Forms.TextBox()
        Me.tbDFDes3 = New System.Windows.Forms.TextBox()
        Me.tbDFDes4 = New System.Windows.Forms.TextBox()
        Me.tbTotDedFija = New System.Windows.Forms.TextBox()
        Me.ub4 = New Infragistics.Win.Misc.UltraButton()
        Me.ub5 = New Infragistics.Win.Misc.UltraButton()
        Me.ub7 = New Infragistics.Win.Misc.UltraButton()
        Me.ub9 = New Infragistics.Win.Misc.UltraButton()
        Me.ub1 = New Infragistics.Win.Misc.UltraButton()
        Me.ub2 = New Infragistics.Win.Misc.UltraButton()
        Me.ub3 = New Infragistics.Win.Misc.UltraButton()
        Me.ub6 = New Infragistics.Win.Misc.UltraButton()
        Me.tbCom = New System.Windows.Forms.TextBox()
        Me.tbCkNum = New System.Windows.Forms.TextBox()
        Me.up1 = New Infragistics.Win.Misc.UltraPanel()
        Me.UM3 = New Infragistics.Win.UltraWinSchedule.UltraMonthViewMulti()
        Me.UltraCalendarInfo1 = New Infragistics.Win.UltraWinSchedule.UltraCalendarInfo(Me.components)
        Me.UM2 = New Infragistics.Win.UltraWinSchedule.UltraMonthViewMulti()
        Me.UltraCalendarLook1 = New Infragistics.Win.UltraWinSchedule.UltraCalendarLook(Me.components)
        Me.UM1 = New Infragistics.Win.UltraWinSchedule.UltraMonthViewMulti()
        Me.ub10 = New Infragistics.Win.Misc.UltraButton()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.lbCodigos = New System.Windows.Forms.ListBox()
        Me.cb1 = New System.Windows.Forms.ComboBox()
        Me.cb2 = New System.Windows.Forms.ComboBox()
        Me.cb3 = New System.Windows.Forms.ComboBox()
        Me.tbR01 = New System.Windows.Forms.TextBox()
        Me.tbR02 = New System.Windows.Forms.TextBox()
        Me.tbR03 = New System.Windows.Forms.TextBox()
        Me.tbR04 = New System.Windows.Forms.TextBox()
        Me.tbR05 = New System.Windows.Forms.TextBox()
        Me.tbR07 = New System.Windows.Forms.TextBox()
        Me.tbR06 = New System.Windows.Forms.TextBox()
        Me.tbR08 = New System.Windows.Forms.TextBox()
        Me.tbR09 = New System.Windows.Forms.TextBox()
        Me.tbTotPagNeto = New System.Windows.Forms.TextBox()
        Me.tbTotPagoFinal = New System.Windows.Forms.TextBox()
        Me.tbPNMasAdic = New System.Windows.Forms.TextBox()
        Me.ub8 = New Infragistics.Win.Misc.UltraButton()
        Me.ub19 = New Infragistics.Win.Misc.UltraButton()
        Me.ug3 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.tbCtaQBW4 = New System.Windows.Forms.TextBox()
        Me.tbCtaQBW3 = New System.Windows.Forms.TextBox()
        Me.tbCtaQBW2 = New System.Windows.Forms.TextBox()
        Me.tbCtaQBW1 = New System.Windows.Forms.TextBox()
        Me.ub11 = New Infragistics.Win.Misc.UltraButton()
        Me.ub12 = New Infragistics.Win.Misc.UltraButton()
        Me.tbCtaPA1 = New System.Windows.Forms.TextBox()
        Me.tbCtaPA2 = New System.Windows.Forms.TextBox()
        Me.tbCtaPA3 = New System.Windows.Forms.TextBox()
        Me.tbCtaPA4 = New System.Windows.Forms.TextBox()
        Me.mbFecImp = New System.Windows.Forms.MaskedTextBox()
        Me.ub22 = New Infragistics.Win.Misc.UltraButton()
        Me.ub21 = New Infragistics.Win.Misc.UltraButton()
        Me.ub20 = New Infragistics.Win.Misc.UltraButton()
        Me.ug4 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.ub15 = New Infragistics.Win.Misc.UltraButton()
        Me.ub16 = New Infragistics.Win.Misc.UltraButton()
        Me.up3 = New Infragistics.Win.Misc.UltraPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ub18 = New Infragistics.Win.Misc.UltraButton()
        Me.lbFechaR = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.ub17 = New Infragistics.Win.Misc.UltraButton()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.tbSujRet = New System.Windows.Forms.TextBox()
        Me.cbo01 = New System.Windows.Forms.ComboBox()
        Me.cbo03 = New System.Windows.Forms.ComboBox()
        Me.cbo04 = New System.Windows.Forms.ComboBox()
        Me.cbo05 = New System.Windows.Forms.ComboBox()
        Me.cbo06 = New System.Windows.Forms.ComboBox()
        Me.cbo07 = New System.Windows.Forms.ComboBox()
        Me.cbo08 = New System.Windows.Forms.ComboBox()
        Me.UltraPanel1 = New Infragistics.Win.Misc.UltraPanel()
        Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.ListBox2 = New System.Windows.Forms.ListBox()
        Me.UltraButton1 = New Infragistics.Win.Misc.UltraButton()
        Me.UltraButton2 = New Infragistics.Win.Misc.UltraButton()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.UltraPanel2 = New Infragistics.Win.Misc.UltraPanel()
        Me.UltraLabel3 = New Infragistics.Win.Misc.UltraLabel()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.ListBox3 = New System.Windows.Forms.ListBox()
        Me.UltraButton3 = New Infragistics.Win.Misc.UltraButton()
        Me.UltraButton4 = New Infragistics.Win.Misc.UltraButton()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.cbo02 = New System.Windows.Forms.ComboBox()
        Me.ub13 = New Infragistics.Win.Misc.UltraButton()
        Me.tbFechaP = New System.Windows.Forms.TextBox()
        Me.tbGR1 = New System.Windows.Forms.TextBox()
        Me.tbGR2 = New System.Windows.Forms.TextBox()
        Me.tb14 = New System.Windows.Forms.TextBox()
        Me.tb13 = New System.Windows.Forms.TextBox()
        Me.tbTPagos = New System.Windows.Forms.TextBox()
        Me.tbDesc7 = New System.Windows.Forms.TextBox()
        Me.tbP09 = New System.Windows.Forms.TextBox()
        Me.tbP05 = New System.Windows.Forms.TextBox()
        Me.tbP03 = New System.Windows.Forms.TextBox()
        Me.tbP07 = New System.Windows.Forms.TextBox()
        Me.tbP02 = New System.Windows.Forms.TextBox()
        Me.tbP06 = New System.Windows.Forms.TextBox()
        Me.tbP04 = New System.Windows.Forms.TextBox()
        Me.tbP08 = New System.Windows.Forms.TextBox()
        Me.ub14 = New Infragistics.Win.Misc.UltraButton()
        Me.tbPorcRet = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.ub26 = New Infragistics.Win.Misc.UltraButton()
        fecPago = New System.Windows.Forms.Label()
        Label1 = New System.Windows.Forms.Label()
        Label3 = New System.Windows.Forms.Label()
        Label4 = New System.Windows.Forms.Label()
        Label5 = New System.Windows.Forms.Label()
        Label7 = New System.Windows.Forms.Label()
        Label11 = New System.Windows.Forms.Label()
        Label13 = New System.Windows.Forms.Label()
        Label14 = New System.Windows.Forms.Label()
        Label15 = New System.Windows.Forms.Label()
        Label16 = New System.Windows.Forms.Label()
        Label19 = New System.Windows.Forms.Label()
        Label24 = New System.Windows.Forms.Label()
        Label8 = New System.Windows.Forms.Label()
        Label35 = New System.Windows.Forms.Label()
        Label22 = New System.Windows.Forms.Label()
        Label28 = New System.Windows.Forms.Label()
        Label36 = New System.Windows.Forms.Label()
        Label37 = New System.Windows.Forms.Label()
        Label39 = New System.Windows.Forms.Label()
        Label41 = New System.Windows.Forms.Label()
        Label44 = New System.Windows.Forms.Label()
        Label47 = New System.Windows.Forms.Label()
        Label48 = New System.Windows.Forms.Label()
        Label49 = New System.Windows.Forms.Label()
        Label50 = New System.Windows.Forms.Label()
        Label51 = New System.Windows.Forms.Label()
        Label52 = New System.Windows.Forms.Label()
        Label40 = New System.Windows.Forms.Label()
        Label55 = New System.Windows.Forms.Label()
        Label57 = New System.Windows.Forms.Label()
        Label58 = New System.Windows.Forms.Label()
        Label17 = New System.Windows.Forms.Label()
        Label18 = New System.Windows.Forms.Label()
        Label20 = New System.Windows.Forms.Label()
        Label23 = New System.Windows.Forms.Label()
        Label25 = New System.Windows.Forms.Label()
        Label29 = New System.Windows.Forms.Label()
        FlechaRight = New System.Windows.Forms.PictureBox()
        FlechaLeft = New System.Windows.Forms.PictureBox()
        PictureBox1 = New System.Windows.Forms.PictureBox()
        PictureBox2 = New System.Windows.Forms.PictureBox()
        Label27 = New System.Windows.Forms.Label()
        Label31 = New System.Windows.Forms.Label()
        Label45 = New System.Windows.Forms.Label()
        Label53 = New System.Windows.Forms.Label()
        Label54 = New System.Windows.Forms.Label()
        Label59 = New System.Windows.Forms.Label()
        Label61 = New System.Windows.Forms.Label()
        Label65 = New System.Windows.Forms.Label()
        Label69 = New System.Windows.Forms.Label()
        Label6 = New System.Windows.Forms.Label()
        Label12 = New System.Windows.Forms.Label()
        lbResetNC = New System.Windows.Forms.Label()
        FlechaLeftAno = New System.Windows.Forms.PictureBox()
        FlechaRightAno = New System.Windows.Forms.PictureBox()
        Label21 = New System.Windows.Forms.Label()
        Label33 = New System.Windows.Forms.Label()
        Label42 = New System.Windows.Forms.Label()
        Label60 = New System.Windows.Forms.Label()
        Label63 = New System.Windows.Forms.Label()
        Label81 = New System.Windows.Forms.Label()
        Label43 = New System.Windows.Forms.Label()
        Label82 = New System.Windows.Forms.Label()
        Label84 = New System.Windows.Forms.Label()
        CType(FlechaRight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(FlechaLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(FlechaLeftAno, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(FlechaRightAno, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ug1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ug1.SuspendLayout()
        Me.up1.ClientArea.SuspendLayout()
        Me.up1.SuspendLayout()
        CType(Me.UM3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UM2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UM1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ug3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ug3.SuspendLayout()
        CType(Me.ug4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ug4.SuspendLayout()
        Me.up3.ClientArea.SuspendLayout()
        Me.up3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.UltraPanel1.ClientArea.SuspendLayout()
        Me.UltraPanel1.SuspendLayout()
        Me.UltraPanel2.ClientArea.SuspendLayout()
        Me.UltraPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'fecPago
        '
        fecPago.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        fecPago.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        fecPago.Location = New System.Drawing.Point(344, 14)
        fecPago.Name = "Label4"
        fecPago.Size = New System.Drawing.Size(133, 15)
        fecPago.TabIndex = 9
        fecPago.Text = "Fecha de estos Pagos"
        fecPago.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label1.Location = New System.Drawing.Point(11, 53)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(147, 15)
        Label1.TabIndex = 9
        Label1.Text = "Código de Identificación"
        Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label3.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label3.Location = New System.Drawing.Point(12, 81)
        Label3.Name = "Label5"
        Label3.Size = New System.Drawing.Size(205, 15)
        Label3.TabIndex = 9
        Label3.Text = "Nombre Propio o de la Empresa"
        Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label4.ForeColor = System.Drawing.Color.Black
        Label4.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label4.Location = New System.Drawing.Point(262, 79)
        Label4.Name = "Label9"
        Label4.Size = New System.Drawing.Size(195, 15)
        Label4.TabIndex = 9
        Label4.Text = "Apellido Paterno"
        Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label5.ForeColor = System.Drawing.Color.Black
        Label5.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label5.Location = New System.Drawing.Point(217, 79)
        Label5.Name = "Label8"
        Label5.Size = New System.Drawing.Size(44, 15)
        Label5.TabIndex = 9
        Label5.Text = "Inicial"
        Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label7.ForeColor = System.Drawing.Color.Black
        Label7.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label7.Location = New System.Drawing.Point(466, 80)
        Label7.Name = "Label11"
        Label7.Size = New System.Drawing.Size(195, 15)
        Label7.TabIndex = 9
        Label7.Text = "Apellido Materno"
        Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label11.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label11.Location = New System.Drawing.Point(1, 125)
        Label11.Name = "Label13"
        Label11.Size = New System.Drawing.Size(95, 15)
        Label11.TabIndex = 9
        Label11.Text = "Departamento"
        Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label13.ForeColor = System.Drawing.Color.Black
        Label13.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label13.Location = New System.Drawing.Point(240, 125)
        Label13.Name = "Label14"
        Label13.Size = New System.Drawing.Size(64, 15)
        Label13.TabIndex = 13
        Label13.Text = "Proyecto"
        Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label14.ForeColor = System.Drawing.Color.Black
        Label14.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label14.Location = New System.Drawing.Point(443, 125)
        Label14.Name = "Label15"
        Label14.Size = New System.Drawing.Size(75, 15)
        Label14.TabIndex = 9
        Label14.Text = "Categoría"
        Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label15.ForeColor = System.Drawing.Color.Blue
        Label15.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label15.Location = New System.Drawing.Point(376, 54)
        Label15.Name = "Label3"
        Label15.Size = New System.Drawing.Size(206, 15)
        Label15.TabIndex = 9
        Label15.Text = "Invisible, solo para llevar PSujRet"
        Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Label15.Visible = False
        '
        'Label16
        '
        Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label16.ForeColor = System.Drawing.Color.Blue
        Label16.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label16.Location = New System.Drawing.Point(7, 84)
        Label16.Name = "Label6"
        Label16.Size = New System.Drawing.Size(118, 15)
        Label16.TabIndex = 9
        Label16.Text = "Horas Dobles"
        Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label19
        '
        Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label19.ForeColor = System.Drawing.Color.Blue
        Label19.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label19.Location = New System.Drawing.Point(7, 129)
        Label19.Name = "Label12"
        Label19.Size = New System.Drawing.Size(118, 15)
        Label19.TabIndex = 9
        Label19.Text = "Horas Tiempo 1/2"
        Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label24
        '
        Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label24.ForeColor = System.Drawing.Color.Black
        Label24.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label24.Location = New System.Drawing.Point(10, 171)
        Label24.Name = "Label16"
        Label24.Size = New System.Drawing.Size(209, 15)
        Label24.TabIndex = 130
        Label24.Text = "Total (se suma a Serv Prest)"
        Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label8.ForeColor = System.Drawing.Color.Blue
        Label8.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label8.Location = New System.Drawing.Point(164, 20)
        Label8.Name = "Label7"
        Label8.Size = New System.Drawing.Size(65, 13)
        Label8.TabIndex = 9
        Label8.Text = "Tipo/Hora"
        Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label35
        '
        Label35.AutoSize = True
        Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label35.ForeColor = System.Drawing.Color.Blue
        Label35.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label35.Location = New System.Drawing.Point(304, 177)
        Label35.Name = "Label19"
        Label35.Size = New System.Drawing.Size(65, 13)
        Label35.TabIndex = 9
        Label35.Text = "Retención"
        Label35.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label22
        '
        Label22.AutoSize = True
        Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label22.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Label22.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label22.Location = New System.Drawing.Point(187, 8)
        Label22.Name = "Label24"
        Label22.Size = New System.Drawing.Size(397, 26)
        Label22.TabIndex = 9
        Label22.Text = "Pantalla para Escoger Día de Pagos"
        Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label28
        '
        Label28.AutoSize = True
        Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label28.ForeColor = System.Drawing.Color.DarkOrchid
        Label28.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label28.Location = New System.Drawing.Point(52, 398)
        Label28.Name = "Label22"
        Label28.Size = New System.Drawing.Size(189, 13)
        Label28.TabIndex = 9
        Label28.Text = "Total de Pagos (y Deducciones)"
        Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label36
        '
        Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label36.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label36.Location = New System.Drawing.Point(384, 309)
        Label36.Name = "Label28"
        Label36.Size = New System.Drawing.Size(209, 13)
        Label36.TabIndex = 9
        Label36.Text = "Pago Adicional 2 (sin desc 10%)"
        Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label37
        '
        Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label37.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label37.Location = New System.Drawing.Point(384, 287)
        Label37.Name = "Label36"
        Label37.Size = New System.Drawing.Size(209, 13)
        Label37.TabIndex = 9
        Label37.Text = "Pago Adicional 1 (sin desc 10%)"
        Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label39
        '
        Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label39.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label39.Location = New System.Drawing.Point(384, 353)
        Label39.Name = "Label37"
        Label39.Size = New System.Drawing.Size(209, 13)
        Label39.TabIndex = 9
        Label39.Text = "Pago Adicional 4 (sin desc 10%)"
        Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label41
        '
        Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label41.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label41.Location = New System.Drawing.Point(384, 331)
        Label41.Name = "Label39"
        Label41.Size = New System.Drawing.Size(209, 13)
        Label41.TabIndex = 9
        Label41.Text = "Pago Adicional 3 (sin desc 10%)"
        Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label44
        '
        Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label44.ForeColor = System.Drawing.Color.Sienna
        Label44.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label44.Location = New System.Drawing.Point(661, 268)
        Label44.Name = "Label41"
        Label44.Size = New System.Drawing.Size(136, 13)
        Label44.TabIndex = 9
        Label44.Text = "Descripción del Pago"
        Label44.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label47
        '
        Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label47.ForeColor = System.Drawing.Color.DarkOrchid
        Label47.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label47.Location = New System.Drawing.Point(413, 376)
        Label47.Name = "Label44"
        Label47.Size = New System.Drawing.Size(180, 13)
        Label47.TabIndex = 9
        Label47.Text = "Total con Pagos Adicionales"
        Label47.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label48
        '
        Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label48.ForeColor = System.Drawing.Color.Sienna
        Label48.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label48.Location = New System.Drawing.Point(661, 407)
        Label48.Name = "Label47"
        Label48.Size = New System.Drawing.Size(146, 13)
        Label48.TabIndex = 9
        Label48.Text = "Descripción de Ded Fija"
        Label48.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label49
        '
        Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label49.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label49.Location = New System.Drawing.Point(479, 448)
        Label49.Name = "Label48"
        Label49.Size = New System.Drawing.Size(114, 13)
        Label49.TabIndex = 9
        Label49.Text = "Deducción Fija 2"
        Label49.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label50
        '
        Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label50.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label50.Location = New System.Drawing.Point(479, 492)
        Label50.Name = "Label49"
        Label50.Size = New System.Drawing.Size(114, 13)
        Label50.TabIndex = 9
        Label50.Text = "Deducción Fija 4"
        Label50.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label51
        '
        Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label51.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label51.Location = New System.Drawing.Point(479, 426)
        Label51.Name = "Label50"
        Label51.Size = New System.Drawing.Size(114, 13)
        Label51.TabIndex = 9
        Label51.Text = "Deducción Fija 1"
        Label51.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label52
        '
        Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label52.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label52.Location = New System.Drawing.Point(479, 470)
        Label52.Name = "Label51"
        Label52.Size = New System.Drawing.Size(114, 13)
        Label52.TabIndex = 9
        Label52.Text = "Deducción Fija 3"
        Label52.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label40
        '
        Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label40.ForeColor = System.Drawing.Color.DarkOrchid
        Label40.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label40.Location = New System.Drawing.Point(495, 515)
        Label40.Name = "Label52"
        Label40.Size = New System.Drawing.Size(98, 13)
        Label40.TabIndex = 9
        Label40.Text = "Total Ded Fija"
        Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label55
        '
        Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label55.ForeColor = System.Drawing.Color.Blue
        Label55.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label55.Location = New System.Drawing.Point(730, 516)
        Label55.Name = "Label35"
        Label55.Size = New System.Drawing.Size(75, 15)
        Label55.TabIndex = 9
        Label55.Text = "Comentario"
        Label55.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label57
        '
        Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label57.ForeColor = System.Drawing.Color.Blue
        Label57.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label57.Location = New System.Drawing.Point(846, 471)
        Label57.Name = "Label40"
        Label57.Size = New System.Drawing.Size(75, 15)
        Label57.TabIndex = 9
        Label57.Text = "Ck Número"
        Label57.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label58
        '
        Label58.AutoSize = True
        Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label58.ForeColor = System.Drawing.Color.Blue
        Label58.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label58.Location = New System.Drawing.Point(821, 493)
        Label58.Name = "Label55"
        Label58.Size = New System.Drawing.Size(100, 13)
        Label58.TabIndex = 9
        Label58.Text = "Fecha Impresión"
        Label58.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Label17.AutoSize = True
        Label17.BackColor = System.Drawing.Color.Transparent
        Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label17.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label17.Location = New System.Drawing.Point(57, 194)
        Label17.Name = "Label57"
        Label17.Size = New System.Drawing.Size(572, 17)
        Label17.TabIndex = 9
        Label17.Text = "Presione un solo click para el día que desee escoger para efectuar los pagos"
        Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label18
        '
        Label18.AutoSize = True
        Label18.BackColor = System.Drawing.Color.Transparent
        Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label18.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label18.Location = New System.Drawing.Point(146, 224)
        Label18.Name = "Label58"
        Label18.Size = New System.Drawing.Size(174, 17)
        Label18.TabIndex = 9
        Label18.Text = "Presione: Mes Anterior"
        Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label20
        '
        Label20.AutoSize = True
        Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label20.ForeColor = System.Drawing.Color.MediumVioletRed
        Label20.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label20.Location = New System.Drawing.Point(109, 422)
        Label20.Name = "Label17"
        Label20.Size = New System.Drawing.Size(130, 13)
        Label20.TabIndex = 9
        Label20.Text = "Total de Pagos (neto)"
        Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label23
        '
        Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label23.ForeColor = System.Drawing.Color.MediumVioletRed
        Label23.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label23.Location = New System.Drawing.Point(482, 538)
        Label23.Name = "Label18"
        Label23.Size = New System.Drawing.Size(111, 13)
        Label23.TabIndex = 9
        Label23.Text = "Pago Total Neto"
        Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label25
        '
        Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label25.ForeColor = System.Drawing.Color.MediumVioletRed
        Label25.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label25.Location = New System.Drawing.Point(381, 402)
        Label25.Name = "Label20"
        Label25.Size = New System.Drawing.Size(212, 13)
        Label25.TabIndex = 9
        Label25.Text = "Total Pagos Neto más Adicionales"
        Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label29
        '
        Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label29.ForeColor = System.Drawing.Color.RoyalBlue
        Label29.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label29.Location = New System.Drawing.Point(431, 242)
        Label29.Name = "Label23"
        Label29.Size = New System.Drawing.Size(224, 33)
        Label29.TabIndex = 9
        Label29.Text = "Un click en el encasillado Azul si desea entrar la retención manual"
        Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FlechaRight
        '
        FlechaRight.BackColor = System.Drawing.Color.Transparent
        FlechaRight.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        FlechaRight.Image = CType(resources.GetObject("FlechaRight.Image"), System.Drawing.Image)
        FlechaRight.Location = New System.Drawing.Point(553, 216)
        FlechaRight.Name = "FlechaRight"
        FlechaRight.Size = New System.Drawing.Size(31, 34)
        FlechaRight.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        FlechaRight.TabIndex = 570
        FlechaRight.TabStop = False
        AddHandler FlechaRight.Click, AddressOf Me.FlechaRight_Click
        '
        'FlechaLeft
        '
        FlechaLeft.BackColor = System.Drawing.Color.Transparent
        FlechaLeft.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        FlechaLeft.Image = CType(resources.GetObject("FlechaLeft.Image"), System.Drawing.Image)
        FlechaLeft.Location = New System.Drawing.Point(110, 215)
        FlechaLeft.Name = "FlechaLeft"
        FlechaLeft.Size = New System.Drawing.Size(31, 34)
        FlechaLeft.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        FlechaLeft.TabIndex = 570
        FlechaLeft.TabStop = False
        AddHandler FlechaLeft.Click, AddressOf Me.FlechaLeft_Click
        '
        'PictureBox1
        '
        PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        PictureBox1.Image = My.Resources.Resources.FlechaAzulHaciaIzquierda
        PictureBox1.Location = New System.Drawing.Point(396, 246)
        PictureBox1.Name = "PictureBox1"
        PictureBox1.Size = New System.Drawing.Size(31, 26)
        PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        PictureBox1.TabIndex = 115
        PictureBox1.TabStop = False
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
        'Label27
        '
        Label27.BackColor = System.Drawing.Color.Transparent
        Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label27.ForeColor = System.Drawing.Color.Black
        Label27.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label27.Location = New System.Drawing.Point(18, 77)
        Label27.Name = "Label29"
        Label27.Size = New System.Drawing.Size(397, 13)
        Label27.TabIndex = 9
        Label27.Text = "Entre el nombre a qué cuenta se cargará en Quickbooks"
        Label27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label31
        '
        Label31.BackColor = System.Drawing.Color.Transparent
        Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label31.ForeColor = System.Drawing.Color.RoyalBlue
        Label31.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label31.Location = New System.Drawing.Point(4, 18)
        Label31.Name = "Label27"
        Label31.Size = New System.Drawing.Size(427, 48)
        Label31.TabIndex = 9
        Label31.Text = "Si usted utiliza la función de exportar a Quickbooks, cada transacción de pagos a" & _
    "dicionales se trasladarán a la cuenta que indique cuando se haga la interface co" & _
    "n Quickbooks." & ChrW(13) & ChrW(10)
        Label31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label45
        '
        Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label45.ForeColor = System.Drawing.Color.Sienna
        Label45.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label45.Location = New System.Drawing.Point(834, 267)
        Label45.Name = "Label31"
        Label45.Size = New System.Drawing.Size(144, 13)
        Label45.TabIndex = 9
        Label45.Text = "Cuenta a Exportar QBW"
        Label45.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label53
        '
        Label53.BackColor = System.Drawing.Color.Transparent
        Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label53.ForeColor = System.Drawing.Color.Black
        Label53.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label53.Location = New System.Drawing.Point(27, 104)
        Label53.Name = "Label45"
        Label53.Size = New System.Drawing.Size(185, 13)
        Label53.TabIndex = 9
        Label53.Text = "Pago Adicional 1"
        Label53.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label54
        '
        Label54.BackColor = System.Drawing.Color.Transparent
        Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label54.ForeColor = System.Drawing.Color.Black
        Label54.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label54.Location = New System.Drawing.Point(27, 149)
        Label54.Name = "Label53"
        Label54.Size = New System.Drawing.Size(185, 13)
        Label54.TabIndex = 9
        Label54.Text = "Pago Adicional 3"
        Label54.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label59
        '
        Label59.BackColor = System.Drawing.Color.Transparent
        Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label59.ForeColor = System.Drawing.Color.Black
        Label59.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label59.Location = New System.Drawing.Point(231, 104)
        Label59.Name = "Label54"
        Label59.Size = New System.Drawing.Size(185, 13)
        Label59.TabIndex = 9
        Label59.Text = "Pago Adicional 2"
        Label59.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label61
        '
        Label61.BackColor = System.Drawing.Color.Transparent
        Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label61.ForeColor = System.Drawing.Color.Black
        Label61.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label61.Location = New System.Drawing.Point(231, 149)
        Label61.Name = "Label59"
        Label61.Size = New System.Drawing.Size(185, 13)
        Label61.TabIndex = 9
        Label61.Text = "Pago Adicional 4"
        Label61.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label65
        '
        Label65.BackColor = System.Drawing.Color.Transparent
        Label65.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label65.ForeColor = System.Drawing.Color.RoyalBlue
        Label65.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label65.Location = New System.Drawing.Point(9, 196)
        Label65.Name = "Label61"
        Label65.Size = New System.Drawing.Size(425, 20)
        Label65.TabIndex = 9
        Label65.Text = "Sólo utilice esta pantalla si la cuenta ha cambiado"
        Label65.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label69
        '
        Label69.BackColor = System.Drawing.Color.Transparent
        Label69.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label69.ForeColor = System.Drawing.Color.MediumVioletRed
        Label69.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label69.Location = New System.Drawing.Point(11, 26)
        Label69.Name = "Label65"
        Label69.Size = New System.Drawing.Size(116, 30)
        Label69.TabIndex = 9
        Label69.Text = "¿Desea borrar esta transacción?" & ChrW(13) & ChrW(10)
        Label69.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label6.ForeColor = System.Drawing.Color.Blue
        Label6.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label6.Location = New System.Drawing.Point(7, 40)
        Label6.Name = "Label69"
        Label6.Size = New System.Drawing.Size(118, 15)
        Label6.TabIndex = 9
        Label6.Text = "Horas Sencillas"
        Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label12.ForeColor = System.Drawing.Color.Crimson
        Label12.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label12.Location = New System.Drawing.Point(60, 197)
        Label12.Name = "Label80"
        Label12.Size = New System.Drawing.Size(125, 13)
        Label12.TabIndex = 9
        Label12.Text = "Servicios Prestados"
        Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbResetNC
        '
        lbResetNC.AutoSize = True
        lbResetNC.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lbResetNC.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        lbResetNC.Location = New System.Drawing.Point(250, 448)
        lbResetNC.Name = "lbResetNC"
        lbResetNC.Size = New System.Drawing.Size(120, 13)
        lbResetNC.TabIndex = 9
        lbResetNC.Text = "Reset Nombres Ctas"
        lbResetNC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FlechaLeftAno
        '
        FlechaLeftAno.BackColor = System.Drawing.Color.Transparent
        FlechaLeftAno.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        FlechaLeftAno.Image = CType(resources.GetObject("FlechaLeftAno.Image"), System.Drawing.Image)
        FlechaLeftAno.Location = New System.Drawing.Point(110, 261)
        FlechaLeftAno.Name = "FlechaLeftAno"
        FlechaLeftAno.Size = New System.Drawing.Size(31, 34)
        FlechaLeftAno.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        FlechaLeftAno.TabIndex = 570
        FlechaLeftAno.TabStop = False
        AddHandler FlechaLeftAno.Click, AddressOf Me.FlechaLeftAno_Click
        '
        'FlechaRightAno
        '
        FlechaRightAno.BackColor = System.Drawing.Color.Transparent
        FlechaRightAno.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        FlechaRightAno.Image = CType(resources.GetObject("FlechaRightAno.Image"), System.Drawing.Image)
        FlechaRightAno.Location = New System.Drawing.Point(553, 261)
        FlechaRightAno.Name = "FlechaRightAno"
        FlechaRightAno.Size = New System.Drawing.Size(31, 34)
        FlechaRightAno.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        FlechaRightAno.TabIndex = 570
        FlechaRightAno.TabStop = False
        AddHandler FlechaRightAno.Click, AddressOf Me.FlechaRightAno_Click
        '
        'Label21
        '
        Label21.AutoSize = True
        Label21.BackColor = System.Drawing.Color.Transparent
        Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label21.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label21.Location = New System.Drawing.Point(371, 224)
        Label21.Name = "Label25"
        Label21.Size = New System.Drawing.Size(182, 17)
        Label21.TabIndex = 9
        Label21.Text = "Presione: Mes Posterior"
        Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label33
        '
        Label33.AutoSize = True
        Label33.BackColor = System.Drawing.Color.Transparent
        Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label33.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label33.Location = New System.Drawing.Point(146, 270)
        Label33.Name = "Label21"
        Label33.Size = New System.Drawing.Size(173, 17)
        Label33.TabIndex = 9
        Label33.Text = "Presione: Año Anterior"
        Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label42
        '
        Label42.AutoSize = True
        Label42.BackColor = System.Drawing.Color.Transparent
        Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label42.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label42.Location = New System.Drawing.Point(372, 270)
        Label42.Name = "Label33"
        Label42.Size = New System.Drawing.Size(181, 17)
        Label42.TabIndex = 9
        Label42.Text = "Presione: Año Posterior"
        Label42.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label60
        '
        Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label60.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label60.Location = New System.Drawing.Point(467, 201)
        Label60.Name = "Label42"
        Label60.Size = New System.Drawing.Size(231, 13)
        Label60.TabIndex = 9
        Label60.Text = "Gastos Reembolsados (no se suman)"
        Label60.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label63
        '
        Label63.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label63.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label63.Location = New System.Drawing.Point(467, 224)
        Label63.Name = "Label60"
        Label63.Size = New System.Drawing.Size(231, 13)
        Label63.TabIndex = 9
        Label63.Text = "Gastos Reembolsados (no se suman)"
        Label63.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label81
        '
        Label81.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label81.ForeColor = System.Drawing.Color.Crimson
        Label81.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label81.Location = New System.Drawing.Point(17, 479)
        Label81.Name = "Label63"
        Label81.Size = New System.Drawing.Size(358, 14)
        Label81.TabIndex = 9
        Label81.Text = "Aportación  Especial Serv Prof y Consultivos Ley 48-2013"
        Label81.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label43
        '
        Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label43.ForeColor = System.Drawing.Color.Crimson
        Label43.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label43.Location = New System.Drawing.Point(58, 503)
        Label43.Name = "Label81"
        Label43.Size = New System.Drawing.Size(317, 14)
        Label43.TabIndex = 9
        Label43.Text = "Responsabilidad Pago Proveedores de Salud"
        Label43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label82
        '
        Label82.AutoSize = True
        Label82.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label82.ForeColor = System.Drawing.Color.Blue
        Label82.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label82.Location = New System.Drawing.Point(271, 156)
        Label82.Name = "Label43"
        Label82.Size = New System.Drawing.Size(41, 13)
        Label82.TabIndex = 9
        Label82.Text = "% Esp"
        Label82.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label84
        '
        Label84.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label84.ForeColor = System.Drawing.Color.DarkGreen
        Label84.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Label84.Location = New System.Drawing.Point(55, 176)
        Label84.Name = "Label82"
        Label84.Size = New System.Drawing.Size(193, 13)
        Label84.TabIndex = 9
        Label84.Text = "Override Porciento a Retener"
        Label84.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label10.Location = New System.Drawing.Point(57, 5)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(218, 26)
        Me.Label10.TabIndex = 22
        Me.Label10.Text = "Trabajar con Pagos"
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.MediumSlateBlue
        Me.Label38.Location = New System.Drawing.Point(3, 40)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(996, 7)
        Me.Label38.TabIndex = 569
        '
        'tbCodigo
        '
        Me.tbCodigo.BackColor = System.Drawing.Color.Lavender
        Me.tbCodigo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbCodigo.Enabled = False
        Me.tbCodigo.Location = New System.Drawing.Point(158, 50)
        Me.tbCodigo.MaxLength = 40
        Me.tbCodigo.Name = "tbCodigo"
        Me.tbCodigo.Size = New System.Drawing.Size(205, 20)
        Me.tbCodigo.TabIndex = 0
        Me.tbCodigo.TabStop = False
        Me.tbCodigo.Tag = "Entre el Código para Identificar este Contratado"
        '
        'tbNombre
        '
        Me.tbNombre.BackColor = System.Drawing.Color.Honeydew
        Me.tbNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbNombre.Location = New System.Drawing.Point(12, 96)
        Me.tbNombre.MaxLength = 30
        Me.tbNombre.Name = "tbNombre"
        Me.tbNombre.ReadOnly = True
        Me.tbNombre.Size = New System.Drawing.Size(205, 20)
        Me.tbNombre.TabIndex = 1
        Me.tbNombre.TabStop = False
        Me.tbNombre.Tag = "Entre el Nombre del Contratado o de la empresa"
        '
        'tbApePat
        '
        Me.tbApePat.BackColor = System.Drawing.Color.Honeydew
        Me.tbApePat.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbApePat.Location = New System.Drawing.Point(262, 96)
        Me.tbApePat.MaxLength = 30
        Me.tbApePat.Name = "tbApePat"
        Me.tbApePat.ReadOnly = True
        Me.tbApePat.Size = New System.Drawing.Size(196, 20)
        Me.tbApePat.TabIndex = 3
        Me.tbApePat.TabStop = False
        Me.tbApePat.Tag = "Entre el Apellido Paterno"
        '
        'tbPADes1
        '
        Me.tbPADes1.BackColor = System.Drawing.Color.LemonChiffon
        Me.tbPADes1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbPADes1.Enabled = False
        Me.tbPADes1.Location = New System.Drawing.Point(662, 283)
        Me.tbPADes1.MaxLength = 30
        Me.tbPADes1.Name = "tbPADes1"
        Me.tbPADes1.Size = New System.Drawing.Size(135, 20)
        Me.tbPADes1.TabIndex = 32
        Me.tbPADes1.Tag = "Entre el Apellido Materno"
        '
        'tbInicial
        '
        Me.tbInicial.BackColor = System.Drawing.Color.Honeydew
        Me.tbInicial.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbInicial.Location = New System.Drawing.Point(228, 96)
        Me.tbInicial.MaxLength = 1
        Me.tbInicial.Name = "tbInicial"
        Me.tbInicial.ReadOnly = True
        Me.tbInicial.Size = New System.Drawing.Size(24, 20)
        Me.tbInicial.TabIndex = 2
        Me.tbInicial.TabStop = False
        Me.tbInicial.Tag = "Entre la Inicial del Contratado"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.MediumSlateBlue
        Me.Label2.Location = New System.Drawing.Point(3, 568)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(996, 7)
        Me.Label2.TabIndex = 569
        '
        'tbPHS1
        '
        Me.tbPHS1.BackColor = System.Drawing.Color.Honeydew
        Me.tbPHS1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbPHS1.Location = New System.Drawing.Point(130, 37)
        Me.tbPHS1.MaxLength = 20
        Me.tbPHS1.Name = "tbPHS1"
        Me.tbPHS1.Size = New System.Drawing.Size(40, 20)
        Me.tbPHS1.TabIndex = 0
        Me.tbPHS1.Tag = "Entre el nombre del Departamento asignado"
        Me.tbPHS1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbHSR1
        '
        Me.tbHSR1.BackColor = System.Drawing.Color.Honeydew
        Me.tbHSR1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbHSR1.Location = New System.Drawing.Point(174, 37)
        Me.tbHSR1.MaxLength = 20
        Me.tbHSR1.Name = "tbHSR1"
        Me.tbHSR1.Size = New System.Drawing.Size(43, 20)
        Me.tbHSR1.TabIndex = 1
        Me.tbHSR1.Tag = "Entre el nombre del Departamento asignado"
        Me.tbHSR1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbTHS1
        '
        Me.tbTHS1.BackColor = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(179, Byte), Integer), CType(CType(79, Byte), Integer))
        Me.tbTHS1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbTHS1.Location = New System.Drawing.Point(220, 37)
        Me.tbTHS1.MaxLength = 20
        Me.tbTHS1.Name = "tbTHS1"
        Me.tbTHS1.ReadOnly = True
        Me.tbTHS1.Size = New System.Drawing.Size(54, 20)
        Me.tbTHS1.TabIndex = 12
        Me.tbTHS1.TabStop = False
        Me.tbTHS1.Tag = ""
        Me.tbTHS1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbHDR1
        '
        Me.tbHDR1.BackColor = System.Drawing.Color.Honeydew
        Me.tbHDR1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbHDR1.Location = New System.Drawing.Point(174, 81)
        Me.tbHDR1.MaxLength = 20
        Me.tbHDR1.Name = "tbHDR1"
        Me.tbHDR1.Size = New System.Drawing.Size(43, 20)
        Me.tbHDR1.TabIndex = 5
        Me.tbHDR1.Tag = "Entre el nombre del Departamento asignado"
        Me.tbHDR1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbTHD1
        '
        Me.tbTHD1.BackColor = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(179, Byte), Integer), CType(CType(79, Byte), Integer))
        Me.tbTHD1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbTHD1.Location = New System.Drawing.Point(220, 81)
        Me.tbTHD1.MaxLength = 20
        Me.tbTHD1.Name = "tbTHD1"
        Me.tbTHD1.ReadOnly = True
        Me.tbTHD1.Size = New System.Drawing.Size(54, 20)
        Me.tbTHD1.TabIndex = 12
        Me.tbTHD1.TabStop = False
        Me.tbTHD1.Tag = ""
        Me.tbTHD1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbPHD1
        '
        Me.tbPHD1.BackColor = System.Drawing.Color.Honeydew
        Me.tbPHD1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbPHD1.Location = New System.Drawing.Point(130, 81)
        Me.tbPHD1.MaxLength = 20
        Me.tbPHD1.Name = "tbPHD1"
        Me.tbPHD1.Size = New System.Drawing.Size(40, 20)
        Me.tbPHD1.TabIndex = 4
        Me.tbPHD1.Tag = "Entre el nombre del Departamento asignado"
        Me.tbPHD1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbHMR1
        '
        Me.tbHMR1.BackColor = System.Drawing.Color.Honeydew
        Me.tbHMR1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbHMR1.Location = New System.Drawing.Point(174, 126)
        Me.tbHMR1.MaxLength = 20
        Me.tbHMR1.Name = "tbHMR1"
        Me.tbHMR1.Size = New System.Drawing.Size(43, 20)
        Me.tbHMR1.TabIndex = 9
        Me.tbHMR1.Tag = "Entre el nombre del Departamento asignado"
        Me.tbHMR1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbTHM1
        '
        Me.tbTHM1.BackColor = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(179, Byte), Integer), CType(CType(79, Byte), Integer))
        Me.tbTHM1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbTHM1.Location = New System.Drawing.Point(220, 126)
        Me.tbTHM1.MaxLength = 20
        Me.tbTHM1.Name = "tbTHM1"
        Me.tbTHM1.ReadOnly = True
        Me.tbTHM1.Size = New System.Drawing.Size(54, 20)
        Me.tbTHM1.TabIndex = 12
        Me.tbTHM1.TabStop = False
        Me.tbTHM1.Tag = ""
        Me.tbTHM1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbPHM1
        '
        Me.tbPHM1.BackColor = System.Drawing.Color.Honeydew
        Me.tbPHM1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbPHM1.Location = New System.Drawing.Point(130, 126)
        Me.tbPHM1.MaxLength = 20
        Me.tbPHM1.Name = "tbPHM1"
        Me.tbPHM1.Size = New System.Drawing.Size(40, 20)
        Me.tbPHM1.TabIndex = 8
        Me.tbPHM1.Tag = "Entre el nombre del Departamento asignado"
        Me.tbPHM1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbTotHora
        '
        Me.tbTotHora.BackColor = System.Drawing.Color.Pink
        Me.tbTotHora.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbTotHora.Location = New System.Drawing.Point(220, 168)
        Me.tbTotHora.MaxLength = 20
        Me.tbTotHora.Name = "tbTotHora"
        Me.tbTotHora.ReadOnly = True
        Me.tbTotHora.Size = New System.Drawing.Size(54, 20)
        Me.tbTotHora.TabIndex = 12
        Me.tbTotHora.TabStop = False
        Me.tbTotHora.Tag = ""
        Me.tbTotHora.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ug1
        '
        Me.ug1.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.Etched
        Appearance38.BackColor = System.Drawing.Color.FromArgb(CType(CType(196, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ug1.ContentAreaAppearance = Appearance38
        Me.ug1.Controls.Add(Me.ck01)
        Me.ug1.Controls.Add(Me.tbPHM2)
        Me.ug1.Controls.Add(Me.tbPHM1)
        Me.ug1.Controls.Add(Me.tbPHD2)
        Me.ug1.Controls.Add(Me.tbPHD1)
        Me.ug1.Controls.Add(Me.tbPHS2)
        Me.ug1.Controls.Add(Me.tbPHS1)
        Me.ug1.Controls.Add(Label8)
        Me.ug1.Controls.Add(Me.tbTotHora)
        Me.ug1.Controls.Add(Label24)
        Me.ug1.Controls.Add(Me.tbTHM2)
        Me.ug1.Controls.Add(Me.tbHSR2)
        Me.ug1.Controls.Add(Me.tbTHM1)
        Me.ug1.Controls.Add(Me.tbHDR2)
        Me.ug1.Controls.Add(Me.tbHSR1)
        Me.ug1.Controls.Add(Me.tbHDR1)
        Me.ug1.Controls.Add(Me.tbTHD2)
        Me.ug1.Controls.Add(Me.tbTHS2)
        Me.ug1.Controls.Add(Me.tbTHD1)
        Me.ug1.Controls.Add(Me.tbTHS1)
        Me.ug1.Controls.Add(Me.tbHMR2)
        Me.ug1.Controls.Add(Label19)
        Me.ug1.Controls.Add(Me.tbHMR1)
        Me.ug1.Controls.Add(Label6)
        Me.ug1.Controls.Add(Label16)
        Me.ug1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ug1.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ug1.Location = New System.Drawing.Point(708, 52)
        Me.ug1.Name = "ug1"
        Me.ug1.Size = New System.Drawing.Size(281, 209)
        Me.ug1.TabIndex = 583
        Me.ug1.Text = "Pagos por Hora"
        Me.ug1.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'ck01
        '
        Me.ck01.AutoSize = True
        Me.ck01.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ck01.ForeColor = System.Drawing.Color.Crimson
        Me.ck01.Location = New System.Drawing.Point(184, 189)
        Me.ck01.Name = "ck01"
        Me.ck01.Size = New System.Drawing.Size(70, 17)
        Me.ck01.TabIndex = 131
        Me.ck01.Text = "No usar"
        Me.ck01.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ck01.UseVisualStyleBackColor = True
        '
        'tbPHM2
        '
        Me.tbPHM2.BackColor = System.Drawing.Color.Honeydew
        Me.tbPHM2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbPHM2.Location = New System.Drawing.Point(130, 147)
        Me.tbPHM2.MaxLength = 20
        Me.tbPHM2.Name = "tbPHM2"
        Me.tbPHM2.Size = New System.Drawing.Size(40, 20)
        Me.tbPHM2.TabIndex = 10
        Me.tbPHM2.Tag = "Entre el nombre del Departamento asignado"
        Me.tbPHM2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbPHD2
        '
        Me.tbPHD2.BackColor = System.Drawing.Color.Honeydew
        Me.tbPHD2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbPHD2.Location = New System.Drawing.Point(130, 102)
        Me.tbPHD2.MaxLength = 20
        Me.tbPHD2.Name = "tbPHD2"
        Me.tbPHD2.Size = New System.Drawing.Size(40, 20)
        Me.tbPHD2.TabIndex = 6
        Me.tbPHD2.Tag = "Entre el nombre del Departamento asignado"
        Me.tbPHD2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbPHS2
        '
        Me.tbPHS2.BackColor = System.Drawing.Color.Honeydew
        Me.tbPHS2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbPHS2.Location = New System.Drawing.Point(130, 58)
        Me.tbPHS2.MaxLength = 20
        Me.tbPHS2.Name = "tbPHS2"
        Me.tbPHS2.Size = New System.Drawing.Size(40, 20)
        Me.tbPHS2.TabIndex = 2
        Me.tbPHS2.Tag = "Entre el nombre del Departamento asignado"
        Me.tbPHS2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbTHM2
        '
        Me.tbTHM2.BackColor = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(179, Byte), Integer), CType(CType(79, Byte), Integer))
        Me.tbTHM2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbTHM2.Location = New System.Drawing.Point(220, 147)
        Me.tbTHM2.MaxLength = 20
        Me.tbTHM2.Name = "tbTHM2"
        Me.tbTHM2.ReadOnly = True
        Me.tbTHM2.Size = New System.Drawing.Size(54, 20)
        Me.tbTHM2.TabIndex = 12
        Me.tbTHM2.TabStop = False
        Me.tbTHM2.Tag = ""
        Me.tbTHM2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbHSR2
        '
        Me.tbHSR2.BackColor = System.Drawing.Color.Honeydew
        Me.tbHSR2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbHSR2.Location = New System.Drawing.Point(174, 58)
        Me.tbHSR2.MaxLength = 20
        Me.tbHSR2.Name = "tbHSR2"
        Me.tbHSR2.Size = New System.Drawing.Size(43, 20)
        Me.tbHSR2.TabIndex = 3
        Me.tbHSR2.Tag = "Entre el nombre del Departamento asignado"
        Me.tbHSR2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbHDR2
        '
        Me.tbHDR2.BackColor = System.Drawing.Color.Honeydew
        Me.tbHDR2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbHDR2.Location = New System.Drawing.Point(174, 102)
        Me.tbHDR2.MaxLength = 20
        Me.tbHDR2.Name = "tbHDR2"
        Me.tbHDR2.Size = New System.Drawing.Size(43, 20)
        Me.tbHDR2.TabIndex = 7
        Me.tbHDR2.Tag = "Entre el nombre del Departamento asignado"
        Me.tbHDR2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbTHD2
        '
        Me.tbTHD2.BackColor = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(179, Byte), Integer), CType(CType(79, Byte), Integer))
        Me.tbTHD2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbTHD2.Location = New System.Drawing.Point(220, 102)
        Me.tbTHD2.MaxLength = 20
        Me.tbTHD2.Name = "tbTHD2"
        Me.tbTHD2.ReadOnly = True
        Me.tbTHD2.Size = New System.Drawing.Size(54, 20)
        Me.tbTHD2.TabIndex = 12
        Me.tbTHD2.TabStop = False
        Me.tbTHD2.Tag = ""
        Me.tbTHD2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbTHS2
        '
        Me.tbTHS2.BackColor = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(179, Byte), Integer), CType(CType(79, Byte), Integer))
        Me.tbTHS2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbTHS2.Location = New System.Drawing.Point(220, 58)
        Me.tbTHS2.MaxLength = 20
        Me.tbTHS2.Name = "tbTHS2"
        Me.tbTHS2.ReadOnly = True
        Me.tbTHS2.Size = New System.Drawing.Size(54, 20)
        Me.tbTHS2.TabIndex = 12
        Me.tbTHS2.TabStop = False
        Me.tbTHS2.Tag = ""
        Me.tbTHS2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbHMR2
        '
        Me.tbHMR2.BackColor = System.Drawing.Color.Honeydew
        Me.tbHMR2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbHMR2.Location = New System.Drawing.Point(174, 147)
        Me.tbHMR2.MaxLength = 20
        Me.tbHMR2.Name = "tbHMR2"
        Me.tbHMR2.Size = New System.Drawing.Size(43, 20)
        Me.tbHMR2.TabIndex = 11
        Me.tbHMR2.Tag = "Entre el nombre del Departamento asignado"
        Me.tbHMR2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tb01
        '
        Me.tb01.BackColor = System.Drawing.Color.Honeydew
        Me.tb01.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tb01.Location = New System.Drawing.Point(187, 194)
        Me.tb01.MaxLength = 20
        Me.tb01.Name = "tb01"
        Me.tb01.Size = New System.Drawing.Size(58, 20)
        Me.tb01.TabIndex = 1
        Me.tb01.Tag = "Entre el nombre del Departamento asignado"
        Me.tb01.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tb02
        '
        Me.tb02.BackColor = System.Drawing.Color.Honeydew
        Me.tb02.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tb02.Location = New System.Drawing.Point(248, 217)
        Me.tb02.MaxLength = 20
        Me.tb02.Name = "tb02"
        Me.tb02.Size = New System.Drawing.Size(58, 20)
        Me.tb02.TabIndex = 4
        Me.tb02.Tag = "Entre el nombre del Departamento asignado"
        Me.tb02.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbTSp
        '
        Me.tbTSp.BackColor = System.Drawing.Color.Pink
        Me.tbTSp.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbTSp.Location = New System.Drawing.Point(248, 194)
        Me.tbTSp.MaxLength = 20
        Me.tbTSp.Name = "tbTSp"
        Me.tbTSp.ReadOnly = True
        Me.tbTSp.Size = New System.Drawing.Size(58, 20)
        Me.tbTSp.TabIndex = 12
        Me.tbTSp.TabStop = False
        Me.tbTSp.Tag = ""
        Me.tbTSp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tb03
        '
        Me.tb03.BackColor = System.Drawing.Color.Honeydew
        Me.tb03.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tb03.Location = New System.Drawing.Point(248, 239)
        Me.tb03.MaxLength = 20
        Me.tb03.Name = "tb03"
        Me.tb03.Size = New System.Drawing.Size(58, 20)
        Me.tb03.TabIndex = 8
        Me.tb03.Tag = "Entre el nombre del Departamento asignado"
        Me.tb03.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tb04
        '
        Me.tb04.BackColor = System.Drawing.Color.Honeydew
        Me.tb04.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tb04.Location = New System.Drawing.Point(248, 261)
        Me.tb04.MaxLength = 20
        Me.tb04.Name = "tb04"
        Me.tb04.Size = New System.Drawing.Size(58, 20)
        Me.tb04.TabIndex = 11
        Me.tb04.Tag = "Entre el nombre del Departamento asignado"
        Me.tb04.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tb06
        '
        Me.tb06.BackColor = System.Drawing.Color.Honeydew
        Me.tb06.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tb06.Location = New System.Drawing.Point(248, 305)
        Me.tb06.MaxLength = 20
        Me.tb06.Name = "tb06"
        Me.tb06.Size = New System.Drawing.Size(58, 20)
        Me.tb06.TabIndex = 17
        Me.tb06.Tag = "Entre el nombre del Departamento asignado"
        Me.tb06.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tb05
        '
        Me.tb05.BackColor = System.Drawing.Color.Honeydew
        Me.tb05.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tb05.Location = New System.Drawing.Point(248, 283)
        Me.tb05.MaxLength = 20
        Me.tb05.Name = "tb05"
        Me.tb05.Size = New System.Drawing.Size(58, 20)
        Me.tb05.TabIndex = 14
        Me.tb05.Tag = "Entre el nombre del Departamento asignado"
        Me.tb05.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tb07
        '
        Me.tb07.BackColor = System.Drawing.Color.Honeydew
        Me.tb07.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tb07.Location = New System.Drawing.Point(248, 327)
        Me.tb07.MaxLength = 20
        Me.tb07.Name = "tb07"
        Me.tb07.Size = New System.Drawing.Size(58, 20)
        Me.tb07.TabIndex = 20
        Me.tb07.Tag = "Entre el nombre del Departamento asignado"
        Me.tb07.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tb08
        '
        Me.tb08.BackColor = System.Drawing.Color.Honeydew
        Me.tb08.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tb08.Location = New System.Drawing.Point(248, 349)
        Me.tb08.MaxLength = 20
        Me.tb08.Name = "tb08"
        Me.tb08.Size = New System.Drawing.Size(58, 20)
        Me.tb08.TabIndex = 23
        Me.tb08.Tag = "Entre el nombre del Departamento asignado"
        Me.tb08.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tb09
        '
        Me.tb09.BackColor = System.Drawing.Color.Honeydew
        Me.tb09.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tb09.Location = New System.Drawing.Point(248, 371)
        Me.tb09.MaxLength = 20
        Me.tb09.Name = "tb09"
        Me.tb09.Size = New System.Drawing.Size(58, 20)
        Me.tb09.TabIndex = 26
        Me.tb09.Tag = "Entre el nombre del Departamento asignado"
        Me.tb09.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ReSize1
        '
        Me.ReSize1.About = Nothing
        Me.ReSize1.AutoCenterFormOnLoad = False
        Me.ReSize1.Enabled = False
        Me.ReSize1.HostContainer = Me
        Me.ReSize1.InitialHostContainerHeight = 616.0R
        Me.ReSize1.InitialHostContainerWidth = 995.0R
        Me.ReSize1.Tag = Nothing
        '
        'tbPA1
        '
        Me.tbPA1.BackColor = System.Drawing.Color.Honeydew
        Me.tbPA1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbPA1.Location = New System.Drawing.Point(596, 283)
        Me.tbPA1.MaxLength = 20
        Me.tbPA1.Name = "tbPA1"
        Me.tbPA1.Size = New System.Drawing.Size(64, 20)
        Me.tbPA1.TabIndex = 31
        Me.tbPA1.Tag = "Entre el nombre del Departamento asignado"
        Me.tbPA1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbPA2
        '
        Me.tbPA2.BackColor = System.Drawing.Color.Honeydew
        Me.tbPA2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbPA2.Location = New System.Drawing.Point(596, 305)
        Me.tbPA2.MaxLength = 20
        Me.tbPA2.Name = "tbPA2"
        Me.tbPA2.Size = New System.Drawing.Size(64, 20)
        Me.tbPA2.TabIndex = 34
        Me.tbPA2.Tag = "Entre el nombre del Departamento asignado"
        Me.tbPA2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbPA3
        '
        Me.tbPA3.BackColor = System.Drawing.Color.Honeydew
        Me.tbPA3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbPA3.Location = New System.Drawing.Point(596, 327)
        Me.tbPA3.MaxLength = 20
        Me.tbPA3.Name = "tbPA3"
        Me.tbPA3.Size = New System.Drawing.Size(64, 20)
        Me.tbPA3.TabIndex = 37
        Me.tbPA3.Tag = "Entre el nombre del Departamento asignado"
        Me.tbPA3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbPA4
        '
        Me.tbPA4.BackColor = System.Drawing.Color.Honeydew
        Me.tbPA4.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbPA4.Location = New System.Drawing.Point(596, 349)
        Me.tbPA4.MaxLength = 20
        Me.tbPA4.Name = "tbPA4"
        Me.tbPA4.Size = New System.Drawing.Size(64, 20)
        Me.tbPA4.TabIndex = 40
        Me.tbPA4.Tag = "Entre el nombre del Departamento asignado"
        Me.tbPA4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbPADes2
        '
        Me.tbPADes2.BackColor = System.Drawing.Color.LemonChiffon
        Me.tbPADes2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbPADes2.Enabled = False
        Me.tbPADes2.Location = New System.Drawing.Point(662, 305)
        Me.tbPADes2.MaxLength = 30
        Me.tbPADes2.Name = "tbPADes2"
        Me.tbPADes2.Size = New System.Drawing.Size(135, 20)
        Me.tbPADes2.TabIndex = 35
        Me.tbPADes2.Tag = "Entre el Apellido Materno"
        '
        'tbPADes3
        '
        Me.tbPADes3.BackColor = System.Drawing.Color.LemonChiffon
        Me.tbPADes3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbPADes3.Enabled = False
        Me.tbPADes3.Location = New System.Drawing.Point(662, 327)
        Me.tbPADes3.MaxLength = 30
        Me.tbPADes3.Name = "tbPADes3"
        Me.tbPADes3.Size = New System.Drawing.Size(135, 20)
        Me.tbPADes3.TabIndex = 38
        Me.tbPADes3.Tag = "Entre el Apellido Materno"
        '
        'tbPADes4
        '
        Me.tbPADes4.BackColor = System.Drawing.Color.LemonChiffon
        Me.tbPADes4.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbPADes4.Enabled = False
        Me.tbPADes4.Location = New System.Drawing.Point(662, 349)
        Me.tbPADes4.MaxLength = 30
        Me.tbPADes4.Name = "tbPADes4"
        Me.tbPADes4.Size = New System.Drawing.Size(135, 20)
        Me.tbPADes4.TabIndex = 41
        Me.tbPADes4.Tag = "Entre el Apellido Materno"
        '
        'tbApeMat
        '
        Me.tbApeMat.BackColor = System.Drawing.Color.Honeydew
        Me.tbApeMat.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbApeMat.Location = New System.Drawing.Point(466, 96)
        Me.tbApeMat.MaxLength = 30
        Me.tbApeMat.Name = "tbApeMat"
        Me.tbApeMat.ReadOnly = True
        Me.tbApeMat.Size = New System.Drawing.Size(196, 20)
        Me.tbApeMat.TabIndex = 3
        Me.tbApeMat.TabStop = False
        Me.tbApeMat.Tag = "Entre el Apellido Paterno"
        '
        'tbTotPA
        '
        Me.tbTotPA.BackColor = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(179, Byte), Integer), CType(CType(79, Byte), Integer))
        Me.tbTotPA.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbTotPA.Location = New System.Drawing.Point(596, 372)
        Me.tbTotPA.MaxLength = 20
        Me.tbTotPA.Name = "tbTotPA"
        Me.tbTotPA.ReadOnly = True
        Me.tbTotPA.Size = New System.Drawing.Size(64, 20)
        Me.tbTotPA.TabIndex = 12
        Me.tbTotPA.TabStop = False
        Me.tbTotPA.Tag = ""
        Me.tbTotPA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label46
        '
        Me.Label46.BackColor = System.Drawing.Color.MediumVioletRed
        Me.Label46.Location = New System.Drawing.Point(0, 148)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(708, 3)
        Me.Label46.TabIndex = 569
        '
        'tbDF1
        '
        Me.tbDF1.BackColor = System.Drawing.Color.Honeydew
        Me.tbDF1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbDF1.Location = New System.Drawing.Point(596, 422)
        Me.tbDF1.MaxLength = 20
        Me.tbDF1.Name = "tbDF1"
        Me.tbDF1.Size = New System.Drawing.Size(64, 20)
        Me.tbDF1.TabIndex = 43
        Me.tbDF1.Tag = "Entre el nombre del Departamento asignado"
        Me.tbDF1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbDF3
        '
        Me.tbDF3.BackColor = System.Drawing.Color.Honeydew
        Me.tbDF3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbDF3.Location = New System.Drawing.Point(596, 466)
        Me.tbDF3.MaxLength = 20
        Me.tbDF3.Name = "tbDF3"
        Me.tbDF3.Size = New System.Drawing.Size(64, 20)
        Me.tbDF3.TabIndex = 47
        Me.tbDF3.Tag = "Entre el nombre del Departamento asignado"
        Me.tbDF3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbDF2
        '
        Me.tbDF2.BackColor = System.Drawing.Color.Honeydew
        Me.tbDF2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbDF2.Location = New System.Drawing.Point(596, 444)
        Me.tbDF2.MaxLength = 20
        Me.tbDF2.Name = "tbDF2"
        Me.tbDF2.Size = New System.Drawing.Size(64, 20)
        Me.tbDF2.TabIndex = 45
        Me.tbDF2.Tag = "Entre el nombre del Departamento asignado"
        Me.tbDF2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbDF4
        '
        Me.tbDF4.BackColor = System.Drawing.Color.Honeydew
        Me.tbDF4.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbDF4.Location = New System.Drawing.Point(596, 488)
        Me.tbDF4.MaxLength = 20
        Me.tbDF4.Name = "tbDF4"
        Me.tbDF4.Size = New System.Drawing.Size(64, 20)
        Me.tbDF4.TabIndex = 49
        Me.tbDF4.Tag = "Entre el nombre del Departamento asignado"
        Me.tbDF4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbDFDes1
        '
        Me.tbDFDes1.BackColor = System.Drawing.Color.LemonChiffon
        Me.tbDFDes1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbDFDes1.Enabled = False
        Me.tbDFDes1.Location = New System.Drawing.Point(662, 422)
        Me.tbDFDes1.MaxLength = 30
        Me.tbDFDes1.Name = "tbDFDes1"
        Me.tbDFDes1.Size = New System.Drawing.Size(145, 20)
        Me.tbDFDes1.TabIndex = 44
        Me.tbDFDes1.Tag = "Entre el Apellido Materno"
        '
        'tbDFDes2
        '
        Me.tbDFDes2.BackColor = System.Drawing.Color.LemonChiffon
        Me.tbDFDes2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbDFDes2.Enabled = False
        Me.tbDFDes2.Location = New System.Drawing.Point(662, 444)
        Me.tbDFDes2.MaxLength = 30
        Me.tbDFDes2.Name = "tbDFDes2"
        Me.tbDFDes2.Size = New System.Drawing.Size(145, 20)
        Me.tbDFDes2.TabIndex = 46
        Me.tbDFDes2.Tag = "Entre el Apellido Materno"
        '
        'tbDFDes3
        '
        Me.tbDFDes3.BackColor = System.Drawing.Color.LemonChiffon
        Me.tbDFDes3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbDFDes3.Enabled = False
        Me.tbDFDes3.Location = New System.Drawing.Point(662, 466)
        Me.tbDFDes3.MaxLength = 30
        Me.tbDFDes3.Name = "tbDFDes3"
        Me.tbDFDes3.Size = New System.Drawing.Size(145, 20)
        Me.tbDFDes3.TabIndex = 48
        Me.tbDFDes3.Tag = "Entre el Apellido Materno"
        '
        'tbDFDes4
        '
        Me.tbDFDes4.BackColor = System.Drawing.Color.LemonChiffon
        Me.tbDFDes4.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbDFDes4.Enabled = False
        Me.tbDFDes4.Location = New System.Drawing.Point(662, 488)
        Me.tbDFDes4.MaxLength = 30
        Me.tbDFDes4.Name = "tbDFDes4"
        Me.tbDFDes4.Size = New System.Drawing.Size(145, 20)
        Me.tbDFDes4.TabIndex = 50
        Me.tbDFDes4.Tag = "Entre el Apellido Materno"
        '
        'tbTotDedFija
        '
        Me.tbTotDedFija.BackColor = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(179, Byte), Integer), CType(CType(79, Byte), Integer))
        Me.tbTotDedFija.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbTotDedFija.Location = New System.Drawing.Point(596, 511)
        Me.tbTotDedFija.MaxLength = 20
        Me.tbTotDedFija.Name = "tbTotDedFija"
        Me.tbTotDedFija.ReadOnly = True
        Me.tbTotDedFija.Size = New System.Drawing.Size(64, 20)
        Me.tbTotDedFija.TabIndex = 12
        Me.tbTotDedFija.TabStop = False
        Me.tbTotDedFija.Tag = ""
        Me.tbTotDedFija.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ub4
        '
        Appearance3.BackColor = System.Drawing.Color.LimeGreen
        Appearance3.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance3.BackGradientAlignment = Infragistics.Win.GradientAlignment.Form
        Appearance3.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub4.Appearance = Appearance3
        Me.ub4.ButtonStyle = Infragistics.Win.UIElementButtonStyle.LightGlassButton
        Me.ub4.Location = New System.Drawing.Point(11, 581)
        Me.ub4.Name = "ub4"
        Me.ub4.Size = New System.Drawing.Size(91, 30)
        Me.ub4.TabIndex = 582
        Me.ub4.TabStop = False
        Me.ub4.Text = "Añadir Pagos"
        Me.ub4.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub4.WrapText = False
        '
        'ub5
        '
        Appearance2.BackColor = System.Drawing.Color.LimeGreen
        Appearance2.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance2.BackGradientAlignment = Infragistics.Win.GradientAlignment.Form
        Appearance2.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub5.Appearance = Appearance2
        Me.ub5.ButtonStyle = Infragistics.Win.UIElementButtonStyle.LightGlassButton
        Me.ub5.Location = New System.Drawing.Point(110, 581)
        Me.ub5.Name = "ub5"
        Me.ub5.Size = New System.Drawing.Size(91, 30)
        Me.ub5.TabIndex = 582
        Me.ub5.TabStop = False
        Me.ub5.Text = "Editar Pagos"
        Me.ub5.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub5.WrapText = False
        '
        'ub7
        '
        Appearance15.BackColor = System.Drawing.Color.Gold
        Appearance15.BackColor2 = System.Drawing.Color.Yellow
        Appearance15.BackColorDisabled = System.Drawing.Color.Silver
        Appearance15.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance15.BackGradientAlignment = Infragistics.Win.GradientAlignment.Form
        Appearance15.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Appearance15.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub7.Appearance = Appearance15
        Me.ub7.ButtonStyle = Infragistics.Win.UIElementButtonStyle.LightGlassButton
        Me.ub7.Enabled = False
        Appearance14.BackColorDisabled = System.Drawing.Color.Silver
        Appearance14.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance14.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance14.BackHatchStyle = Infragistics.Win.BackHatchStyle.Horizontal
        Me.ub7.HotTrackAppearance = Appearance14
        Me.ub7.Location = New System.Drawing.Point(306, 581)
        Me.ub7.Name = "ub7"
        Me.ub7.Size = New System.Drawing.Size(91, 30)
        Me.ub7.TabIndex = 582
        Me.ub7.TabStop = False
        Me.ub7.Text = "Registrar Pagos"
        Me.ub7.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub7.WrapText = False
        '
        'ub9
        '
        Appearance12.BackColor = System.Drawing.Color.Gold
        Appearance12.BackColor2 = System.Drawing.Color.Yellow
        Appearance12.BackGradientAlignment = Infragistics.Win.GradientAlignment.Form
        Appearance12.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub9.Appearance = Appearance12
        Me.ub9.ButtonStyle = Infragistics.Win.UIElementButtonStyle.LightGlassButton
        Me.ub9.Location = New System.Drawing.Point(403, 581)
        Me.ub9.Name = "ub9"
        Me.ub9.Size = New System.Drawing.Size(132, 30)
        Me.ub9.TabIndex = 582
        Me.ub9.TabStop = False
        Me.ub9.Text = "Cancelar Entrada (Esc)"
        Me.ub9.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub9.WrapText = False
        '
        'ub1
        '
        Appearance9.BackColor = System.Drawing.Color.LimeGreen
        Appearance9.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance9.BackGradientAlignment = Infragistics.Win.GradientAlignment.Form
        Appearance9.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub1.Appearance = Appearance9
        Me.ub1.ButtonStyle = Infragistics.Win.UIElementButtonStyle.LightGlassButton
        Me.ub1.Location = New System.Drawing.Point(570, 5)
        Me.ub1.Name = "ub1"
        Me.ub1.Size = New System.Drawing.Size(159, 30)
        Me.ub1.TabIndex = 582
        Me.ub1.TabStop = False
        Me.ub1.Text = "Cambiar Fecha Nuevos Pagos"
        Me.ub1.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub1.WrapText = False
        '
        'ub2
        '
        Appearance8.BackColor = System.Drawing.Color.LimeGreen
        Appearance8.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance8.BackGradientAlignment = Infragistics.Win.GradientAlignment.Form
        Appearance8.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub2.Appearance = Appearance8
        Me.ub2.ButtonStyle = Infragistics.Win.UIElementButtonStyle.LightGlassButton
        Me.ub2.Location = New System.Drawing.Point(738, 5)
        Me.ub2.Name = "ub2"
        Me.ub2.Size = New System.Drawing.Size(83, 30)
        Me.ub2.TabIndex = 582
        Me.ub2.TabStop = False
        Me.ub2.Text = "Repetir Pagos"
        Me.ub2.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub2.WrapText = False
        '
        'ub3
        '
        Appearance10.BackColor = System.Drawing.Color.LimeGreen
        Appearance10.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance10.BackGradientAlignment = Infragistics.Win.GradientAlignment.Form
        Appearance10.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub3.Appearance = Appearance10
        Me.ub3.ButtonStyle = Infragistics.Win.UIElementButtonStyle.LightGlassButton
        Me.ub3.Location = New System.Drawing.Point(829, 5)
        Me.ub3.Name = "ub3"
        Me.ub3.Size = New System.Drawing.Size(103, 30)
        Me.ub3.TabIndex = 582
        Me.ub3.TabStop = False
        Me.ub3.Text = "Traer Pagos Previos"
        Me.ub3.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub3.WrapText = False
        '
        'ub6
        '
        Appearance11.BackColor = System.Drawing.Color.LimeGreen
        Appearance11.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance11.BackGradientAlignment = Infragistics.Win.GradientAlignment.Form
        Appearance11.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub6.Appearance = Appearance11
        Me.ub6.ButtonStyle = Infragistics.Win.UIElementButtonStyle.LightGlassButton
        Me.ub6.Location = New System.Drawing.Point(208, 581)
        Me.ub6.Name = "ub6"
        Me.ub6.Size = New System.Drawing.Size(91, 30)
        Me.ub6.TabIndex = 582
        Me.ub6.TabStop = False
        Me.ub6.Text = "Borrar Pagos"
        Me.ub6.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub6.WrapText = False
        '
        'tbCom
        '
        Me.tbCom.BackColor = System.Drawing.Color.Lavender
        Me.tbCom.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbCom.Location = New System.Drawing.Point(806, 512)
        Me.tbCom.MaxLength = 30
        Me.tbCom.Name = "tbCom"
        Me.tbCom.Size = New System.Drawing.Size(182, 20)
        Me.tbCom.TabIndex = 53
        Me.tbCom.Tag = "Entre el Apellido Paterno"
        '
        'tbCkNum
        '
        Me.tbCkNum.BackColor = System.Drawing.Color.Lavender
        Me.tbCkNum.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbCkNum.Location = New System.Drawing.Point(922, 468)
        Me.tbCkNum.MaxLength = 20
        Me.tbCkNum.Name = "tbCkNum"
        Me.tbCkNum.Size = New System.Drawing.Size(66, 20)
        Me.tbCkNum.TabIndex = 51
        Me.tbCkNum.Tag = "Entre el nombre del Departamento asignado"
        '
        'up1
        '
        Appearance1.BackColor = System.Drawing.Color.PaleVioletRed
        Appearance1.BackColor2 = System.Drawing.Color.Gainsboro
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance1.BorderColor = System.Drawing.Color.DarkOrchid
        Appearance1.BorderColor2 = System.Drawing.Color.Gray
        Appearance1.BorderColor3DBase = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.up1.Appearance = Appearance1
        Me.up1.BorderStyle = Infragistics.Win.UIElementBorderStyle.Etched
        '
        'up1.ClientArea
        '
        Me.up1.ClientArea.Controls.Add(FlechaRightAno)
        Me.up1.ClientArea.Controls.Add(FlechaRight)
        Me.up1.ClientArea.Controls.Add(FlechaLeftAno)
        Me.up1.ClientArea.Controls.Add(FlechaLeft)
        Me.up1.ClientArea.Controls.Add(Me.UM3)
        Me.up1.ClientArea.Controls.Add(Me.UM2)
        Me.up1.ClientArea.Controls.Add(Me.UM1)
        Me.up1.ClientArea.Controls.Add(Label22)
        Me.up1.ClientArea.Controls.Add(Me.ub10)
        Me.up1.ClientArea.Controls.Add(Me.Label56)
        Me.up1.ClientArea.Controls.Add(Label42)
        Me.up1.ClientArea.Controls.Add(Label21)
        Me.up1.ClientArea.Controls.Add(Label33)
        Me.up1.ClientArea.Controls.Add(Label18)
        Me.up1.ClientArea.Controls.Add(Label17)
        Me.up1.Location = New System.Drawing.Point(824, 605)
        Me.up1.Name = "up1"
        Me.up1.Size = New System.Drawing.Size(751, 334)
        Me.up1.TabIndex = 585
        Me.up1.TabStop = False
        Me.up1.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.up1.Visible = False
        '
        'UM3
        '
        Me.UM3.AllowMonthSelection = False
        Me.UM3.AllowWeekSelection = False
        Appearance4.BackColor = System.Drawing.Color.SeaShell
        Appearance4.BackColor2 = System.Drawing.Color.Chocolate
        Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Appearance4.ImageBackgroundAlpha = Infragistics.Win.Alpha.UseAlphaLevel
        Me.UM3.Appearance = Appearance4
        Me.UM3.BackColor = System.Drawing.Color.SeaShell
        Me.UM3.BorderStyle = Infragistics.Win.UIElementBorderStyle.Raised
        Me.UM3.CalendarAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.UM3.CalendarInfo = Me.UltraCalendarInfo1
        Me.UM3.CausesValidation = False
        Me.UM3.DayOfWeekCaptionStyle = Infragistics.Win.UltraWinSchedule.DayOfWeekCaptionStyle.NarrowText
        Me.UM3.Location = New System.Drawing.Point(500, 57)
        Me.UM3.MonthPadding = New System.Drawing.Size(0, 0)
        Me.UM3.MonthScrollButtonsVisible = Infragistics.Win.DefaultableBoolean.[False]
        Me.UM3.Name = "UM3"
        Me.UM3.Size = New System.Drawing.Size(221, 125)
        Me.UM3.TabIndex = 0
        Me.UM3.TabStop = False
        Me.UM3.TrailingDaysVisible = False
        Me.UM3.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Appearance6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Appearance6.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.UM3.YearScrollButtonAppearance = Appearance6
        Me.UM3.YearScrollButtonsVisible = Infragistics.Win.DefaultableBoolean.[False]
        '
        'UltraCalendarInfo1
        '
        '
        'UltraCalendarInfo1.DataBindingsForAppointments
        '
        Me.UltraCalendarInfo1.DataBindingsForAppointments.BindingContextControl = Me
        '
        'UltraCalendarInfo1.DataBindingsForOwners
        '
        Me.UltraCalendarInfo1.DataBindingsForOwners.BindingContextControl = Me
        Me.UltraCalendarInfo1.MaxAlternateSelectedDays = 0
        Me.UltraCalendarInfo1.MaxSelectedDays = 1
        '
        'UM2
        '
        Me.UM2.AllowMonthPopup = False
        Me.UM2.AllowMonthSelection = False
        Me.UM2.AllowWeekSelection = False
        Appearance5.BackColor = System.Drawing.Color.SeaShell
        Appearance5.BackColor2 = System.Drawing.Color.Brown
        Appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Me.UM2.Appearance = Appearance5
        Me.UM2.BackColor = System.Drawing.Color.SeaShell
        Me.UM2.BorderStyle = Infragistics.Win.UIElementBorderStyle.Raised
        Me.UM2.CalendarAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.UM2.CalendarInfo = Me.UltraCalendarInfo1
        Me.UM2.CalendarLook = Me.UltraCalendarLook1
        Me.UM2.CausesValidation = False
        Me.UM2.DayOfWeekCaptionStyle = Infragistics.Win.UltraWinSchedule.DayOfWeekCaptionStyle.NarrowText
        Me.UM2.Location = New System.Drawing.Point(264, 57)
        Me.UM2.MonthPadding = New System.Drawing.Size(0, 0)
        Me.UM2.MonthScrollButtonsVisible = Infragistics.Win.DefaultableBoolean.[False]
        Me.UM2.Name = "UM2"
        Me.UM2.Size = New System.Drawing.Size(221, 125)
        Me.UM2.TabIndex = 0
        Me.UM2.TabStop = False
        Me.UM2.TrailingDaysVisible = False
        Me.UM2.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Appearance7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Appearance7.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.UM2.YearScrollButtonAppearance = Appearance7
        Me.UM2.YearScrollButtonsVisible = Infragistics.Win.DefaultableBoolean.[False]
        '
        'UltraCalendarLook1
        '
        Appearance13.BackColor = System.Drawing.Color.Transparent
        Appearance13.FontData.BoldAsString = "True"
        Appearance13.FontData.UnderlineAsString = "True"
        Appearance13.ForeColor = System.Drawing.Color.SpringGreen
        Me.UltraCalendarLook1.ActiveDayAppearance = Appearance13
        '
        'UM1
        '
        Me.UM1.AllowMonthSelection = False
        Me.UM1.AllowWeekSelection = False
        Appearance51.BackColor = System.Drawing.Color.SeaShell
        Appearance51.BackColor2 = System.Drawing.Color.Chocolate
        Appearance51.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Appearance51.ImageBackgroundAlpha = Infragistics.Win.Alpha.UseAlphaLevel
        Me.UM1.Appearance = Appearance51
        Me.UM1.BackColor = System.Drawing.Color.SeaShell
        Me.UM1.BorderStyle = Infragistics.Win.UIElementBorderStyle.Raised
        Me.UM1.CalendarAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.UM1.CalendarInfo = Me.UltraCalendarInfo1
        Me.UM1.CausesValidation = False
        Me.UM1.DayOfWeekCaptionStyle = Infragistics.Win.UltraWinSchedule.DayOfWeekCaptionStyle.NarrowText
        Me.UM1.Location = New System.Drawing.Point(28, 57)
        Me.UM1.MonthPadding = New System.Drawing.Size(0, 0)
        Me.UM1.MonthScrollButtonsVisible = Infragistics.Win.DefaultableBoolean.[False]
        Me.UM1.Name = "UM1"
        Me.UM1.Size = New System.Drawing.Size(221, 125)
        Me.UM1.TabIndex = 0
        Me.UM1.TabStop = False
        Me.UM1.TrailingDaysVisible = False
        Me.UM1.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Appearance52.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Appearance52.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.UM1.YearScrollButtonAppearance = Appearance52
        Me.UM1.YearScrollButtonsVisible = Infragistics.Win.DefaultableBoolean.[False]
        '
        'ub10
        '
        Appearance53.BackColor = System.Drawing.Color.Gold
        Appearance53.BackColor2 = System.Drawing.Color.Yellow
        Appearance53.BackColorDisabled = System.Drawing.Color.Silver
        Appearance53.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance53.BackGradientAlignment = Infragistics.Win.GradientAlignment.Form
        Appearance53.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Appearance53.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub10.Appearance = Appearance53
        Me.ub10.ButtonStyle = Infragistics.Win.UIElementButtonStyle.LightGlassButton
        Me.ub10.Enabled = False
        Appearance54.BackColorDisabled = System.Drawing.Color.Silver
        Appearance54.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance54.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance54.BackHatchStyle = Infragistics.Win.BackHatchStyle.Horizontal
        Me.ub10.HotTrackAppearance = Appearance54
        Me.ub10.Location = New System.Drawing.Point(662, 291)
        Me.ub10.Name = "ub10"
        Me.ub10.Size = New System.Drawing.Size(78, 30)
        Me.ub10.TabIndex = 582
        Me.ub10.TabStop = False
        Me.ub10.Text = "Salir (Esc)"
        Me.ub10.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub10.WrapText = False
        '
        'Label56
        '
        Me.Label56.BackColor = System.Drawing.Color.MediumVioletRed
        Me.Label56.Location = New System.Drawing.Point(0, 41)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(745, 3)
        Me.Label56.TabIndex = 569
        '
        'lbCodigos
        '
        Me.lbCodigos.BackColor = System.Drawing.Color.Lavender
        Me.lbCodigos.CausesValidation = False
        Me.lbCodigos.ColumnWidth = 120
        Me.lbCodigos.Location = New System.Drawing.Point(285, 534)
        Me.lbCodigos.Name = "lbCodigos"
        Me.lbCodigos.Size = New System.Drawing.Size(205, 30)
        Me.lbCodigos.TabIndex = 586
        Me.lbCodigos.TabStop = False
        Me.lbCodigos.UseTabStops = False
        Me.lbCodigos.Visible = False
        '
        'cb1
        '
        Me.cb1.BackColor = System.Drawing.Color.Honeydew
        Me.cb1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb1.FormattingEnabled = True
        Me.cb1.Location = New System.Drawing.Point(97, 122)
        Me.cb1.MaxDropDownItems = 15
        Me.cb1.Name = "cb1"
        Me.cb1.Size = New System.Drawing.Size(144, 21)
        Me.cb1.TabIndex = 587
        Me.cb1.TabStop = False
        '
        'cb2
        '
        Me.cb2.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.cb2.BackColor = System.Drawing.Color.Honeydew
        Me.cb2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb2.FormattingEnabled = True
        Me.cb2.Location = New System.Drawing.Point(305, 122)
        Me.cb2.MaxDropDownItems = 15
        Me.cb2.Name = "cb2"
        Me.cb2.Size = New System.Drawing.Size(144, 21)
        Me.cb2.TabIndex = 587
        Me.cb2.TabStop = False
        '
        'cb3
        '
        Me.cb3.BackColor = System.Drawing.Color.Honeydew
        Me.cb3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb3.FormattingEnabled = True
        Me.cb3.Location = New System.Drawing.Point(521, 122)
        Me.cb3.MaxDropDownItems = 15
        Me.cb3.Name = "cb3"
        Me.cb3.Size = New System.Drawing.Size(144, 21)
        Me.cb3.TabIndex = 587
        Me.cb3.TabStop = False
        '
        'tbR01
        '
        Me.tbR01.BackColor = System.Drawing.Color.SkyBlue
        Me.tbR01.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbR01.Location = New System.Drawing.Point(308, 194)
        Me.tbR01.MaxLength = 20
        Me.tbR01.Name = "tbR01"
        Me.tbR01.Size = New System.Drawing.Size(48, 20)
        Me.tbR01.TabIndex = 2
        Me.tbR01.TabStop = False
        Me.tbR01.Tag = ""
        Me.tbR01.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbR02
        '
        Me.tbR02.BackColor = System.Drawing.Color.SkyBlue
        Me.tbR02.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbR02.Location = New System.Drawing.Point(308, 217)
        Me.tbR02.MaxLength = 20
        Me.tbR02.Name = "tbR02"
        Me.tbR02.Size = New System.Drawing.Size(48, 20)
        Me.tbR02.TabIndex = 5
        Me.tbR02.TabStop = False
        Me.tbR02.Tag = ""
        Me.tbR02.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbR03
        '
        Me.tbR03.BackColor = System.Drawing.Color.SkyBlue
        Me.tbR03.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbR03.Location = New System.Drawing.Point(308, 239)
        Me.tbR03.MaxLength = 20
        Me.tbR03.Name = "tbR03"
        Me.tbR03.Size = New System.Drawing.Size(48, 20)
        Me.tbR03.TabIndex = 9
        Me.tbR03.TabStop = False
        Me.tbR03.Tag = ""
        Me.tbR03.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbR04
        '
        Me.tbR04.BackColor = System.Drawing.Color.SkyBlue
        Me.tbR04.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbR04.Location = New System.Drawing.Point(308, 261)
        Me.tbR04.MaxLength = 20
        Me.tbR04.Name = "tbR04"
        Me.tbR04.Size = New System.Drawing.Size(48, 20)
        Me.tbR04.TabIndex = 12
        Me.tbR04.TabStop = False
        Me.tbR04.Tag = ""
        Me.tbR04.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbR05
        '
        Me.tbR05.BackColor = System.Drawing.Color.SkyBlue
        Me.tbR05.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbR05.Location = New System.Drawing.Point(308, 283)
        Me.tbR05.MaxLength = 20
        Me.tbR05.Name = "tbR05"
        Me.tbR05.Size = New System.Drawing.Size(48, 20)
        Me.tbR05.TabIndex = 15
        Me.tbR05.TabStop = False
        Me.tbR05.Tag = ""
        Me.tbR05.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbR07
        '
        Me.tbR07.BackColor = System.Drawing.Color.SkyBlue
        Me.tbR07.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbR07.Location = New System.Drawing.Point(308, 327)
        Me.tbR07.MaxLength = 20
        Me.tbR07.Name = "tbR07"
        Me.tbR07.Size = New System.Drawing.Size(48, 20)
        Me.tbR07.TabIndex = 21
        Me.tbR07.TabStop = False
        Me.tbR07.Tag = ""
        Me.tbR07.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbR06
        '
        Me.tbR06.BackColor = System.Drawing.Color.SkyBlue
        Me.tbR06.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbR06.Location = New System.Drawing.Point(308, 305)
        Me.tbR06.MaxLength = 20
        Me.tbR06.Name = "tbR06"
        Me.tbR06.Size = New System.Drawing.Size(48, 20)
        Me.tbR06.TabIndex = 18
        Me.tbR06.TabStop = False
        Me.tbR06.Tag = ""
        Me.tbR06.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbR08
        '
        Me.tbR08.BackColor = System.Drawing.Color.SkyBlue
        Me.tbR08.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbR08.Location = New System.Drawing.Point(308, 349)
        Me.tbR08.MaxLength = 20
        Me.tbR08.Name = "tbR08"
        Me.tbR08.Size = New System.Drawing.Size(48, 20)
        Me.tbR08.TabIndex = 24
        Me.tbR08.TabStop = False
        Me.tbR08.Tag = ""
        Me.tbR08.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbR09
        '
        Me.tbR09.BackColor = System.Drawing.Color.SkyBlue
        Me.tbR09.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbR09.Location = New System.Drawing.Point(308, 371)
        Me.tbR09.MaxLength = 20
        Me.tbR09.Name = "tbR09"
        Me.tbR09.Size = New System.Drawing.Size(48, 20)
        Me.tbR09.TabIndex = 27
        Me.tbR09.TabStop = False
        Me.tbR09.Tag = ""
        Me.tbR09.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbTotPagNeto
        '
        Me.tbTotPagNeto.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.tbTotPagNeto.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbTotPagNeto.Location = New System.Drawing.Point(248, 418)
        Me.tbTotPagNeto.MaxLength = 20
        Me.tbTotPagNeto.Name = "tbTotPagNeto"
        Me.tbTotPagNeto.ReadOnly = True
        Me.tbTotPagNeto.Size = New System.Drawing.Size(58, 20)
        Me.tbTotPagNeto.TabIndex = 150
        Me.tbTotPagNeto.TabStop = False
        Me.tbTotPagNeto.Tag = ""
        Me.tbTotPagNeto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbTotPagoFinal
        '
        Me.tbTotPagoFinal.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.tbTotPagoFinal.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbTotPagoFinal.Location = New System.Drawing.Point(596, 534)
        Me.tbTotPagoFinal.MaxLength = 20
        Me.tbTotPagoFinal.Name = "tbTotPagoFinal"
        Me.tbTotPagoFinal.ReadOnly = True
        Me.tbTotPagoFinal.Size = New System.Drawing.Size(64, 20)
        Me.tbTotPagoFinal.TabIndex = 12
        Me.tbTotPagoFinal.TabStop = False
        Me.tbTotPagoFinal.Tag = ""
        Me.tbTotPagoFinal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbPNMasAdic
        '
        Me.tbPNMasAdic.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.tbPNMasAdic.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbPNMasAdic.Location = New System.Drawing.Point(596, 398)
        Me.tbPNMasAdic.MaxLength = 20
        Me.tbPNMasAdic.Name = "tbPNMasAdic"
        Me.tbPNMasAdic.ReadOnly = True
        Me.tbPNMasAdic.Size = New System.Drawing.Size(64, 20)
        Me.tbPNMasAdic.TabIndex = 12
        Me.tbPNMasAdic.TabStop = False
        Me.tbPNMasAdic.Tag = ""
        Me.tbPNMasAdic.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ub8
        '
        Appearance18.BackColor = System.Drawing.Color.Gold
        Appearance18.BackColor2 = System.Drawing.Color.Yellow
        Appearance18.BackColorDisabled = System.Drawing.Color.Silver
        Appearance18.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance18.BackGradientAlignment = Infragistics.Win.GradientAlignment.Form
        Appearance18.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Appearance18.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub8.Appearance = Appearance18
        Me.ub8.ButtonStyle = Infragistics.Win.UIElementButtonStyle.LightGlassButton
        Me.ub8.Enabled = False
        Appearance20.BackColorDisabled = System.Drawing.Color.Silver
        Appearance20.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance20.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance20.BackHatchStyle = Infragistics.Win.BackHatchStyle.Horizontal
        Me.ub8.HotTrackAppearance = Appearance20
        Me.ub8.Location = New System.Drawing.Point(886, 535)
        Me.ub8.Name = "ub8"
        Me.ub8.Size = New System.Drawing.Size(91, 30)
        Me.ub8.TabIndex = 582
        Me.ub8.TabStop = False
        Me.ub8.Text = "Imprimir CK"
        Me.ub8.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub8.WrapText = False
        '
        'ub19
        '
        Appearance21.BackColor = System.Drawing.Color.LimeGreen
        Appearance21.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance21.BackGradientAlignment = Infragistics.Win.GradientAlignment.Form
        Appearance21.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub19.Appearance = Appearance21
        Me.ub19.ButtonStyle = Infragistics.Win.UIElementButtonStyle.LightGlassButton
        Me.ub19.Enabled = False
        Me.ub19.Location = New System.Drawing.Point(802, 284)
        Me.ub19.Name = "ub19"
        Me.ub19.Size = New System.Drawing.Size(29, 18)
        Me.ub19.TabIndex = 582
        Me.ub19.TabStop = False
        Me.ub19.Text = "cta"
        Me.ub19.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub19.WrapText = False
        '
        'ug3
        '
        Me.ug3.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.RoundedCompleteEdge3D
        Me.ug3.CaptionAlignment = Infragistics.Win.Misc.GroupBoxCaptionAlignment.Near
        Appearance22.BackColor = System.Drawing.Color.Pink
        Appearance22.BorderColor = System.Drawing.Color.Sienna
        Me.ug3.ContentAreaAppearance = Appearance22
        Me.ug3.Controls.Add(Me.Label30)
        Me.ug3.Controls.Add(Me.Label26)
        Me.ug3.Controls.Add(Me.tbCtaQBW4)
        Me.ug3.Controls.Add(Me.tbCtaQBW3)
        Me.ug3.Controls.Add(Me.tbCtaQBW2)
        Me.ug3.Controls.Add(Me.tbCtaQBW1)
        Me.ug3.Controls.Add(Label65)
        Me.ug3.Controls.Add(Label31)
        Me.ug3.Controls.Add(Label61)
        Me.ug3.Controls.Add(Label54)
        Me.ug3.Controls.Add(Label59)
        Me.ug3.Controls.Add(Label53)
        Me.ug3.Controls.Add(Label27)
        Me.ug3.Controls.Add(Me.ub11)
        Me.ug3.Controls.Add(Me.ub12)
        Me.ug3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance23.BackColor = System.Drawing.Color.YellowGreen
        Appearance23.BackColor2 = System.Drawing.Color.PaleGreen
        Me.ug3.HeaderAppearance = Appearance23
        Me.ug3.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopOnBorder
        Me.ug3.Location = New System.Drawing.Point(974, 402)
        Me.ug3.Name = "ug3"
        Me.ug3.Size = New System.Drawing.Size(442, 288)
        Me.ug3.TabIndex = 583
        Me.ug3.Text = "Crear/Editar Cuenta QBW"
        Me.ug3.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        Me.ug3.Visible = False
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.MediumVioletRed
        Me.Label30.Location = New System.Drawing.Point(3, 231)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(435, 2)
        Me.Label30.TabIndex = 583
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.MediumVioletRed
        Me.Label26.Location = New System.Drawing.Point(3, 68)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(435, 2)
        Me.Label26.TabIndex = 583
        '
        'tbCtaQBW4
        '
        Me.tbCtaQBW4.BackColor = System.Drawing.Color.Honeydew
        Me.tbCtaQBW4.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbCtaQBW4.Location = New System.Drawing.Point(231, 164)
        Me.tbCtaQBW4.MaxLength = 40
        Me.tbCtaQBW4.Name = "tbCtaQBW4"
        Me.tbCtaQBW4.Size = New System.Drawing.Size(185, 20)
        Me.tbCtaQBW4.TabIndex = 3
        Me.tbCtaQBW4.TabStop = False
        Me.tbCtaQBW4.Tag = ""
        '
        'tbCtaQBW3
        '
        Me.tbCtaQBW3.BackColor = System.Drawing.Color.Honeydew
        Me.tbCtaQBW3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbCtaQBW3.Location = New System.Drawing.Point(27, 164)
        Me.tbCtaQBW3.MaxLength = 40
        Me.tbCtaQBW3.Name = "tbCtaQBW3"
        Me.tbCtaQBW3.Size = New System.Drawing.Size(185, 20)
        Me.tbCtaQBW3.TabIndex = 2
        Me.tbCtaQBW3.TabStop = False
        Me.tbCtaQBW3.Tag = ""
        '
        'tbCtaQBW2
        '
        Me.tbCtaQBW2.BackColor = System.Drawing.Color.Honeydew
        Me.tbCtaQBW2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbCtaQBW2.Location = New System.Drawing.Point(231, 119)
        Me.tbCtaQBW2.MaxLength = 40
        Me.tbCtaQBW2.Name = "tbCtaQBW2"
        Me.tbCtaQBW2.Size = New System.Drawing.Size(185, 20)
        Me.tbCtaQBW2.TabIndex = 1
        Me.tbCtaQBW2.TabStop = False
        Me.tbCtaQBW2.Tag = ""
        '
        'tbCtaQBW1
        '
        Me.tbCtaQBW1.BackColor = System.Drawing.Color.Honeydew
        Me.tbCtaQBW1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbCtaQBW1.Location = New System.Drawing.Point(27, 119)
        Me.tbCtaQBW1.MaxLength = 40
        Me.tbCtaQBW1.Name = "tbCtaQBW1"
        Me.tbCtaQBW1.Size = New System.Drawing.Size(185, 20)
        Me.tbCtaQBW1.TabIndex = 0
        Me.tbCtaQBW1.TabStop = False
        Me.tbCtaQBW1.Tag = ""
        '
        'ub11
        '
        Appearance17.BackColor = System.Drawing.Color.Gold
        Appearance17.BackColor2 = System.Drawing.Color.Yellow
        Appearance17.BackColorDisabled = System.Drawing.Color.Silver
        Appearance17.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance17.BackGradientAlignment = Infragistics.Win.GradientAlignment.Form
        Appearance17.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Appearance17.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub11.Appearance = Appearance17
        Me.ub11.ButtonStyle = Infragistics.Win.UIElementButtonStyle.LightGlassButton
        Me.ub11.Enabled = False
        Appearance16.BackColorDisabled = System.Drawing.Color.Silver
        Appearance16.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance16.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance16.BackHatchStyle = Infragistics.Win.BackHatchStyle.Horizontal
        Me.ub11.HotTrackAppearance = Appearance16
        Me.ub11.Location = New System.Drawing.Point(133, 244)
        Me.ub11.Name = "ub11"
        Me.ub11.Size = New System.Drawing.Size(82, 24)
        Me.ub11.TabIndex = 582
        Me.ub11.TabStop = False
        Me.ub11.Text = "Registrar"
        Me.ub11.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub11.WrapText = False
        '
        'ub12
        '
        Appearance19.BackColor = System.Drawing.Color.Gold
        Appearance19.BackColor2 = System.Drawing.Color.Yellow
        Appearance19.BackColorDisabled = System.Drawing.Color.Silver
        Appearance19.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance19.BackGradientAlignment = Infragistics.Win.GradientAlignment.Form
        Appearance19.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Appearance19.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub12.Appearance = Appearance19
        Me.ub12.ButtonStyle = Infragistics.Win.UIElementButtonStyle.LightGlassButton
        Me.ub12.Enabled = False
        Appearance24.BackColorDisabled = System.Drawing.Color.Silver
        Appearance24.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance24.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance24.BackHatchStyle = Infragistics.Win.BackHatchStyle.Horizontal
        Me.ub12.HotTrackAppearance = Appearance24
        Me.ub12.Location = New System.Drawing.Point(240, 244)
        Me.ub12.Name = "ub12"
        Me.ub12.Size = New System.Drawing.Size(77, 24)
        Me.ub12.TabIndex = 582
        Me.ub12.TabStop = False
        Me.ub12.Text = "Cancelar"
        Me.ub12.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub12.WrapText = False
        '
        'tbCtaPA1
        '
        Me.tbCtaPA1.BackColor = System.Drawing.Color.Moccasin
        Me.tbCtaPA1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbCtaPA1.Location = New System.Drawing.Point(834, 283)
        Me.tbCtaPA1.MaxLength = 30
        Me.tbCtaPA1.Name = "tbCtaPA1"
        Me.tbCtaPA1.ReadOnly = True
        Me.tbCtaPA1.Size = New System.Drawing.Size(144, 20)
        Me.tbCtaPA1.TabIndex = 33
        Me.tbCtaPA1.TabStop = False
        Me.tbCtaPA1.Tag = "Entre el Apellido Materno"
        '
        'tbCtaPA2
        '
        Me.tbCtaPA2.BackColor = System.Drawing.Color.Moccasin
        Me.tbCtaPA2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbCtaPA2.Location = New System.Drawing.Point(834, 305)
        Me.tbCtaPA2.MaxLength = 30
        Me.tbCtaPA2.Name = "tbCtaPA2"
        Me.tbCtaPA2.ReadOnly = True
        Me.tbCtaPA2.Size = New System.Drawing.Size(144, 20)
        Me.tbCtaPA2.TabIndex = 36
        Me.tbCtaPA2.TabStop = False
        Me.tbCtaPA2.Tag = "Entre el Apellido Materno"
        '
        'tbCtaPA3
        '
        Me.tbCtaPA3.BackColor = System.Drawing.Color.Moccasin
        Me.tbCtaPA3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbCtaPA3.Location = New System.Drawing.Point(834, 327)
        Me.tbCtaPA3.MaxLength = 30
        Me.tbCtaPA3.Name = "tbCtaPA3"
        Me.tbCtaPA3.ReadOnly = True
        Me.tbCtaPA3.Size = New System.Drawing.Size(144, 20)
        Me.tbCtaPA3.TabIndex = 39
        Me.tbCtaPA3.TabStop = False
        Me.tbCtaPA3.Tag = "Entre el Apellido Materno"
        '
        'tbCtaPA4
        '
        Me.tbCtaPA4.BackColor = System.Drawing.Color.Moccasin
        Me.tbCtaPA4.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbCtaPA4.Location = New System.Drawing.Point(834, 349)
        Me.tbCtaPA4.MaxLength = 30
        Me.tbCtaPA4.Name = "tbCtaPA4"
        Me.tbCtaPA4.ReadOnly = True
        Me.tbCtaPA4.Size = New System.Drawing.Size(144, 20)
        Me.tbCtaPA4.TabIndex = 42
        Me.tbCtaPA4.TabStop = False
        Me.tbCtaPA4.Tag = "Entre el Apellido Materno"
        '
        'mbFecImp
        '
        Me.mbFecImp.BackColor = System.Drawing.Color.Lavender
        Me.mbFecImp.Location = New System.Drawing.Point(923, 489)
        Me.mbFecImp.Mask = "00/00/0000"
        Me.mbFecImp.Name = "mbFecImp"
        Me.mbFecImp.Size = New System.Drawing.Size(65, 20)
        Me.mbFecImp.TabIndex = 52
        Me.mbFecImp.Tag = " Entre la fecha así: Día, Mes y Año "
        Me.mbFecImp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mbFecImp.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.mbFecImp.ValidatingType = GetType(Date)
        '
        'ub22
        '
        Appearance27.BackColor = System.Drawing.Color.LimeGreen
        Appearance27.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance27.BackGradientAlignment = Infragistics.Win.GradientAlignment.Form
        Appearance27.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub22.Appearance = Appearance27
        Me.ub22.ButtonStyle = Infragistics.Win.UIElementButtonStyle.LightGlassButton
        Me.ub22.Enabled = False
        Me.ub22.Location = New System.Drawing.Point(802, 350)
        Me.ub22.Name = "ub22"
        Me.ub22.Size = New System.Drawing.Size(29, 18)
        Me.ub22.TabIndex = 582
        Me.ub22.TabStop = False
        Me.ub22.Text = "cta"
        Me.ub22.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub22.WrapText = False
        '
        'ub21
        '
        Appearance26.BackColor = System.Drawing.Color.LimeGreen
        Appearance26.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance26.BackGradientAlignment = Infragistics.Win.GradientAlignment.Form
        Appearance26.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub21.Appearance = Appearance26
        Me.ub21.ButtonStyle = Infragistics.Win.UIElementButtonStyle.LightGlassButton
        Me.ub21.Enabled = False
        Me.ub21.Location = New System.Drawing.Point(802, 328)
        Me.ub21.Name = "ub21"
        Me.ub21.Size = New System.Drawing.Size(29, 18)
        Me.ub21.TabIndex = 582
        Me.ub21.TabStop = False
        Me.ub21.Text = "cta"
        Me.ub21.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub21.WrapText = False
        '
        'ub20
        '
        Appearance25.BackColor = System.Drawing.Color.LimeGreen
        Appearance25.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance25.BackGradientAlignment = Infragistics.Win.GradientAlignment.Form
        Appearance25.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub20.Appearance = Appearance25
        Me.ub20.ButtonStyle = Infragistics.Win.UIElementButtonStyle.LightGlassButton
        Me.ub20.Enabled = False
        Me.ub20.Location = New System.Drawing.Point(802, 306)
        Me.ub20.Name = "ub20"
        Me.ub20.Size = New System.Drawing.Size(29, 18)
        Me.ub20.TabIndex = 582
        Me.ub20.TabStop = False
        Me.ub20.Text = "cta"
        Me.ub20.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub20.WrapText = False
        '
        'ug4
        '
        Me.ug4.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.RoundedCompleteEdge3D
        Me.ug4.CaptionAlignment = Infragistics.Win.Misc.GroupBoxCaptionAlignment.Near
        Appearance28.BackColor = System.Drawing.Color.NavajoWhite
        Appearance28.BorderColor = System.Drawing.Color.Sienna
        Me.ug4.ContentAreaAppearance = Appearance28
        Me.ug4.Controls.Add(Me.Label62)
        Me.ug4.Controls.Add(Label69)
        Me.ug4.Controls.Add(Me.ub15)
        Me.ug4.Controls.Add(Me.ub16)
        Me.ug4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance29.BackColor = System.Drawing.Color.YellowGreen
        Appearance29.BackColor2 = System.Drawing.Color.PaleGreen
        Me.ug4.HeaderAppearance = Appearance29
        Me.ug4.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopOnBorder
        Me.ug4.Location = New System.Drawing.Point(541, 587)
        Me.ug4.Name = "ug4"
        Me.ug4.Size = New System.Drawing.Size(138, 112)
        Me.ug4.TabIndex = 583
        Me.ug4.Text = "Borrar Transacción"
        Me.ug4.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        Me.ug4.Visible = False
        '
        'Label62
        '
        Me.Label62.BackColor = System.Drawing.Color.MediumVioletRed
        Me.Label62.Location = New System.Drawing.Point(4, 65)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(131, 2)
        Me.Label62.TabIndex = 583
        '
        'ub15
        '
        Appearance30.BackColor = System.Drawing.Color.Gold
        Appearance30.BackColor2 = System.Drawing.Color.Yellow
        Appearance30.BackColorDisabled = System.Drawing.Color.Silver
        Appearance30.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance30.BackGradientAlignment = Infragistics.Win.GradientAlignment.Form
        Appearance30.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Appearance30.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub15.Appearance = Appearance30
        Me.ub15.ButtonStyle = Infragistics.Win.UIElementButtonStyle.LightGlassButton
        Appearance31.BackColorDisabled = System.Drawing.Color.Silver
        Appearance31.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance31.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance31.BackHatchStyle = Infragistics.Win.BackHatchStyle.Horizontal
        Me.ub15.HotTrackAppearance = Appearance31
        Me.ub15.Location = New System.Drawing.Point(26, 73)
        Me.ub15.Name = "ub15"
        Me.ub15.Size = New System.Drawing.Size(37, 26)
        Me.ub15.TabIndex = 582
        Me.ub15.TabStop = False
        Me.ub15.Text = "Sí"
        Me.ub15.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub15.WrapText = False
        '
        'ub16
        '
        Appearance32.BackColor = System.Drawing.Color.Gold
        Appearance32.BackColor2 = System.Drawing.Color.Yellow
        Appearance32.BackColorDisabled = System.Drawing.Color.Silver
        Appearance32.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance32.BackGradientAlignment = Infragistics.Win.GradientAlignment.Form
        Appearance32.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Appearance32.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub16.Appearance = Appearance32
        Me.ub16.ButtonStyle = Infragistics.Win.UIElementButtonStyle.LightGlassButton
        Appearance33.BackColorDisabled = System.Drawing.Color.Silver
        Appearance33.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance33.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance33.BackHatchStyle = Infragistics.Win.BackHatchStyle.Horizontal
        Me.ub16.HotTrackAppearance = Appearance33
        Me.ub16.Location = New System.Drawing.Point(74, 73)
        Me.ub16.Name = "ub16"
        Me.ub16.Size = New System.Drawing.Size(37, 26)
        Me.ub16.TabIndex = 582
        Me.ub16.TabStop = False
        Me.ub16.Text = "No"
        Me.ub16.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub16.WrapText = False
        '
        'up3
        '
        Appearance34.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Appearance34.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Appearance34.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.up3.Appearance = Appearance34
        Me.up3.BorderStyle = Infragistics.Win.UIElementBorderStyle.Etched
        '
        'up3.ClientArea
        '
        Me.up3.ClientArea.Controls.Add(Me.Panel1)
        Me.up3.ClientArea.Controls.Add(Me.UltraLabel1)
        Me.up3.ClientArea.Controls.Add(Me.Label83)
        Me.up3.ClientArea.Controls.Add(Me.Label34)
        Me.up3.ClientArea.Controls.Add(Me.Label64)
        Me.up3.ClientArea.Controls.Add(Me.ListBox1)
        Me.up3.ClientArea.Controls.Add(Me.ub17)
        Me.up3.ClientArea.Controls.Add(Me.Label66)
        Me.up3.Location = New System.Drawing.Point(968, 14)
        Me.up3.Name = "up3"
        Me.up3.Size = New System.Drawing.Size(816, 552)
        Me.up3.TabIndex = 590
        Me.up3.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.ub18)
        Me.Panel1.Controls.Add(Me.lbFechaR)
        Me.Panel1.Controls.Add(Me.Label68)
        Me.Panel1.Controls.Add(Me.Label67)
        Me.Panel1.Location = New System.Drawing.Point(69, 505)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(618, 37)
        Me.Panel1.TabIndex = 590
        '
        'ub18
        '
        Appearance48.BackColor = System.Drawing.Color.Gold
        Appearance48.BackColor2 = System.Drawing.Color.Yellow
        Appearance48.BackColorDisabled = System.Drawing.Color.Silver
        Appearance48.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance48.BackGradientAlignment = Infragistics.Win.GradientAlignment.Form
        Appearance48.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Appearance48.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub18.Appearance = Appearance48
        Me.ub18.ButtonStyle = Infragistics.Win.UIElementButtonStyle.LightGlassButton
        Appearance49.BackColorDisabled = System.Drawing.Color.Silver
        Appearance49.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance49.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance49.BackHatchStyle = Infragistics.Win.BackHatchStyle.Horizontal
        Me.ub18.HotTrackAppearance = Appearance49
        Me.ub18.Location = New System.Drawing.Point(285, 8)
        Me.ub18.Name = "ub18"
        Me.ub18.Size = New System.Drawing.Size(31, 22)
        Me.ub18.TabIndex = 582
        Me.ub18.TabStop = False
        Me.ub18.Text = "ok"
        Me.ub18.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub18.WrapText = False
        '
        'lbFechaR
        '
        Me.lbFechaR.BackColor = System.Drawing.Color.Transparent
        Me.lbFechaR.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbFechaR.ForeColor = System.Drawing.Color.Black
        Me.lbFechaR.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbFechaR.Location = New System.Drawing.Point(214, 12)
        Me.lbFechaR.Name = "lbFechaR"
        Me.lbFechaR.Size = New System.Drawing.Size(79, 15)
        Me.lbFechaR.TabIndex = 9
        Me.lbFechaR.Text = "01/01/2012"
        Me.lbFechaR.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label68
        '
        Me.Label68.BackColor = System.Drawing.Color.Transparent
        Me.Label68.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.ForeColor = System.Drawing.Color.DarkViolet
        Me.Label68.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label68.Location = New System.Drawing.Point(47, 12)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(162, 15)
        Me.Label68.TabIndex = 9
        Me.Label68.Text = "Fecha más reciente>"
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.BackColor = System.Drawing.Color.Transparent
        Me.Label67.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.ForeColor = System.Drawing.Color.DarkOrchid
        Me.Label67.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label67.Location = New System.Drawing.Point(317, 12)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(295, 15)
        Me.Label67.TabIndex = 9
        Me.Label67.Text = "<Presione para utilizar la fecha más reciente"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'UltraLabel1
        '
        Appearance85.BackColor = System.Drawing.Color.Gray
        Me.UltraLabel1.Appearance = Appearance85
        Me.UltraLabel1.Location = New System.Drawing.Point(0, 39)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(810, 9)
        Me.UltraLabel1.TabIndex = 589
        '
        'Label83
        '
        Me.Label83.BackColor = System.Drawing.Color.Transparent
        Me.Label83.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label83.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label83.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label83.Location = New System.Drawing.Point(649, 483)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(63, 16)
        Me.Label83.TabIndex = 9
        Me.Label83.Text = "MODO:"
        Me.Label83.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.Blue
        Me.Label34.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label34.Location = New System.Drawing.Point(713, 484)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(150, 15)
        Me.Label34.TabIndex = 9
        Me.Label34.Text = "Lb34 (repetir pagos)"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label64
        '
        Me.Label64.BackColor = System.Drawing.Color.Transparent
        Me.Label64.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.ForeColor = System.Drawing.Color.Crimson
        Me.Label64.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label64.Location = New System.Drawing.Point(3, 6)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(795, 26)
        Me.Label64.TabIndex = 588
        Me.Label64.Text = "Pagos Previamente Efectuados"
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ListBox1
        '
        Me.ListBox1.BackColor = System.Drawing.Color.Cornsilk
        Me.ListBox1.CausesValidation = False
        Me.ListBox1.ColumnWidth = 70
        Me.ListBox1.Location = New System.Drawing.Point(3, 58)
        Me.ListBox1.MultiColumn = True
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(803, 420)
        Me.ListBox1.TabIndex = 0
        Me.ListBox1.TabStop = False
        Me.ListBox1.UseTabStops = False
        '
        'ub17
        '
        Appearance83.BackColor = System.Drawing.Color.Gold
        Appearance83.BackColor2 = System.Drawing.Color.Yellow
        Appearance83.BackColorDisabled = System.Drawing.Color.Silver
        Appearance83.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance83.BackGradientAlignment = Infragistics.Win.GradientAlignment.Form
        Appearance83.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Appearance83.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub17.Appearance = Appearance83
        Me.ub17.ButtonStyle = Infragistics.Win.UIElementButtonStyle.LightGlassButton
        Appearance84.BackColorDisabled = System.Drawing.Color.Silver
        Appearance84.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance84.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance84.BackHatchStyle = Infragistics.Win.BackHatchStyle.Horizontal
        Me.ub17.HotTrackAppearance = Appearance84
        Me.ub17.Location = New System.Drawing.Point(716, 505)
        Me.ub17.Name = "ub17"
        Me.ub17.Size = New System.Drawing.Size(54, 30)
        Me.ub17.TabIndex = 582
        Me.ub17.TabStop = False
        Me.ub17.Text = "Salir"
        Me.ub17.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub17.WrapText = False
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.BackColor = System.Drawing.Color.Transparent
        Me.Label66.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.ForeColor = System.Drawing.Color.Crimson
        Me.Label66.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label66.Location = New System.Drawing.Point(71, 483)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(670, 17)
        Me.Label66.TabIndex = 9
        Me.Label66.Text = "Presione Doble-Click sobre la fecha que desea utilizar, también puede presionar O" & _
    "K abajo!"
        Me.Label66.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbSujRet
        '
        Me.tbSujRet.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.tbSujRet.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbSujRet.Location = New System.Drawing.Point(583, 52)
        Me.tbSujRet.MaxLength = 20
        Me.tbSujRet.Name = "tbSujRet"
        Me.tbSujRet.ReadOnly = True
        Me.tbSujRet.Size = New System.Drawing.Size(64, 20)
        Me.tbSujRet.TabIndex = 12
        Me.tbSujRet.TabStop = False
        Me.tbSujRet.Tag = ""
        Me.tbSujRet.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbSujRet.Visible = False
        '
        'cbo01
        '
        Me.cbo01.BackColor = System.Drawing.Color.FromArgb(CType(CType(196, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cbo01.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo01.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbo01.ForeColor = System.Drawing.Color.Black
        Me.cbo01.FormattingEnabled = True
        Me.cbo01.Location = New System.Drawing.Point(7, 217)
        Me.cbo01.MaxDropDownItems = 15
        Me.cbo01.Name = "cbo01"
        Me.cbo01.Size = New System.Drawing.Size(238, 21)
        Me.cbo01.TabIndex = 587
        Me.cbo01.TabStop = False
        '
        'cbo03
        '
        Me.cbo03.BackColor = System.Drawing.Color.FromArgb(CType(CType(196, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cbo03.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo03.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbo03.ForeColor = System.Drawing.Color.Black
        Me.cbo03.FormattingEnabled = True
        Me.cbo03.Location = New System.Drawing.Point(7, 261)
        Me.cbo03.MaxDropDownItems = 15
        Me.cbo03.Name = "cbo03"
        Me.cbo03.Size = New System.Drawing.Size(238, 21)
        Me.cbo03.TabIndex = 587
        Me.cbo03.TabStop = False
        '
        'cbo04
        '
        Me.cbo04.BackColor = System.Drawing.Color.FromArgb(CType(CType(196, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cbo04.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo04.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbo04.ForeColor = System.Drawing.Color.Black
        Me.cbo04.FormattingEnabled = True
        Me.cbo04.Location = New System.Drawing.Point(7, 283)
        Me.cbo04.MaxDropDownItems = 15
        Me.cbo04.Name = "cbo04"
        Me.cbo04.Size = New System.Drawing.Size(238, 21)
        Me.cbo04.TabIndex = 587
        Me.cbo04.TabStop = False
        '
        'cbo05
        '
        Me.cbo05.BackColor = System.Drawing.Color.FromArgb(CType(CType(196, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cbo05.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo05.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbo05.ForeColor = System.Drawing.Color.Black
        Me.cbo05.FormattingEnabled = True
        Me.cbo05.Location = New System.Drawing.Point(7, 305)
        Me.cbo05.MaxDropDownItems = 15
        Me.cbo05.Name = "cbo05"
        Me.cbo05.Size = New System.Drawing.Size(238, 21)
        Me.cbo05.TabIndex = 587
        Me.cbo05.TabStop = False
        '
        'cbo06
        '
        Me.cbo06.BackColor = System.Drawing.Color.FromArgb(CType(CType(196, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cbo06.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo06.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbo06.ForeColor = System.Drawing.Color.Black
        Me.cbo06.FormattingEnabled = True
        Me.cbo06.Location = New System.Drawing.Point(7, 327)
        Me.cbo06.MaxDropDownItems = 15
        Me.cbo06.Name = "cbo06"
        Me.cbo06.Size = New System.Drawing.Size(238, 21)
        Me.cbo06.TabIndex = 587
        Me.cbo06.TabStop = False
        '
        'cbo07
        '
        Me.cbo07.BackColor = System.Drawing.Color.FromArgb(CType(CType(196, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cbo07.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo07.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbo07.ForeColor = System.Drawing.Color.Black
        Me.cbo07.FormattingEnabled = True
        Me.cbo07.Location = New System.Drawing.Point(7, 349)
        Me.cbo07.MaxDropDownItems = 15
        Me.cbo07.Name = "cbo07"
        Me.cbo07.Size = New System.Drawing.Size(238, 21)
        Me.cbo07.TabIndex = 587
        Me.cbo07.TabStop = False
        '
        'cbo08
        '
        Me.cbo08.BackColor = System.Drawing.Color.FromArgb(CType(CType(196, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cbo08.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo08.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbo08.ForeColor = System.Drawing.Color.Black
        Me.cbo08.FormattingEnabled = True
        Me.cbo08.Location = New System.Drawing.Point(7, 371)
        Me.cbo08.MaxDropDownItems = 15
        Me.cbo08.Name = "cbo08"
        Me.cbo08.Size = New System.Drawing.Size(238, 21)
        Me.cbo08.TabIndex = 587
        Me.cbo08.TabStop = False
        '
        'UltraPanel1
        '
        Appearance35.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Appearance35.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Appearance35.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.UltraPanel1.Appearance = Appearance35
        Me.UltraPanel1.BorderStyle = Infragistics.Win.UIElementBorderStyle.Etched
        '
        'UltraPanel1.ClientArea
        '
        Me.UltraPanel1.ClientArea.Controls.Add(Me.UltraLabel2)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.Label70)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.ListBox2)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.UltraButton1)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.UltraButton2)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.Label71)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.Label72)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.Label73)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.Label74)
        Me.UltraPanel1.Location = New System.Drawing.Point(1280, 209)
        Me.UltraPanel1.Name = "UltraPanel1"
        Me.UltraPanel1.Size = New System.Drawing.Size(816, 552)
        Me.UltraPanel1.TabIndex = 590
        Me.UltraPanel1.Visible = False
        '
        'UltraLabel2
        '
        Appearance78.BackColor = System.Drawing.Color.Gray
        Me.UltraLabel2.Appearance = Appearance78
        Me.UltraLabel2.Location = New System.Drawing.Point(0, 39)
        Me.UltraLabel2.Name = "UltraLabel2"
        Me.UltraLabel2.Size = New System.Drawing.Size(810, 9)
        Me.UltraLabel2.TabIndex = 589
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.BackColor = System.Drawing.Color.Transparent
        Me.Label70.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.ForeColor = System.Drawing.Color.Crimson
        Me.Label70.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label70.Location = New System.Drawing.Point(232, 6)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(346, 26)
        Me.Label70.TabIndex = 588
        Me.Label70.Text = "Pagos Previamente Efectuados"
        Me.Label70.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ListBox2
        '
        Me.ListBox2.BackColor = System.Drawing.Color.Cornsilk
        Me.ListBox2.CausesValidation = False
        Me.ListBox2.ColumnWidth = 70
        Me.ListBox2.Location = New System.Drawing.Point(3, 58)
        Me.ListBox2.MultiColumn = True
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(803, 420)
        Me.ListBox2.TabIndex = 0
        Me.ListBox2.TabStop = False
        Me.ListBox2.UseTabStops = False
        '
        'UltraButton1
        '
        Appearance79.BackColor = System.Drawing.Color.Gold
        Appearance79.BackColor2 = System.Drawing.Color.Yellow
        Appearance79.BackColorDisabled = System.Drawing.Color.Silver
        Appearance79.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance79.BackGradientAlignment = Infragistics.Win.GradientAlignment.Form
        Appearance79.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Appearance79.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.UltraButton1.Appearance = Appearance79
        Me.UltraButton1.ButtonStyle = Infragistics.Win.UIElementButtonStyle.LightGlassButton
        Appearance80.BackColorDisabled = System.Drawing.Color.Silver
        Appearance80.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance80.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance80.BackHatchStyle = Infragistics.Win.BackHatchStyle.Horizontal
        Me.UltraButton1.HotTrackAppearance = Appearance80
        Me.UltraButton1.Location = New System.Drawing.Point(359, 516)
        Me.UltraButton1.Name = "UltraButton1"
        Me.UltraButton1.Size = New System.Drawing.Size(31, 22)
        Me.UltraButton1.TabIndex = 582
        Me.UltraButton1.TabStop = False
        Me.UltraButton1.Text = "ok"
        Me.UltraButton1.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraButton1.WrapText = False
        '
        'UltraButton2
        '
        Appearance81.BackColor = System.Drawing.Color.Gold
        Appearance81.BackColor2 = System.Drawing.Color.Yellow
        Appearance81.BackColorDisabled = System.Drawing.Color.Silver
        Appearance81.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance81.BackGradientAlignment = Infragistics.Win.GradientAlignment.Form
        Appearance81.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Appearance81.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.UltraButton2.Appearance = Appearance81
        Me.UltraButton2.ButtonStyle = Infragistics.Win.UIElementButtonStyle.LightGlassButton
        Appearance82.BackColorDisabled = System.Drawing.Color.Silver
        Appearance82.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance82.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance82.BackHatchStyle = Infragistics.Win.BackHatchStyle.Horizontal
        Me.UltraButton2.HotTrackAppearance = Appearance82
        Me.UltraButton2.Location = New System.Drawing.Point(751, 512)
        Me.UltraButton2.Name = "UltraButton2"
        Me.UltraButton2.Size = New System.Drawing.Size(54, 30)
        Me.UltraButton2.TabIndex = 582
        Me.UltraButton2.TabStop = False
        Me.UltraButton2.Text = "Salir"
        Me.UltraButton2.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraButton2.WrapText = False
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.BackColor = System.Drawing.Color.Transparent
        Me.Label71.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.ForeColor = System.Drawing.Color.Black
        Me.Label71.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label71.Location = New System.Drawing.Point(277, 520)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(79, 15)
        Me.Label71.TabIndex = 9
        Me.Label71.Text = "01/01/2012"
        Me.Label71.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.BackColor = System.Drawing.Color.Transparent
        Me.Label72.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.ForeColor = System.Drawing.Color.DarkViolet
        Me.Label72.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label72.Location = New System.Drawing.Point(140, 520)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(141, 15)
        Me.Label72.TabIndex = 9
        Me.Label72.Text = "Fecha más reciente>"
        Me.Label72.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.BackColor = System.Drawing.Color.Transparent
        Me.Label73.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.ForeColor = System.Drawing.Color.DarkOrchid
        Me.Label73.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label73.Location = New System.Drawing.Point(391, 520)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(295, 15)
        Me.Label73.TabIndex = 9
        Me.Label73.Text = "<Presione para utilizar la fecha más reciente"
        Me.Label73.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.BackColor = System.Drawing.Color.Transparent
        Me.Label74.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.ForeColor = System.Drawing.Color.Crimson
        Me.Label74.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label74.Location = New System.Drawing.Point(182, 483)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(432, 17)
        Me.Label74.TabIndex = 9
        Me.Label74.Text = "Presione Doble-Click sobre la fecha que desea utilizar o..."
        Me.Label74.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'UltraPanel2
        '
        Appearance47.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Appearance47.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Appearance47.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.UltraPanel2.Appearance = Appearance47
        Me.UltraPanel2.BorderStyle = Infragistics.Win.UIElementBorderStyle.Etched
        '
        'UltraPanel2.ClientArea
        '
        Me.UltraPanel2.ClientArea.Controls.Add(Me.UltraLabel3)
        Me.UltraPanel2.ClientArea.Controls.Add(Me.Label75)
        Me.UltraPanel2.ClientArea.Controls.Add(Me.ListBox3)
        Me.UltraPanel2.ClientArea.Controls.Add(Me.UltraButton3)
        Me.UltraPanel2.ClientArea.Controls.Add(Me.UltraButton4)
        Me.UltraPanel2.ClientArea.Controls.Add(Me.Label76)
        Me.UltraPanel2.ClientArea.Controls.Add(Me.Label77)
        Me.UltraPanel2.ClientArea.Controls.Add(Me.Label78)
        Me.UltraPanel2.ClientArea.Controls.Add(Me.Label79)
        Me.UltraPanel2.Location = New System.Drawing.Point(1282, 236)
        Me.UltraPanel2.Name = "UltraPanel2"
        Me.UltraPanel2.Size = New System.Drawing.Size(816, 552)
        Me.UltraPanel2.TabIndex = 590
        Me.UltraPanel2.Visible = False
        '
        'UltraLabel3
        '
        Appearance37.BackColor = System.Drawing.Color.Gray
        Me.UltraLabel3.Appearance = Appearance37
        Me.UltraLabel3.Location = New System.Drawing.Point(0, 39)
        Me.UltraLabel3.Name = "UltraLabel3"
        Me.UltraLabel3.Size = New System.Drawing.Size(810, 9)
        Me.UltraLabel3.TabIndex = 589
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.BackColor = System.Drawing.Color.Transparent
        Me.Label75.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.ForeColor = System.Drawing.Color.Crimson
        Me.Label75.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label75.Location = New System.Drawing.Point(232, 6)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(346, 26)
        Me.Label75.TabIndex = 588
        Me.Label75.Text = "Pagos Previamente Efectuados"
        Me.Label75.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ListBox3
        '
        Me.ListBox3.BackColor = System.Drawing.Color.Cornsilk
        Me.ListBox3.CausesValidation = False
        Me.ListBox3.ColumnWidth = 70
        Me.ListBox3.Location = New System.Drawing.Point(3, 58)
        Me.ListBox3.MultiColumn = True
        Me.ListBox3.Name = "ListBox3"
        Me.ListBox3.Size = New System.Drawing.Size(803, 420)
        Me.ListBox3.TabIndex = 0
        Me.ListBox3.TabStop = False
        Me.ListBox3.UseTabStops = False
        '
        'UltraButton3
        '
        Appearance40.BackColor = System.Drawing.Color.Gold
        Appearance40.BackColor2 = System.Drawing.Color.Yellow
        Appearance40.BackColorDisabled = System.Drawing.Color.Silver
        Appearance40.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance40.BackGradientAlignment = Infragistics.Win.GradientAlignment.Form
        Appearance40.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Appearance40.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.UltraButton3.Appearance = Appearance40
        Me.UltraButton3.ButtonStyle = Infragistics.Win.UIElementButtonStyle.LightGlassButton
        Appearance41.BackColorDisabled = System.Drawing.Color.Silver
        Appearance41.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance41.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance41.BackHatchStyle = Infragistics.Win.BackHatchStyle.Horizontal
        Me.UltraButton3.HotTrackAppearance = Appearance41
        Me.UltraButton3.Location = New System.Drawing.Point(359, 516)
        Me.UltraButton3.Name = "UltraButton3"
        Me.UltraButton3.Size = New System.Drawing.Size(31, 22)
        Me.UltraButton3.TabIndex = 582
        Me.UltraButton3.TabStop = False
        Me.UltraButton3.Text = "ok"
        Me.UltraButton3.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraButton3.WrapText = False
        '
        'UltraButton4
        '
        Appearance42.BackColor = System.Drawing.Color.Gold
        Appearance42.BackColor2 = System.Drawing.Color.Yellow
        Appearance42.BackColorDisabled = System.Drawing.Color.Silver
        Appearance42.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance42.BackGradientAlignment = Infragistics.Win.GradientAlignment.Form
        Appearance42.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Appearance42.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.UltraButton4.Appearance = Appearance42
        Me.UltraButton4.ButtonStyle = Infragistics.Win.UIElementButtonStyle.LightGlassButton
        Appearance43.BackColorDisabled = System.Drawing.Color.Silver
        Appearance43.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance43.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance43.BackHatchStyle = Infragistics.Win.BackHatchStyle.Horizontal
        Me.UltraButton4.HotTrackAppearance = Appearance43
        Me.UltraButton4.Location = New System.Drawing.Point(751, 512)
        Me.UltraButton4.Name = "UltraButton4"
        Me.UltraButton4.Size = New System.Drawing.Size(54, 30)
        Me.UltraButton4.TabIndex = 582
        Me.UltraButton4.TabStop = False
        Me.UltraButton4.Text = "Salir"
        Me.UltraButton4.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraButton4.WrapText = False
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.BackColor = System.Drawing.Color.Transparent
        Me.Label76.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.ForeColor = System.Drawing.Color.Black
        Me.Label76.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label76.Location = New System.Drawing.Point(277, 520)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(79, 15)
        Me.Label76.TabIndex = 9
        Me.Label76.Text = "01/01/2012"
        Me.Label76.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.BackColor = System.Drawing.Color.Transparent
        Me.Label77.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.ForeColor = System.Drawing.Color.DarkViolet
        Me.Label77.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label77.Location = New System.Drawing.Point(140, 520)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(141, 15)
        Me.Label77.TabIndex = 9
        Me.Label77.Text = "Fecha más reciente>"
        Me.Label77.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.BackColor = System.Drawing.Color.Transparent
        Me.Label78.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label78.ForeColor = System.Drawing.Color.DarkOrchid
        Me.Label78.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label78.Location = New System.Drawing.Point(391, 520)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(295, 15)
        Me.Label78.TabIndex = 9
        Me.Label78.Text = "<Presione para utilizar la fecha más reciente"
        Me.Label78.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.BackColor = System.Drawing.Color.Transparent
        Me.Label79.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.ForeColor = System.Drawing.Color.Crimson
        Me.Label79.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label79.Location = New System.Drawing.Point(182, 483)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(432, 17)
        Me.Label79.TabIndex = 9
        Me.Label79.Text = "Presione Doble-Click sobre la fecha que desea utilizar o..."
        Me.Label79.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo02
        '
        Me.cbo02.BackColor = System.Drawing.Color.FromArgb(CType(CType(196, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cbo02.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo02.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbo02.ForeColor = System.Drawing.Color.Black
        Me.cbo02.FormattingEnabled = True
        Me.cbo02.Location = New System.Drawing.Point(7, 239)
        Me.cbo02.MaxDropDownItems = 15
        Me.cbo02.Name = "cbo02"
        Me.cbo02.Size = New System.Drawing.Size(238, 21)
        Me.cbo02.TabIndex = 587
        Me.cbo02.TabStop = False
        '
        'ub13
        '
        Appearance36.BackColor = System.Drawing.Color.Gold
        Appearance36.BackColor2 = System.Drawing.Color.Yellow
        Appearance36.BackColorDisabled = System.Drawing.Color.Silver
        Appearance36.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance36.BackGradientAlignment = Infragistics.Win.GradientAlignment.Form
        Appearance36.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Appearance36.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub13.Appearance = Appearance36
        Me.ub13.ButtonStyle = Infragistics.Win.UIElementButtonStyle.LightGlassButton
        Appearance46.BackColorDisabled = System.Drawing.Color.Silver
        Appearance46.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance46.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance46.BackHatchStyle = Infragistics.Win.BackHatchStyle.Horizontal
        Me.ub13.HotTrackAppearance = Appearance46
        Me.ub13.Location = New System.Drawing.Point(222, 443)
        Me.ub13.Name = "ub13"
        Me.ub13.Size = New System.Drawing.Size(26, 22)
        Me.ub13.TabIndex = 582
        Me.ub13.TabStop = False
        Me.ub13.Text = "ok"
        Me.ub13.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub13.WrapText = False
        '
        'tbFechaP
        '
        Me.tbFechaP.BackColor = System.Drawing.Color.Honeydew
        Me.tbFechaP.CausesValidation = False
        Me.tbFechaP.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbFechaP.Location = New System.Drawing.Point(479, 12)
        Me.tbFechaP.MaxLength = 20
        Me.tbFechaP.Name = "tbFechaP"
        Me.tbFechaP.ReadOnly = True
        Me.tbFechaP.Size = New System.Drawing.Size(67, 20)
        Me.tbFechaP.TabIndex = 0
        Me.tbFechaP.TabStop = False
        Me.tbFechaP.Tag = ""
        Me.tbFechaP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tbGR1
        '
        Me.tbGR1.BackColor = System.Drawing.Color.Honeydew
        Me.tbGR1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbGR1.Location = New System.Drawing.Point(400, 197)
        Me.tbGR1.MaxLength = 20
        Me.tbGR1.Name = "tbGR1"
        Me.tbGR1.Size = New System.Drawing.Size(64, 20)
        Me.tbGR1.TabIndex = 3
        Me.tbGR1.Tag = "Entre el nombre del Departamento asignado"
        Me.tbGR1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbGR2
        '
        Me.tbGR2.BackColor = System.Drawing.Color.Honeydew
        Me.tbGR2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbGR2.Location = New System.Drawing.Point(400, 220)
        Me.tbGR2.MaxLength = 20
        Me.tbGR2.Name = "tbGR2"
        Me.tbGR2.Size = New System.Drawing.Size(64, 20)
        Me.tbGR2.TabIndex = 7
        Me.tbGR2.Tag = "Entre el nombre del Departamento asignado"
        Me.tbGR2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tb14
        '
        Me.tb14.BackColor = System.Drawing.Color.Honeydew
        Me.tb14.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tb14.Location = New System.Drawing.Point(376, 500)
        Me.tb14.MaxLength = 20
        Me.tb14.Name = "tb14"
        Me.tb14.Size = New System.Drawing.Size(64, 20)
        Me.tb14.TabIndex = 30
        Me.tb14.Tag = ""
        Me.tb14.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tb13
        '
        Me.tb13.BackColor = System.Drawing.Color.Honeydew
        Me.tb13.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tb13.Location = New System.Drawing.Point(376, 476)
        Me.tb13.MaxLength = 20
        Me.tb13.Name = "tb13"
        Me.tb13.Size = New System.Drawing.Size(64, 20)
        Me.tb13.TabIndex = 29
        Me.tb13.Tag = ""
        Me.tb13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbTPagos
        '
        Me.tbTPagos.BackColor = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(179, Byte), Integer), CType(CType(79, Byte), Integer))
        Me.tbTPagos.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbTPagos.Location = New System.Drawing.Point(248, 396)
        Me.tbTPagos.MaxLength = 20
        Me.tbTPagos.Name = "tbTPagos"
        Me.tbTPagos.ReadOnly = True
        Me.tbTPagos.Size = New System.Drawing.Size(58, 20)
        Me.tbTPagos.TabIndex = 120
        Me.tbTPagos.TabStop = False
        Me.tbTPagos.Tag = ""
        Me.tbTPagos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbDesc7
        '
        Me.tbDesc7.BackColor = System.Drawing.Color.DarkKhaki
        Me.tbDesc7.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbDesc7.Location = New System.Drawing.Point(308, 396)
        Me.tbDesc7.MaxLength = 20
        Me.tbDesc7.Name = "tbDesc7"
        Me.tbDesc7.ReadOnly = True
        Me.tbDesc7.Size = New System.Drawing.Size(48, 20)
        Me.tbDesc7.TabIndex = 125
        Me.tbDesc7.TabStop = False
        Me.tbDesc7.Tag = ""
        Me.tbDesc7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbP09
        '
        Me.tbP09.BackColor = System.Drawing.Color.LightSteelBlue
        Me.tbP09.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbP09.Enabled = False
        Me.tbP09.Location = New System.Drawing.Point(356, 371)
        Me.tbP09.MaxLength = 20
        Me.tbP09.Name = "tbP09"
        Me.tbP09.Size = New System.Drawing.Size(37, 20)
        Me.tbP09.TabIndex = 28
        Me.tbP09.Tag = ""
        Me.tbP09.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbP09.Visible = False
        '
        'tbP05
        '
        Me.tbP05.BackColor = System.Drawing.Color.LightSteelBlue
        Me.tbP05.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbP05.Enabled = False
        Me.tbP05.Location = New System.Drawing.Point(356, 283)
        Me.tbP05.MaxLength = 20
        Me.tbP05.Name = "tbP05"
        Me.tbP05.Size = New System.Drawing.Size(37, 20)
        Me.tbP05.TabIndex = 16
        Me.tbP05.Tag = ""
        Me.tbP05.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbP05.Visible = False
        '
        'tbP03
        '
        Me.tbP03.BackColor = System.Drawing.Color.LightSteelBlue
        Me.tbP03.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbP03.Enabled = False
        Me.tbP03.Location = New System.Drawing.Point(356, 239)
        Me.tbP03.MaxLength = 20
        Me.tbP03.Name = "tbP03"
        Me.tbP03.Size = New System.Drawing.Size(37, 20)
        Me.tbP03.TabIndex = 10
        Me.tbP03.Tag = ""
        Me.tbP03.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbP03.Visible = False
        '
        'tbP07
        '
        Me.tbP07.BackColor = System.Drawing.Color.LightSteelBlue
        Me.tbP07.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbP07.Enabled = False
        Me.tbP07.Location = New System.Drawing.Point(356, 327)
        Me.tbP07.MaxLength = 20
        Me.tbP07.Name = "tbP07"
        Me.tbP07.Size = New System.Drawing.Size(37, 20)
        Me.tbP07.TabIndex = 22
        Me.tbP07.Tag = ""
        Me.tbP07.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbP07.Visible = False
        '
        'tbP02
        '
        Me.tbP02.BackColor = System.Drawing.Color.LightSteelBlue
        Me.tbP02.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbP02.Enabled = False
        Me.tbP02.Location = New System.Drawing.Point(356, 217)
        Me.tbP02.MaxLength = 20
        Me.tbP02.Name = "tbP02"
        Me.tbP02.Size = New System.Drawing.Size(37, 20)
        Me.tbP02.TabIndex = 6
        Me.tbP02.Tag = ""
        Me.tbP02.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbP02.Visible = False
        '
        'tbP06
        '
        Me.tbP06.BackColor = System.Drawing.Color.LightSteelBlue
        Me.tbP06.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbP06.Enabled = False
        Me.tbP06.Location = New System.Drawing.Point(356, 305)
        Me.tbP06.MaxLength = 20
        Me.tbP06.Name = "tbP06"
        Me.tbP06.Size = New System.Drawing.Size(37, 20)
        Me.tbP06.TabIndex = 19
        Me.tbP06.Tag = ""
        Me.tbP06.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbP06.Visible = False
        '
        'tbP04
        '
        Me.tbP04.BackColor = System.Drawing.Color.LightSteelBlue
        Me.tbP04.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbP04.Enabled = False
        Me.tbP04.Location = New System.Drawing.Point(356, 261)
        Me.tbP04.MaxLength = 20
        Me.tbP04.Name = "tbP04"
        Me.tbP04.Size = New System.Drawing.Size(37, 20)
        Me.tbP04.TabIndex = 13
        Me.tbP04.Tag = ""
        Me.tbP04.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbP04.Visible = False
        '
        'tbP08
        '
        Me.tbP08.BackColor = System.Drawing.Color.LightSteelBlue
        Me.tbP08.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbP08.Enabled = False
        Me.tbP08.Location = New System.Drawing.Point(356, 349)
        Me.tbP08.MaxLength = 20
        Me.tbP08.Name = "tbP08"
        Me.tbP08.Size = New System.Drawing.Size(37, 20)
        Me.tbP08.TabIndex = 25
        Me.tbP08.Tag = ""
        Me.tbP08.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbP08.Visible = False
        '
        'ub14
        '
        Appearance87.BackColor = System.Drawing.Color.Gold
        Appearance87.BackColor2 = System.Drawing.Color.Yellow
        Appearance87.BackColorDisabled = System.Drawing.Color.Silver
        Appearance87.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance87.BackGradientAlignment = Infragistics.Win.GradientAlignment.Form
        Appearance87.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Appearance87.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub14.Appearance = Appearance87
        Me.ub14.ButtonStyle = Infragistics.Win.UIElementButtonStyle.LightGlassButton
        Appearance86.BackColorDisabled = System.Drawing.Color.Silver
        Appearance86.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance86.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance86.BackHatchStyle = Infragistics.Win.BackHatchStyle.Horizontal
        Me.ub14.HotTrackAppearance = Appearance86
        Me.ub14.Location = New System.Drawing.Point(248, 152)
        Me.ub14.Name = "ub14"
        Me.ub14.Size = New System.Drawing.Size(19, 21)
        Me.ub14.TabIndex = 582
        Me.ub14.TabStop = False
        Me.ub14.Text = "?"
        Me.ub14.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub14.WrapText = False
        '
        'tbPorcRet
        '
        Me.tbPorcRet.BackColor = System.Drawing.Color.Thistle
        Me.tbPorcRet.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbPorcRet.Location = New System.Drawing.Point(249, 173)
        Me.tbPorcRet.MaxLength = 20
        Me.tbPorcRet.Name = "tbPorcRet"
        Me.tbPorcRet.Size = New System.Drawing.Size(53, 20)
        Me.tbPorcRet.TabIndex = 0
        Me.tbPorcRet.TabStop = False
        Me.tbPorcRet.Tag = ""
        Me.tbPorcRet.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label32
        '
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Crimson
        Me.Label32.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label32.Location = New System.Drawing.Point(373, 152)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(348, 17)
        Me.Label32.TabIndex = 9
        Me.Label32.Text = "Este contratado está exento de Retención"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label32.Visible = False
        '
        'ub26
        '
        Appearance39.BackColor = System.Drawing.Color.MediumAquamarine
        Appearance39.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance39.BackColorDisabled = System.Drawing.Color.DarkGray
        Appearance39.BackGradientAlignment = Infragistics.Win.GradientAlignment.Form
        Appearance39.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub26.Appearance = Appearance39
        Me.ub26.ButtonStyle = Infragistics.Win.UIElementButtonStyle.LightGlassButton
        Me.ub26.Location = New System.Drawing.Point(856, 581)
        Me.ub26.Name = "ub26"
        Me.ub26.Size = New System.Drawing.Size(122, 30)
        Me.ub26.TabIndex = 591
        Me.ub26.TabStop = False
        Me.ub26.Text = "Pantalla Principal"
        Me.ub26.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub26.WrapText = False
        '
        'Pagos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(196, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(995, 616)
        Me.Controls.Add(Me.ub26)
        Me.Controls.Add(Me.tbP08)
        Me.Controls.Add(Me.tbP06)
        Me.Controls.Add(Me.tbP07)
        Me.Controls.Add(Me.tbP05)
        Me.Controls.Add(Me.tbP09)
        Me.Controls.Add(Me.tbP04)
        Me.Controls.Add(Me.tbP02)
        Me.Controls.Add(Me.tbP03)
        Me.Controls.Add(Me.UltraPanel2)
        Me.Controls.Add(Me.UltraPanel1)
        Me.Controls.Add(Me.up3)
        Me.Controls.Add(Me.up1)
        Me.Controls.Add(Me.ug4)
        Me.Controls.Add(Me.tbCkNum)
        Me.Controls.Add(Me.mbFecImp)
        Me.Controls.Add(Me.ug3)
        Me.Controls.Add(Label15)
        Me.Controls.Add(Me.lbCodigos)
        Me.Controls.Add(Me.cb3)
        Me.Controls.Add(Me.cb2)
        Me.Controls.Add(Me.cbo08)
        Me.Controls.Add(Me.cbo07)
        Me.Controls.Add(Me.cbo06)
        Me.Controls.Add(Me.cbo05)
        Me.Controls.Add(Me.cbo04)
        Me.Controls.Add(Me.cbo02)
        Me.Controls.Add(Me.cbo03)
        Me.Controls.Add(Me.cbo01)
        Me.Controls.Add(Me.cb1)
        Me.Controls.Add(Me.ug1)
        Me.Controls.Add(Me.ub9)
        Me.Controls.Add(Me.ub14)
        Me.Controls.Add(Me.ub13)
        Me.Controls.Add(Me.ub8)
        Me.Controls.Add(Me.ub7)
        Me.Controls.Add(Me.ub3)
        Me.Controls.Add(Me.ub2)
        Me.Controls.Add(Me.ub6)
        Me.Controls.Add(Me.ub5)
        Me.Controls.Add(Me.ub22)
        Me.Controls.Add(Me.ub20)
        Me.Controls.Add(Me.ub21)
        Me.Controls.Add(Me.ub19)
        Me.Controls.Add(Me.ub1)
        Me.Controls.Add(Me.ub4)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(PictureBox1)
        Me.Controls.Add(PictureBox2)
        Me.Controls.Add(Me.tbTSp)
        Me.Controls.Add(Me.tbPNMasAdic)
        Me.Controls.Add(Me.tbTotPagNeto)
        Me.Controls.Add(Me.tbTotPagoFinal)
        Me.Controls.Add(Me.tbTotDedFija)
        Me.Controls.Add(Me.tbDesc7)
        Me.Controls.Add(Me.tbTotPA)
        Me.Controls.Add(Me.tbSujRet)
        Me.Controls.Add(Me.tbTPagos)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label46)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(fecPago)
        Me.Controls.Add(Me.tbCodigo)
        Me.Controls.Add(Label1)
        Me.Controls.Add(Me.tbNombre)
        Me.Controls.Add(Label3)
        Me.Controls.Add(Label4)
        Me.Controls.Add(Label5)
        Me.Controls.Add(Label7)
        Me.Controls.Add(Me.tbCom)
        Me.Controls.Add(Me.tbApeMat)
        Me.Controls.Add(Me.tbApePat)
        Me.Controls.Add(Me.tbCtaPA4)
        Me.Controls.Add(Me.tbDFDes4)
        Me.Controls.Add(Me.tbPADes4)
        Me.Controls.Add(Me.tbCtaPA3)
        Me.Controls.Add(Me.tbDFDes3)
        Me.Controls.Add(Me.tbPADes3)
        Me.Controls.Add(Me.tbCtaPA2)
        Me.Controls.Add(Me.tbDFDes2)
        Me.Controls.Add(Me.tbPADes2)
        Me.Controls.Add(Me.tbCtaPA1)
        Me.Controls.Add(Me.tbDFDes1)
        Me.Controls.Add(Me.tbPADes1)
        Me.Controls.Add(Me.tbInicial)
        Me.Controls.Add(Label52)
        Me.Controls.Add(Label43)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Label81)
        Me.Controls.Add(Label12)
        Me.Controls.Add(Label51)
        Me.Controls.Add(Label63)
        Me.Controls.Add(Label84)
        Me.Controls.Add(Label60)
        Me.Controls.Add(Label29)
        Me.Controls.Add(lbResetNC)
        Me.Controls.Add(Label50)
        Me.Controls.Add(Label49)
        Me.Controls.Add(Label23)
        Me.Controls.Add(Label40)
        Me.Controls.Add(Label58)
        Me.Controls.Add(Label47)
        Me.Controls.Add(Label48)
        Me.Controls.Add(Label25)
        Me.Controls.Add(Label45)
        Me.Controls.Add(Label44)
        Me.Controls.Add(Label20)
        Me.Controls.Add(Label28)
        Me.Controls.Add(Label82)
        Me.Controls.Add(Label35)
        Me.Controls.Add(Label11)
        Me.Controls.Add(Label13)
        Me.Controls.Add(Me.tbDF4)
        Me.Controls.Add(Label57)
        Me.Controls.Add(Label55)
        Me.Controls.Add(Label14)
        Me.Controls.Add(Me.tbDF2)
        Me.Controls.Add(Me.tbPA4)
        Me.Controls.Add(Me.tbPA2)
        Me.Controls.Add(Me.tb07)
        Me.Controls.Add(Me.tb04)
        Me.Controls.Add(Me.tb09)
        Me.Controls.Add(Me.tb05)
        Me.Controls.Add(Me.tbDF3)
        Me.Controls.Add(Me.tbR08)
        Me.Controls.Add(Me.tbR04)
        Me.Controls.Add(Me.tbR06)
        Me.Controls.Add(Me.tbR02)
        Me.Controls.Add(Me.tbR07)
        Me.Controls.Add(Me.tbR03)
        Me.Controls.Add(Me.tbR05)
        Me.Controls.Add(Me.tbR09)
        Me.Controls.Add(Me.tbPorcRet)
        Me.Controls.Add(Me.tbR01)
        Me.Controls.Add(Me.tb02)
        Me.Controls.Add(Me.tbDF1)
        Me.Controls.Add(Me.tbPA3)
        Me.Controls.Add(Me.tbGR2)
        Me.Controls.Add(Me.tbGR1)
        Me.Controls.Add(Me.tbPA1)
        Me.Controls.Add(Me.tb06)
        Me.Controls.Add(Me.tb03)
        Me.Controls.Add(Me.tb08)
        Me.Controls.Add(Me.tbFechaP)
        Me.Controls.Add(Me.tb13)
        Me.Controls.Add(Me.tb14)
        Me.Controls.Add(Me.tb01)
        Me.Controls.Add(Label41)
        Me.Controls.Add(Label37)
        Me.Controls.Add(Label39)
        Me.Controls.Add(Label36)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Pagos"
        Me.Text = "Pagos"
        CType(FlechaRight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(FlechaLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(FlechaLeftAno, System.ComponentModel.ISupportInitialize).EndInit()
        CType(FlechaRightAno, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ug1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ug1.ResumeLayout(False)
        Me.ug1.PerformLayout()
        Me.up1.ClientArea.ResumeLayout(False)
        Me.up1.ClientArea.PerformLayout()
        Me.up1.ResumeLayout(False)
        CType(Me.UM3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UM2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UM1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ug3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ug3.ResumeLayout(False)
        Me.ug3.PerformLayout()
        CType(Me.ug4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ug4.ResumeLayout(False)
        Me.up3.ClientArea.ResumeLayout(False)
        Me.up3.ClientArea.PerformLayout()
        Me.up3.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.UltraPanel1.ClientArea.ResumeLayout(False)
        Me.UltraPanel1.ClientArea.PerformLayout()
        Me.UltraPanel1.ResumeLayout(False)
        Me.UltraPanel2.ClientArea.ResumeLayout(False)
        Me.UltraPanel2.ClientArea.PerformLayout()
        Me.UltraPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
