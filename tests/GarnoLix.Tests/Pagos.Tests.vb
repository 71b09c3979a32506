' Pagos (jobs.md §5.1-5.7): fecha en los calendarios, añadir, editar, borrar, repetir y traer pagos
' previos, cuentas QuickBooks de los pagos adicionales y el bloqueo del contratado; por la forma
' Pagos que abre MdiMain.TrabajarConNominas.

Public Class PagosTests

    ''' <summary>Compañía con dos contratados como los deja el formulario Contratados (montos "0", cPagoId 1-11, 10 %).</summary>
    Friend Shared Function Datos(prefijo As String) As String
        Sesion()
        Dim db = Compania(prefijo)
        For Each c As String() In New String()() {New String() {"C001", "JUAN", "RIVERA", "A0000001"}, New String() {"C002", "MARIA", "SANTOS", "A0000002"}}
            Ejecutar($"INSERT INTO `{db}`.contratados (codigo,cActivo,cNombre,cApePat,cApeMat,cDepartamento,cSegSoc,cFechaIng,cContSort,cTipo1,cTipo2,cTipo3,cDedFija1,cDedFija2,cDedFija3,cDedFija4,cSueldo,cPorcRet," &
                     "cPagoId1,cPagoId2,cPagoId3,cPagoId4,cPagoId5,cPagoId6,cPagoId7,cPagoId8,cPagoId9,cPagoId10,cPagoId11,cTipoEnt) " &
                     "VALUES (@c,0,@n,@p,'CRUZ','VENTAS','581-11-1111','01/02/2020',@s,'0','0','0','0','0','0','0','0','10',1,2,3,4,5,6,7,8,9,10,11,'1')",
                     "@c", c(0), "@n", c(1), "@p", c(2), "@s", c(3))
        Next
        Return db
    End Function

    ''' <summary>La forma Pagos por el lanzador de MdiMain, ya activada (Pagos_Activated llena los combos y la fecha).</summary>
    Friend Shared Function Abrir() As Form
        Dim f = Abrir("TrabajarConNominas", "Pagos")
        Llamar(f, "Pagos_Activated", f, EventArgs.Empty)
        Return f
    End Function

    ''' <summary>La forma (instancia de My.Forms) que abre el lanzador de MdiMain, en la compañía de la prueba.</summary>
    Friend Shared Function Abrir(lanzador As String, nombre As String) As Form
        Database.ReadContratado()
        ' Con un usuario sin última compañía el Shown de MdiMain no abre la del admin (compartida).
        Dim db = Variables.CompanyInUse
        Sesion("sin_ultima")
        Dim mdi As New MdiMain()
        mdi.Show()
        Application.DoEvents()
        Sesion()
        Variables.CompanyInUse = db
        Llamar(mdi, lanzador)
        Application.DoEvents()
        Dim forms = MisFormas()
        Return Campo(forms, nombre)
    End Function

    ''' <summary>"Cambiar Fecha Nuevos Pagos" y un clic en el día del calendario.</summary>
    Friend Shared Sub Fecha(f As Form, d As Date)
        Clic(Campo(f, "ub1"))
        Campo(f, "UltraCalendarInfo1").SelectDay(d)
    End Sub

    ''' <summary>Escoge el código en la lista como el clic del usuario.</summary>
    Friend Shared Sub Escoger(f As Form, codigo As String)
        Dim lb As ListBox = Campo(f, "lbCodigos")
        lb.SelectedItem = codigo
        Llamar(f, "lbCodigos_Click", lb, EventArgs.Empty)
    End Sub

    Friend Shared Function Fila(db As String, sql As String, ParamArray p() As Object) As String
        Return Valor(sql.Replace("{db}", db), p)
    End Function

    <Fact>
    Public Sub AnadirPagos()
        Dim db = Datos("pag")
        Using c As New Contestador()
        Dim f = Abrir()
        Fecha(f, New Date(2025, 3, 14))
        Assert.Equal("03/14/2025", Campo(f, "tbFechaP").Text)
        Clic(Campo(f, "ub4"))
        Escoger(f, "C001")
        Campo(f, "tb01").Text = "1000"
        Campo(f, "tb02").Text = "200"
        Assert.Equal("50.00", Campo(f, "tbR01").Text)
        Campo(f, "cbo03").SelectedIndex = 10 : Campo(f, "tbP04").Text = "12" : Campo(f, "tb04").Text = "300"
        Assert.Equal("36.00", Campo(f, "tbR04").Text)
        Clic(Campo(f, "ub7"))
        Escoger(f, "C002")
        Campo(f, "tb01").Text = "300"
        Clic(Campo(f, "ub7"))
        Assert.False(Campo(f, "ub7").Enabled)
        Assert.Equal("C001:1000.00/50.00/200.00/1414.00;C002:300.00/0.00/0.00/300.00",
                     String.Join(";", Valores($"SELECT CONCAT(codigo,':',pTServPres,'/',pServPresR,'/',pComision,'/',pPagTotal) FROM `{db}`.pagos WHERE pFechaSer='20250314' ORDER BY codigo")))
        Assert.Equal("1300.00/50.00/200.00/1300.00", Fila(db, "SELECT CONCAT(tServPres,'/',tServPresR,'/',tComision,'/',tPagSujRet) FROM `{db}`.totales WHERE tAnoMes='202503' AND tTipo='&TOTAL'"))
        ' Regalías Ley 135 sigue en su columna tras el segundo pago del mes.
        Assert.Equal("0.00/0.00/300.00/36.00", Categorias(db, "202503"))
        Assert.Equal("0", Fila(db, "SELECT COUNT(*) FROM `{db}`.contratados WHERE locked_by IS NOT NULL OR cBorrar<>1"))
        Assert.Equal("", c.Todo)
        End Using
    End Sub

    ''' <summary>
    ''' "Añadir Pagos", el contratado, los montos de servicios (tb01) y comisiones (tb02), Regalías Ley 135 al 12 %
    ''' en la tercera línea (cbo03, tb04), horas sencillas a 30 (tbPHS1), "Registrar Pagos".
    ''' </summary>
    Friend Shared Sub Anadir(f As Form, codigo As String, servicios As String, Optional comisiones As String = "", Optional ley135 As String = "", Optional horas As String = "")
        Clic(Campo(f, "ub4"))
        Escoger(f, codigo)
        Campo(f, "tb01").Text = servicios
        If comisiones <> "" Then Campo(f, "tb02").Text = comisiones
        If ley135 <> "" Then Campo(f, "cbo03").SelectedIndex = 10 : Campo(f, "tbP04").Text = "12" : Campo(f, "tb04").Text = ley135
        If horas <> "" Then Campo(f, "tbPHS1").Text = horas : Campo(f, "tbHSR1").Text = "30"
        Clic(Campo(f, "ub7"))
    End Sub

    Friend Shared Function Totales(db As String, mes As String) As String
        Return Fila(db, "SELECT CONCAT(tServPres,'/',tServPresR,'/',tComision,'/',tPagSujRet) FROM `{db}`.totales WHERE tAnoMes=@m AND tTipo='&TOTAL'", "@m", mes)
    End Function

    ''' <summary>Salarios, Espectáculos, Regalías Ley 135 y su retención en la fila &amp;TOTAL del mes.</summary>
    Friend Shared Function Categorias(db As String, mes As String) As String
        Return Fila(db, "SELECT CONCAT(tSalarJorn,'/',tEspectaculos,'/',tRegalias135,'/',tRegalias135R) FROM `{db}`.totales WHERE tAnoMes=@m AND tTipo='&TOTAL'", "@m", mes)
    End Function

    <Fact>
    Public Sub EditarPagos()
        Dim db = Datos("pag")
        Using c As New Contestador()
            Dim f = Abrir()
            Fecha(f, New Date(2025, 3, 14))
            Anadir(f, "C001", "1000", "200", horas:="5")
            Anadir(f, "C002", "300")
            Clic(Campo(f, "ub5"))
            Escoger(f, "C001")
            Assert.Equal("JUAN", Campo(f, "tbNombre").Text)
            Campo(f, "tb01").Text = "1500"
            Campo(f, "cbo04").SelectedIndex = 9 : Campo(f, "tb05").Text = "1000"
            Clic(Campo(f, "ub7"))
            Dim p = "SELECT CONCAT(pServPres,'/',pTServPres,'/',pServPresR,'/',pComision,'/',pRegalias,'/',pRegaliasR,'/',pCanPorApl) FROM `{db}`.pagos WHERE codigo='C001'"
            Assert.Equal("1500.00/1650.00/115.00/200.00/1000.00/100.00/215.00", Fila(db, p))
            ' Sólo un comentario: cada monto de 1,000 o más y la retención de Regalías quedan, y totales = SUM(pagos).
            Clic(Campo(f, "ub5")) : Escoger(f, "C001") : Campo(f, "tbCom").Text = "NOTA" : Clic(Campo(f, "ub7"))
            ' La pantalla vaciada tras guardar no deja Registrar encendido.
            Assert.False(Campo(f, "ub7").Enabled)
            Assert.Equal("1500.00/1650.00/115.00/200.00/1000.00/100.00/215.00", Fila(db, p))
            Assert.Equal(Fila(db, "SELECT CONCAT(SUM(pTServPres),'/',SUM(pServPresR),'/',SUM(pComision),'/',SUM(pRegalias),'/',SUM(pRegaliasR),'/',SUM(pCanPorApl)) FROM `{db}`.pagos"),
                         Fila(db, "SELECT CONCAT(tServPres,'/',tServPresR,'/',tComision,'/',tRegalias,'/',tRegaliasR,'/',tCanPorApl) FROM `{db}`.totales WHERE tAnoMes='202503' AND tTipo='&TOTAL'"))
            Assert.Equal("NOTA", Fila(db, "SELECT pComAdic FROM `{db}`.pagos WHERE codigo='C001'"))
            Assert.Equal("", c.Todo)
        End Using
    End Sub

    <Fact>
    Public Sub BorrarPagos()
        Dim db = Datos("pag")
        Using c As New Contestador()
            Dim f = Abrir()
            Fecha(f, New Date(2025, 3, 14))
            Anadir(f, "C001", "1000", "200")
            Anadir(f, "C002", "300", horas:="5")
            Clic(Campo(f, "ub6"))
            Escoger(f, "C002")
            Clic(Campo(f, "ub15"))
            Assert.Equal("C001", String.Join(";", Valores($"SELECT codigo FROM `{db}`.pagos")))
            Assert.Equal("1000.00/50.00/200.00/1000.00", Totales(db, "202503"))
            ' "Sí" y "No" sueltan el contratado escogido.
            Escoger(f, "C001")
            Clic(Campo(f, "ub16"))
            Assert.Equal("0", Fila(db, "SELECT COUNT(*) FROM `{db}`.contratados WHERE locked_by IS NOT NULL"))
            Assert.Equal("", c.Todo)
        End Using
    End Sub

    <Fact>
    Public Sub RepetirPagos()
        Dim db = Datos("pag")
        Using c As New Contestador()
            Dim f = Abrir()
            Fecha(f, New Date(2025, 3, 14))
            Anadir(f, "C001", "1000", "200", "300")
            ' C002 con Regalías, Salarios y Jornales y Espectáculos en las líneas 3 a 5.
            Clic(Campo(f, "ub4")) : Escoger(f, "C002") : Campo(f, "tb01").Text = "300"
            Campo(f, "cbo02").SelectedIndex = 9 : Campo(f, "tb03").Text = "1000"
            Campo(f, "cbo03").SelectedIndex = 11 : Campo(f, "tb04").Text = "400"
            Campo(f, "cbo04").SelectedIndex = 12 : Campo(f, "tb05").Text = "250"
            Clic(Campo(f, "ub7"))
            ' Con C001 escogido en "Editar Pagos".
            Clic(Campo(f, "ub5"))
            Escoger(f, "C001")
            Clic(Campo(f, "ub2"))
            Assert.Equal("03/14/2025", Campo(f, "lbFechaR").Text)
            Clic(Campo(f, "ub18"))
            Campo(f, "UltraCalendarInfo1").SelectDay(New Date(2025, 3, 28))
            Assert.Equal("C001:1000.00/50.00;C002:300.00/0.00", String.Join(";", Valores($"SELECT CONCAT(codigo,':',pTServPres,'/',pServPresR) FROM `{db}`.pagos WHERE pFechaSer='20250328' AND pFechaPag='03282025' ORDER BY codigo")))
            Assert.Equal("2600.00/100.00/400.00/5900.00", Totales(db, "202503"))
            ' Cada copia guarda la retención de cada línea del original, y totales = SUM(pagos).
            Dim r = "SELECT GROUP_CONCAT(CONCAT(pRegaliasR,'/',pRegalias135R,'/',pSalarJornR,'/',pEspectaculosR,'/',pCanPorApl) ORDER BY codigo) FROM `{db}`.pagos WHERE pFechaSer="
            Assert.Equal("0.00/36.00/0.00/0.00/86.00,80.00/0.00/40.00/25.00/145.00", Fila(db, r & "'20250314'"))
            Assert.Equal(Fila(db, r & "'20250314'"), Fila(db, r & "'20250328'"))
            Assert.Equal(Fila(db, "SELECT CONCAT(SUM(pServPresR+pRegaliasR+pRegalias135R+pSalarJornR+pEspectaculosR),'/',SUM(pRegaliasR),'/',SUM(pRegalias135R),'/',SUM(pSalarJornR),'/',SUM(pEspectaculosR),'/',SUM(pCanPorApl)) FROM `{db}`.pagos"),
                         Fila(db, "SELECT CONCAT(tServPresR+tRegaliasR+tRegalias135R+tSalarJornR+tEspectaculosR,'/',tRegaliasR,'/',tRegalias135R,'/',tSalarJornR,'/',tEspectaculosR,'/',tCanPorApl) FROM `{db}`.totales WHERE tAnoMes='202503' AND tTipo='&TOTAL'"))
            Assert.Equal("0", Fila(db, "SELECT COUNT(*) FROM `{db}`.contratados WHERE locked_by IS NOT NULL"))
            Assert.Equal("", c.Todo)
        End Using
    End Sub

    <Fact>
    Public Sub TraerPagosPrevios()
        Dim db = Datos("pag")
        Using c As New Contestador()
            Dim f = Abrir()
            Fecha(f, New Date(2025, 3, 14))
            Anadir(f, "C001", "1000")
            Clic(Campo(f, "ub9"))
            Fecha(f, New Date(2025, 4, 11))
            Anadir(f, "C002", "300")
            Clic(Campo(f, "ub9"))
            Clic(Campo(f, "ub3"))
            Dim lb As ListBox = Campo(f, "ListBox1")
            Assert.Equal("04/11/2025;03/14/2025", String.Join(";", lb.Items.Cast(Of String)()))
            lb.SelectedItem = "03/14/2025"
            Llamar(f, "ListBox1_DoubleClick", lb, EventArgs.Empty)
            Assert.Equal("03/14/2025", Campo(f, "tbFechaP").Text)
            Assert.Equal("10.00/500", FilesDef.UC(7) & "/" & FilesDef.UC(8))
            Clic(Campo(f, "ub5"))
            Assert.Equal("C001", String.Join(";", CType(Campo(f, "lbCodigos"), ListBox).Items.Cast(Of String)()))
            ' "ok" toma la fecha más reciente y sólo cambia a ella: ningún calendario para repetir.
            Clic(Campo(f, "ub3"))
            Clic(Campo(f, "ub18"))
            Assert.Equal("04/11/2025", Campo(f, "tbFechaP").Text)
            Assert.False(Campo(f, "up1").Visible)
            Assert.Equal("", c.Todo)
        End Using
    End Sub

    ''' <summary>Texto de los PDF que el programa escribió en AppDir\Impresos desde "desde".</summary>
    Friend Shared Function PdfNuevos(desde As Date) As String
        Dim dir = IO.Path.Combine(Variables.AppDir, "Impresos")
        If Not IO.Directory.Exists(dir) Then Return ""
        Dim s As New Text.StringBuilder
        For Each p In IO.Directory.GetFiles(dir, "*.pdf").Where(Function(x) IO.File.GetLastWriteTime(x) > desde)
            Using pr = Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo("pdftotext", "-layout """ & p & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                s.Append(pr.StandardOutput.ReadToEnd())
                pr.WaitForExit()
            End Using
        Next
        Return s.ToString()
    End Function

    <Fact>
    Public Sub ImprimirCK()
        Dim db = Datos("pag")
        For Each r In {New Object() {1, 0, "pos@"}, New Object() {50, 100, "Nombre Subcontratado- - - - - -"}, New Object() {50, 600, "100,000.cn"}, New Object() {20, 600, "Num Ck"}, New Object() {80, 100, "Seg Soc Subcontratado"}}
            Ejecutar($"INSERT INTO `{db}`.ckconf (ckTPos, ckLPos, ckNomCampo, ckDondeVa) VALUES (@t,@l,@n,1)", "@t", r(0), "@l", r(1), "@n", r(2))
        Next
        Dim desde = Now
        Using c As New Contestador("Imprimir")
            Dim f = Abrir()
            Fecha(f, New Date(2025, 3, 14))
            Clic(Campo(f, "ub4"))
            Escoger(f, "C001")
            Campo(f, "tb01").Text = "2000"
            Campo(f, "tbCkNum").Text = "4711"
            Campo(f, "mbFecImp").Text = "03142025"
            Assert.True(Campo(f, "ub8").Enabled)
            Clic(Campo(f, "ub7"))
            ' El pago guardado, traído con "Editar Pagos" (tb01 "2,000.00"); el clic en "Imprimir CK" deja antes el monto.
            Clic(Campo(f, "ub5"))
            Escoger(f, "C001")
            Llamar(f, "ValidateAmounts", Campo(f, "tb01"), New ComponentModel.CancelEventArgs())
            Clic(Campo(f, "ub8"))
            Dim t = PdfNuevos(desde)
            Assert.Contains("JUAN RIVERA CRUZ", t)
            Assert.Contains("581-11-1111", t)
            Assert.Contains("1850.00", t)
            Assert.Contains("4711", t)
            Assert.Contains("Imprimir", c.Todo)
        End Using
    End Sub

    <Fact>
    Public Sub CuentaQuickBooksDelPagoAdicional()
        Dim db = Datos("pag")
        Using c As New Contestador()
            Dim f = Abrir()
            FilesDef.Compdata.CtaQbw1 = ""
            Fecha(f, New Date(2025, 3, 14))
            Clic(Campo(f, "ub4"))
            Escoger(f, "C001")
            Campo(f, "tb01").Text = "1000"
            Campo(f, "tbPA1").Text = "75"
            Clic(Campo(f, "ub7"))
            Assert.Equal("PagoAdicRCtaQBW", Variables.MsgId)
            Assert.Equal("0", Fila(db, "SELECT COUNT(*) FROM `{db}`.pagos"))
            Clic(Campo(f, "ub19"))
            Campo(f, "tbCtaQBW1").Text = "6010"
            Clic(Campo(f, "ub11"))
            Clic(Campo(f, "ub7"))
            Assert.Equal("6010", FilesDef.Compdata.CtaQbw1)
            Assert.Equal("75.00/6010/1025.00", Fila(db, "SELECT CONCAT(pPagAdic1,'/',pCtaPAdic1,'/',pPagTotal) FROM `{db}`.pagos WHERE codigo='C001'"))
            Assert.Equal("75.00", Fila(db, "SELECT tTotPagAd1 FROM `{db}`.totales WHERE tTipo='&TOTAL'"))
        End Using
    End Sub

    <Fact>
    Public Sub BloqueoDelContratado()
        Dim db = Datos("pag")
        Ejecutar($"UPDATE `{db}`.contratados SET locked_by='otro', locked_at=NOW() WHERE codigo='C001'")
        Using c As New Contestador("Salir", "Release")
            Dim f = Abrir()
            Fecha(f, New Date(2025, 3, 14))
            Clic(Campo(f, "ub4"))
            Escoger(f, "C001")
            Assert.Equal("", Campo(f, "tbNombre").Text)
            Assert.Equal("otro", Fila(db, "SELECT locked_by FROM `{db}`.contratados WHERE codigo='C001'"))
            Escoger(f, "C001")
            Assert.Null(Fila(db, "SELECT locked_by FROM `{db}`.contratados WHERE codigo='C001'"))
            Escoger(f, "C001")
            Assert.Equal("JUAN", Campo(f, "tbNombre").Text)
            Assert.Equal("admin", Fila(db, "SELECT locked_by FROM `{db}`.contratados WHERE codigo='C001'"))
            Clic(Campo(f, "ub9"))
            Assert.Null(Fila(db, "SELECT locked_by FROM `{db}`.contratados WHERE codigo='C001'"))
            Assert.Equal(2, c.Textos.Count)
        End Using
    End Sub

    ''' <summary>
    ''' La retención según el año de la fecha (7 % sobre lo que pasa de 1,500 hasta 2018; 10 % sobre lo
    ''' que pasa de 500 después) y lo ya pagado en el año (CalMax): el segundo pago cruza el mínimo.
    ''' </summary>
    <Theory>
    <InlineData(2018, "2000", "35.00", "1000", "70.00")>
    <InlineData(2025, "1000", "50.00", "300", "30.00")>
    <InlineData(2025, "300", "", "300", "10.00")>
    Public Sub RetencionPorAnoYAcumulada(ano As Integer, primero As String, ret1 As String, segundo As String, ret2 As String)
        Dim db = Datos("pag")
        Using c As New Contestador()
            Dim f = Abrir()
            Fecha(f, New Date(ano, 3, 14))
            Clic(Campo(f, "ub4"))
            Escoger(f, "C001")
            If ano <= 2018 Then Campo(f, "tbPorcRet").Text = "7.00"
            Campo(f, "tb01").Text = primero
            Assert.Equal(ret1, Campo(f, "tbR01").Text)
            Clic(Campo(f, "ub7"))
            Clic(Campo(f, "ub9"))
            Fecha(f, New Date(ano, 4, 11))
            Anadir(f, "C001", segundo)
            Assert.Equal(Val(ret2), Val(Fila(db, "SELECT pServPresR FROM `{db}`.pagos WHERE pFechaSer=@f", "@f", ano & "0411")))
            Assert.Equal(If(ano <= 2018, "7.00", "10.00"), Fila(db, "SELECT pTipoPorc FROM `{db}`.pagos WHERE pFechaSer=@f", "@f", ano & "0411"))
        End Using
    End Sub

    ''' <summary>Lo que "Registrar Pagos" rehúsa: un combo de tipo sin escoger, y (desde 2019) un porciento bajo 10 % si el usuario no sigue.</summary>
    <Fact>
    Public Sub RegistrarRehusa()
        Dim db = Datos("pag")
        Using c As New Contestador("No", "OK")
            Dim f = Abrir()
            Fecha(f, New Date(2025, 3, 14))
            Clic(Campo(f, "ub4"))
            Escoger(f, "C001")
            Campo(f, "tb01").Text = "1000"
            Campo(f, "tbPorcRet").Text = "5.00"
            Clic(Campo(f, "ub7"))
            Assert.Equal("PorDebajoDel7", Variables.MsgId)
            Campo(f, "tbPorcRet").Text = "10.00"
            Campo(f, "cbo03").SelectedIndex = -1
            Clic(Campo(f, "ub7"))
            Assert.Equal("PagosCboEmpty", Variables.MsgId)
            Assert.Equal("0", Fila(db, "SELECT COUNT(*) FROM `{db}`.pagos"))
            Assert.Equal(2, c.Textos.Count)
        End Using
    End Sub

    ''' <summary>
    ''' "Editar Pagos" con un solo pago en la fecha y la letra que ReSize agranda en una pantalla grande
    ''' (1920x1200): la lista de códigos cabe una fila y escribir el código lo escoge (tbCodigo_KeyUp).
    ''' </summary>
    <Fact>
    Public Sub EditarPagosConUnSoloCodigoEnLetraGrande()
        Dim db = Datos("pag")
        Using c As New Contestador()
            Dim f = Abrir()
            Fecha(f, New Date(2025, 3, 14))
            Anadir(f, "C001", "1000")
            Dim lb As ListBox = Campo(f, "lbCodigos"), tb As TextBox = Campo(f, "tbCodigo")
            lb.Font = New Font(lb.Font.FontFamily, 15)
            Clic(Campo(f, "ub5"))
            For Each k In {Keys.C, Keys.D0}
                tb.Text &= If(k = Keys.C, "C", "0")
                Llamar(f, "tbCodigo_KeyUp", tb, New KeyEventArgs(k))
            Next
            Assert.Equal("C001", lb.SelectedItem)
            Assert.Equal("", c.Todo)
        End Using
    End Sub

    ''' <summary>Una retención de 1,000 o más se suma y guarda entera (la de Regalías Ley 135 la cubre AnadirPagos).</summary>
    <Fact>
    Public Sub RetencionDeMilOMas()
        Dim db = Datos("pag")
        Using c As New Contestador()
            Dim f = Abrir()
            Fecha(f, New Date(2025, 3, 14))
            Anadir(f, "C001", "20000")
            Assert.Equal("1950.00/1950.00/18050.00", Fila(db, "SELECT CONCAT(pServPresR,'/',pCanPorApl,'/',pPagTotal) FROM `{db}`.pagos WHERE codigo='C001'"))
            Assert.Equal("1950.00/1950.00", Fila(db, "SELECT CONCAT(tServPresR,'/',tCanPorApl) FROM `{db}`.totales WHERE tTipo='&TOTAL'"))
        End Using
    End Sub

    ''' <summary>"Traer Pagos Previos" en una compañía sin pagos: el diálogo abre sin fechas, "ok" no aplica ninguna y "Salir" lo cierra.</summary>
    <Fact>
    Public Sub TraerPagosPreviosSinPagos()
        Dim db = Datos("pag")
        Using c As New Contestador()
            Dim f = Abrir()
            Clic(Campo(f, "ub3"))
            Assert.True(Campo(f, "up3").Visible)
            Assert.Equal(0, CType(Campo(f, "ListBox1"), ListBox).Items.Count)
            Clic(Campo(f, "ub18"))
            Clic(Campo(f, "ub17"))
            Assert.False(Campo(f, "up3").Visible)
            Assert.Equal("", c.Todo)
        End Using
    End Sub

    ''' <summary>Dividendos Sujetos al 15 % (10 % de enero a junio) retienen sobre el monto de su línea, no sobre el total del pago; "Repetir Pagos" los copia.</summary>
    <Fact>
    Public Sub RetencionDividendosSujetosAl15()
        Dim db = Datos("pag")
        Using c As New Contestador()
            Dim f = Abrir()
            Fecha(f, New Date(2025, 3, 14))
            Clic(Campo(f, "ub4"))
            Escoger(f, "C001")
            Campo(f, "tb01").Text = "1000"
            Campo(f, "cbo01").SelectedItem = "Dividendos Sujetos al 15%"
            Campo(f, "tb02").Text = "200"
            Assert.Equal("20.00", Campo(f, "tbR02").Text)
            ' "Repetir Pagos" deja el monto y su retención en sus columnas de la copia.
            Clic(Campo(f, "ub7"))
            Clic(Campo(f, "ub5"))
            Escoger(f, "C001")
            Clic(Campo(f, "ub2"))
            Clic(Campo(f, "ub18"))
            Campo(f, "UltraCalendarInfo1").SelectDay(New Date(2025, 3, 28))
            Dim r = "SELECT CONCAT(pDiviSuj15p,'/',pDiviSuj15pR,'/',pDivPrefe6C+pDivPrefe6B+pDivLey1417+pContrIndep) FROM `{db}`.pagos WHERE pFechaSer="
            Assert.Equal("200.00/20.00/0.00", Fila(db, r & "'20250314'"))
            Assert.Equal(Fila(db, r & "'20250314'"), Fila(db, r & "'20250328'"))
        End Using
    End Sub

    ''' <summary>Con la cultura de Windows en es-ES (coma decimal), el primer pago del mes guarda en totales los centavos de la comisión.</summary>
    <Fact>
    Public Sub TotalesConCentavosEnCulturaConComa()
        Dim db = Datos("pag")
        Using c As New Contestador()
            Dim f = Abrir()
            Fecha(f, New Date(2025, 3, 14))
            Dim cultura = Threading.Thread.CurrentThread.CurrentCulture
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("es-ES")
            Try
                Anadir(f, "C001", "100", "20.25")
            Finally
                Threading.Thread.CurrentThread.CurrentCulture = cultura
            End Try
            Assert.Equal("100.00/20.25", Fila(db, "SELECT CONCAT(tServPres,'/',tComision) FROM `{db}`.totales WHERE tAnoMes='202503' AND tTipo='&TOTAL'"))
        End Using
    End Sub

    ''' <summary>
    ''' Deducciones fijas de 300, 400 y 200 sobre un neto de 950: cada una cabe en lo que dejan las anteriores
    ''' (650 y 250), así que las tres quedan y el pago final es 50.
    ''' </summary>
    <Fact>
    Public Sub DeduccionesFijasQueCabenEnElSaldo()
        Dim db = Datos("pag")
        Ejecutar($"UPDATE `{db}`.contratados SET cDedFija1='300', cDedFija2='400', cDedFija3='200' WHERE codigo='C001'")
        Using c As New Contestador()
            Dim f = Abrir()
            Fecha(f, New Date(2025, 3, 14))
            Anadir(f, "C001", "1000")
            Assert.Equal("300.00/400.00/200.00/50.00", Fila(db, "SELECT CONCAT(pDedFij1,'/',pDedFij2,'/',pDedFij3,'/',pPagTotal) FROM `{db}`.pagos WHERE codigo='C001'"))
        End Using
    End Sub
End Class
