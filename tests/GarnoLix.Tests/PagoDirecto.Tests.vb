' Pago Directo (jobs.md §5.13): datos del banco en sysdat, TraPagD.nmi de una nómina (los contratados
' sin pre-nota confirmada detienen el proceso), nóminas ya trasladadas, PreNotes.nmi y el listado
' impreso; por la forma PagoDirecto que abre MdiMain.PagoDirectoCmd.
Imports System.IO

Public Class PagoDirectoTests

    ''' <summary>Los dos contratados de ChequesTests con cuenta bancaria; cPDOkPreNote "2" confirmada, "1" pedida, "0" sin datos.</summary>
    Friend Shared Function Datos(notaA As String, notaB As String) As String
        Dim db = ChequesTests.Datos("pd")
        Ejecutar($"UPDATE `{db}`.contratados SET cPDRutaCuentaE='021502011', cPDNumCuentaE=@n, cPDCKOAhorro=@t, cPDOkPreNote=@p, cContSort=codigo WHERE codigo=@c",
                 "@n", "12345678", "@t", "1", "@p", notaA, "@c", "A001")
        Ejecutar($"UPDATE `{db}`.contratados SET cPDRutaCuentaE='021502011', cPDNumCuentaE=@n, cPDCKOAhorro=@t, cPDOkPreNote=@p, cContSort=codigo WHERE codigo=@c",
                 "@n", "87654321", "@t", "0", "@p", notaB, "@c", "B002")
        Database.ReadDatosSys()
        Variables.Udir = Path.Combine(Path.GetTempPath(), "pd_" & db)
        Return db
    End Function

    Friend Shared Function Abrir() As Form
        Database.ReadContratado()
        Dim mdi As New MdiMain()
        Llamar(mdi, "PagoDirectoCmd")
        Application.DoEvents()
        Dim f = ChequesTests.Forma("PagoDirecto")
        Llamar(f, "_Load", f, EventArgs.Empty)
        Llamar(f, "_Activated", f, EventArgs.Empty)
        Return f
    End Function

    Friend Shared Sub Banco(f As Form)
        ChequesTests.Pulsar(f, "ub2")
        Campo(f, "tbNombre").Text = "BANCO POPULAR"
        Campo(f, "tbRuta").Text = "021502011"
        Campo(f, "tbID").Text = "660123456"
        ChequesTests.Pulsar(f, "ub3")
    End Sub

    Friend Shared Function Archivo(db As String, nombre As String) As String
        Return Path.Combine(Variables.Udir, "PagoDirecto", "PRUEBA " & db.ToUpper(), "2024", nombre)
    End Function

    <Fact>
    Public Sub PrepararArchivoParaTransmitir()
        Dim db = Datos("2", "0")
        Dim f = Abrir()
        Assert.Equal("03/15/2024", Campo(f, "Label10").Text)
        Banco(f)
        Assert.Equal("BANCO POPULAR|021502011|660123456", Valor($"SELECT CONCAT_WS('|',BcoNombre1,NumRuta1,IDCliente) FROM `{db}`.sysdat"))
        ' B002 no tiene pre-nota confirmada: el proceso se detiene y lo lista.
        ChequesTests.Pulsar(f, "ub1")
        Assert.Equal("B002", ChequesTests.Lista(f, "ListBox2"))
        Assert.Equal(119, CInt(Variables.answer))
        ChequesTests.Pulsar(f, "ub10")
        Dim l = File.ReadAllLines(Archivo(db, "TraPagD.nmi"))
        Assert.Equal(10, l.Length)
        Assert.StartsWith("101 0215020111", l(0))
        Assert.Contains("BANCO POPULAR", l(0))
        Assert.StartsWith("5220PRUEBA", l(1))
        Assert.EndsWith("240315   1021502010000001", l(1))
        Assert.StartsWith("622021502011" & "12345678         " & "0000112545" & "581204377      " & "ANA RUIZ SOTO", l(2))
        Assert.StartsWith("632021502011" & "87654321         " & "0000072000", l(3))
        Assert.EndsWith("0000002", l(3))
        Assert.StartsWith("8220000002", l(4))
        Assert.Contains("000000184545", l(4))
        Assert.StartsWith("900000100000100000002", l(5))
        Assert.Equal(New String("9"c, 94), l(9))
        Assert.Equal("2|2", String.Join("|", Valores($"SELECT cPDOkPreNote FROM `{db}`.contratados ORDER BY codigo")))
        ' Sin indicador (NULL) también detiene el proceso; siete entradas llenan dos bloques de diez líneas.
        Ejecutar($"UPDATE `{db}`.contratados SET cPDOkPreNote=NULL WHERE codigo='B002'")
        Ejecutar($"INSERT INTO `{db}`.pagos (codigo,pFechaSer,pPagTotal) VALUES " & String.Join(",", Enumerable.Repeat("('A001','20240315',10)", 5)))
        Using c As New Contestador("Sí")
            ChequesTests.Pulsar(f, "ub1")
        End Using
        Assert.Equal("B002", ChequesTests.Lista(f, "ListBox2"))
        ChequesTests.Pulsar(f, "ub10")
        l = File.ReadAllLines(Archivo(db, "TraPagD.nmi"))
        Assert.Equal(20, l.Length)
        Assert.StartsWith("900000100000200000007", l(10))
        f.Close()
    End Sub

    <Fact>
    Public Sub SinBancoNoSeProcesaYNominaYaTrasladadaSeRehace()
        Dim db = Datos("2", "2")
        Dim f = Abrir()
        ' Sin datos del banco: se piden antes de crear el archivo.
        ChequesTests.Pulsar(f, "ub1")
        Assert.False(File.Exists(Archivo(db, "TraPagD.nmi")))
        Banco(f)
        ChequesTests.Pulsar(f, "ub1")
        Assert.Equal(10, File.ReadAllLines(Archivo(db, "TraPagD.nmi")).Length)
        ' "Nóminas ya Trasladadas": sin fecha de efectividad no se hace nada; con ella, "No" deja el archivo y "Sí" lo rehace.
        ChequesTests.Pulsar(f, "ub5")
        Assert.Equal("03/15/2024", ChequesTests.Lista(f, "ListBox1"))
        ' Con la fecha pero sin nómina escogida, tampoco.
        Campo(f, "mFechaNYT").Text = "03202024"
        ChequesTests.Pulsar(f, "ub8")
        DirectCast(Campo(f, "ListBox1"), ListBox).SelectedIndex = 0
        File.WriteAllText(Archivo(db, "TraPagD.nmi"), "viejo")
        Campo(f, "mFechaNYT").Text = ""
        ChequesTests.Pulsar(f, "ub8")
        Campo(f, "mFechaNYT").Text = "03202024"
        Using c As New Contestador("No")
            ChequesTests.Pulsar(f, "ub8")
            Assert.Contains("ya existe en el folder", c.Todo)
        End Using
        Assert.Equal("viejo", File.ReadAllText(Archivo(db, "TraPagD.nmi")))
        Using c As New Contestador("Sí")
            ChequesTests.Pulsar(f, "ub8")
        End Using
        Dim l = File.ReadAllLines(Archivo(db, "TraPagD.nmi"))
        Assert.EndsWith("240315   1021502010000001", l(1))
        Assert.Equal(2, l.Count(Function(x) x.StartsWith("6")))
        f.Close()
    End Sub

    <Fact>
    Public Sub PreNotasYListadoDeLosQueNoTienenDatos()
        Dim db = Datos("1", "2")
        Ejecutar($"UPDATE `{db}`.contratados SET cPDRutaCuentaE='221571415' WHERE codigo='B002'")
        Dim f = Abrir()
        Banco(f)
        ' Un lote detenido (A001 pide pre-nota) y dejado con Salir: su Continuar no queda en el panel de las pre-notas.
        ChequesTests.Pulsar(f, "ub1")
        ChequesTests.Pulsar(f, "ub13")
        ChequesTests.Pulsar(f, "ub6")
        Assert.Equal("03152024", Campo(f, "mFechaPre").Text)
        ChequesTests.Pulsar(f, "ub9")
        Dim l = File.ReadAllLines(Archivo(db, "PreNotes.nmi"))
        Assert.Equal(10, l.Length)
        Assert.StartsWith("623021502011" & "12345678         " & "0000000000", l(2))
        Assert.StartsWith("633221571415" & "87654321         ", l(3))
        ' Registros de 94; el hash suma las rutas de los bancos que reciben: 02150201 + 22157141.
        Assert.All(l, Sub(x) Assert.Equal(94, x.Length))
        Assert.StartsWith("8220000002" & "0024307342", l(4))
        Assert.Equal("2|2", String.Join("|", Valores($"SELECT cPDOkPreNote FROM `{db}`.contratados ORDER BY codigo")))
        ' Todos con pre-nota: no hay nada que enviar.
        Using c As New Contestador("Sí", "OK")
            ChequesTests.Pulsar(f, "ub9")
            Assert.Contains("YaTodosTienePreNotes", Variables.MsgId)
        End Using
        ' Un contratado sin datos ("0"): se lista y se imprime el listado.
        Ejecutar($"UPDATE `{db}`.contratados SET cPDOkPreNote='0' WHERE codigo='B002'")
        Using c As New Contestador("Sí")
            ChequesTests.Pulsar(f, "ub9")
        End Using
        Assert.Equal("B002", ChequesTests.Lista(f, "ListBox2"))
        ' Sin Continuar (la forma no se ve bajo el MdiMain oculto: se lee el indicador propio del botón).
        Assert.False(CBool(Campo(Campo(f, "ub10"), "is_visible")))
        Dim desde = Now.AddSeconds(-1)
        Using c As New Contestador("Imprimir")
            ChequesTests.Pulsar(f, "ub14")
        End Using
        Dim t = ChequesTests.Pdf("PrintContratadosPreNotes_*.pdf", desde)
        Assert.Contains("Listado Empleados sin datos de PreNotes", t)
        Assert.Contains("B002", t)
        ' Siete entradas: dos bloques de diez líneas.
        Ejecutar($"UPDATE `{db}`.contratados SET cPDOkPreNote='1'")
        Ejecutar($"INSERT INTO `{db}`.pagos (codigo,pFechaSer,pPagTotal) VALUES " & String.Join(",", Enumerable.Repeat("('A001','20240315',10)", 5)))
        Using c As New Contestador("Sí")
            ChequesTests.Pulsar(f, "ub9")
        End Using
        l = File.ReadAllLines(Archivo(db, "PreNotes.nmi"))
        Assert.StartsWith("900000100000200000007", l(10))
        f.Close()
    End Sub

    ''' <summary>B002 en otro banco; C003 cobra el mismo día sin cuenta (con los indicadores que otra pantalla le dejó).</summary>
    Private Shared Function DatosConUnoSinCuenta(notaA As String, notaB As String) As String
        Dim db = Datos(notaA, notaB)
        Ejecutar($"UPDATE `{db}`.contratados SET cPDRutaCuentaE='221571415' WHERE codigo='B002'")
        Ejecutar($"INSERT INTO `{db}`.contratados (codigo,cActivo,cNombre,cApePat,cSegSoc,cPDCKOAhorro,cPDOkPreNote,cContSort) VALUES ('C003',1,'CARLOS','DIAZ','583445566','2',@n,'C003')", "@n", notaA)
        Ejecutar($"INSERT INTO `{db}`.pagos (codigo,pNombre,pApePat,pFechaPag,pFechaSer,pTServPres,pPagTotal) VALUES ('C003','CARLOS','DIAZ','03152024','20240315',800,770)")
        Return db
    End Function

    <Fact>
    Public Sub ArchivoSoloConLosDeCuentaRegistrosDe94YHashDeLasRutas()
        Dim db = DatosConUnoSinCuenta("2", "2")
        Dim f = Abrir()
        Banco(f)
        ChequesTests.Pulsar(f, "ub1")
        Dim l = File.ReadAllLines(Archivo(db, "TraPagD.nmi"))
        Assert.All(l, Sub(x) Assert.Equal(94, x.Length))
        Assert.Contains("PPDPAGOS     ", l(1))
        Assert.Equal({"622021502011", "632221571415"}, l.Where(Function(x) x.StartsWith("6")).Select(Function(x) x.Substring(0, 12)))
        ' Hash: 02150201 + 22157141.
        Assert.StartsWith("8220000002" & "0024307342" & "000000000000" & "000000184545", l(4))
        Assert.StartsWith("900000100000100000002" & "0024307342", l(5))
        Assert.Equal("2|2|2", String.Join("|", Valores($"SELECT cPDOkPreNote FROM `{db}`.contratados ORDER BY codigo")))
        f.Close()
    End Sub

    ''' <summary>Un carácter no permitido escrito en medio del nombre del banco se quita él solo; lo que sigue queda.</summary>
    <Fact>
    Public Sub CaracterRechazadoEnMedioDelBancoSeQuitaSolo()
        Datos("2", "2")
        Dim f = Abrir()
        ChequesTests.Pulsar(f, "ub2")
        Dim tb As TextBox = Campo(f, "tbNombre")
        tb.Text = "BANCO POPULAR"
        tb.SelectionStart = 5
        tb.SelectedText = "."
        Assert.Equal("BANCO POPULAR", tb.Text)
        Assert.Equal(5, tb.SelectionStart)
        f.Close()
    End Sub

    ''' <summary>Con la cultura de Windows en es-ES (coma decimal), el total de las líneas 8 y 9 guarda los centavos: 1,125.45 + 720.00.</summary>
    <Fact>
    Public Sub TotalConCentavosEnCulturaConComa()
        Dim db = Datos("2", "2")
        Dim f = Abrir()
        Banco(f)
        Dim cultura = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("es-ES")
        Try
            ChequesTests.Pulsar(f, "ub1")
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = cultura
        End Try
        Dim l = File.ReadAllLines(Archivo(db, "TraPagD.nmi"))
        Assert.StartsWith("622021502011" & "12345678         " & "0000112545", l(2))
        Assert.Equal("000000184545", l(4).Substring(32, 12))
        Assert.Equal("000000184545", l(5).Substring(43, 12))
        f.Close()
    End Sub
End Class
