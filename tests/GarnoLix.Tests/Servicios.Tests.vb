' Reiniciar Tablas de Pagos (jobs.md §12.6), Ordenar Usuarios, Compañías y Backups (§13, con el
' servidor de cobro de stubs/Servers) y Reportar Problema (§2.10, con su servidor SMTP).
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Windows.Forms

Public Class ServiciosTests
    Implements IDisposable

    Private ReadOnly Cli As String = "svc_" & Guid.NewGuid().ToString("N").Substring(0, 8)
    Private ReadOnly Formas As New List(Of Form)
    Private Db As String

    ''' <summary>Un cliente con su administrador "jefe" en sesión; los servidores de afuera en marcha.</summary>
    Public Sub New()
        Process.Start("bash", Path.Combine(ChequesTests.RaizRepo(), "stubs/Servers/iniciar.sh")).WaitForExit()
        Ejecutar("INSERT INTO sp_admin.sp_tenants (tenant_key,max_users,max_companies,active) VALUES (@t,3,5,1)", "@t", Cli)
        Ejecutar("INSERT INTO sp_admin.sp_users (tenant_key,username,full_name,password_hash,role,active) VALUES (@t,'jefe','Jefe','x','admin',1)", "@t", Cli)
        Sesion("jefe")
        Database.SessionTenant = Cli
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each x As Form In Formas : x.Dispose() : Next
        If Db IsNot Nothing Then Ejecutar($"DROP DATABASE IF EXISTS `{Db}`") : Ejecutar("DELETE FROM sp_admin.sp_companies WHERE db_name=@d", "@d", Db)
        For Each t In {"sp_tenants", "sp_users", "sp_licenses", "sp_last_company"}
            Ejecutar($"DELETE FROM sp_admin.{t} WHERE tenant_key=@t", "@t", Cli)
        Next
        Variables.CompanyInUse = ""
    End Sub

    Private Function Mostrar(f As Form) As Form
        Formas.Add(f)
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    <Fact>
    Public Sub ReiniciarTablasDePagos()
        Db = Compania("rei")
        Ejecutar("UPDATE sp_admin.sp_companies SET tenant_key=@t WHERE db_name=@d", "@t", Cli, "@d", Db)
        Ejecutar($"INSERT INTO `{Db}`.contratados (codigo,cActivo,cBorrar,cNombre,cApePat) VALUES ('R001',1,1,'LUIS','SOTO'),('R002',1,1,'MARIA','VEGA')")
        Ejecutar($"INSERT INTO `{Db}`.pagos (codigo,pNombre,pFechaPag,pFechaSer,pServPres,pPagTotal) VALUES ('R001','LUIS','03152024','20240315',500,450),('R002','MARIA','03152024','20240315',700,630)")
        Ejecutar($"INSERT INTO `{Db}`.totales (tAnoMes,tTipo) VALUES ('202403','1')")
        Dim f = Mostrar(New ReiniciarArchivos())
        Dim fila = Function() String.Join(";", Valores($"SELECT CONCAT_WS(' ',(SELECT COUNT(*) FROM `{Db}`.pagos),(SELECT SUM(cBorrar) FROM `{Db}`.contratados),(SELECT COUNT(*) FROM `{Db}`.totales))"))
        Using c As New Contestador("No")
            Clic(Campo(f, "ub02"))
        End Using
        Assert.Equal("2 2 1", fila())
        Using c As New Contestador("Sí", "OK")
            Clic(Campo(f, "ub02"))
            Assert.Contains("Reinicio de la tabla de pagos completado", c.Todo)
            Assert.DoesNotContain("No se pudo abrir", c.Todo)
        End Using
        ' Los pagos y los totales se vacían y cada contratado vuelve a cBorrar 0. La compañía se reabre.
        Assert.Equal("0 0 0", fila())
        Assert.True(f.IsDisposed)
        Assert.True(Variables.CompOn)
        Assert.Equal(Db, Variables.CompanyInUse)
    End Sub

    ''' <summary>Las órdenes que guarda el servidor de cobro (ruta sólo para pruebas).</summary>
    Private Shared Function Ordenes() As String
        Using w As New WebClient()
            Return w.DownloadString("http://127.0.0.1:8029/prueba/Ordenes")
        End Using
    End Function

    Private Function Total(f As Form, ParamArray marcas() As String) As String
        For Each m In marcas : Campo(f, m).Checked = True : Next
        Return Campo(f, "tbTotal").Text
    End Function

    <Fact>
    Public Sub OrdenarCreaLaOrdenSinPagar()
        Anfitriones()
        LoginScreen.TokenLoginCompra = New String("b"c, 64)
        Dim f = Mostrar(New OrdenarComp())
        Assert.Equal("$301.95", Total(f, "rb02", "rbU03", "rbB02"))
        Dim antes = Ordenes()
        Using c As New Contestador()
            Clic(Campo(f, "ub02"))
            Dim hasta = Now.AddSeconds(20)
            Do While Not Campo(f, "ub02").Enabled AndAlso Now < hasta
                Application.DoEvents()
                Threading.Thread.Sleep(20)
            Loop
        End Using
        ' Una orden nueva: 20 compañías y 3 usuarios, sin pagar (el plan de backups no viaja).
        Dim ahora = Ordenes()
        Assert.NotEqual(antes, ahora)
        Assert.Matches("""companias"":20,""usuarios"":3,""estado"":""CREATED""}]$", ahora)
        ' La página de PayPal va al navegador y el seguimiento de la orden queda consultando su estado.
        Assert.Contains(" https://www.sandbox.paypal.com/checkoutnow?token=", Anotado("NAVEGADOR_LOG"))
        Assert.True(Campo(f, "TimerSeguimiento").Enabled)
        Assert.False(f.IsDisposed)
        Assert.NotEqual(DialogResult.OK, f.DialogResult)
    End Sub

    <Fact>
    Public Sub ElPrecioSaleDeLasOpcionesYSinMontoOSesionNoSeOrdena()
        Dim f = Mostrar(New OrdenarComp())
        Dim antes = Ordenes()
        LoginScreen.TokenLoginCompra = New String("b"c, 64)
        Assert.Equal("$0.00", Campo(f, "tbTotal").Text)
        Using c As New Contestador()
            Clic(Campo(f, "ub02"))
            Application.DoEvents()
            Assert.Contains("Debe seleccionar compañías o usuarios.", c.Todo)
        End Using
        Assert.Equal("$35.00", Total(f, "rb01"))
        Assert.Equal("$375.00", Total(f, "rb04", "rbU04"))
        ' "Escoja a su discreción": cada usuario a $59.
        Assert.Equal("$99.00", Total(f, "rbU05"))
        Campo(f, "ComboBox1").SelectedItem = 12
        Assert.Equal("$807.00", Campo(f, "tbTotal").Text)
        Assert.Equal("$831.95", Total(f, "rbB03"))
        Assert.Equal("$35.00", Total(f, "rbU06", "rbB01", "rb01"))
        ' Un token de sesión que no son 64 cifras hexadecimales.
        LoginScreen.TokenLoginCompra = "abc"
        Using c As New Contestador()
            Clic(Campo(f, "ub02"))
            Application.DoEvents()
            Assert.Contains("No existe una sesión válida para realizar la compra.", c.Todo)
        End Using
        Assert.Equal(antes, Ordenes())
        ' Con sesión: la orden lleva lo que se cobra (sin los 12 usuarios del combo ya descartado).
        LoginScreen.TokenLoginCompra = New String("b"c, 64)
        Using c As New Contestador()
            Clic(Campo(f, "ub02"))
            Dim hasta = Now.AddSeconds(20)
            Do While Not Campo(f, "ub02").Enabled AndAlso Now < hasta
                Application.DoEvents()
                Threading.Thread.Sleep(20)
            Loop
        End Using
        Assert.Matches("""companias"":10,""usuarios"":0,""estado"":""CREATED""}]$", Ordenes())
    End Sub

    Private Shared ReadOnly Correo As String = If(Environment.GetEnvironmentVariable("CORREO_SMTP"), "/tmp/correo-smtp")

    ''' <summary>El panel de "Reportar Problema" de MdiMain, abierto desde la cinta.</summary>
    Private Function Panel() As Form
        Dim mdi = Mostrar(New MdiMain())
        Campo(mdi, "MenuStrip").PerformToolClick("EnviarEscenario")
        Return mdi
    End Function

    Private Function Enviar(mdi As Form, nombre As String, email As String, texto As String) As String
        Campo(mdi, "tb01").Text = nombre
        Campo(mdi, "tb02").Text = email
        Campo(mdi, "rich01").Text = texto
        Using c As New Contestador()
            Llamar(mdi, "bt1_Click", Campo(mdi, "bt1"), EventArgs.Empty)
            Return c.Todo
        End Using
    End Function

    <Fact>
    Public Sub ReportarProblemaEnviaElCorreo()
        Ejecutar("INSERT INTO sp_admin.sp_users (tenant_key,username,full_name,role,active) VALUES (@t,'ana','Ana','user',1)", "@t", Cli)
        Sesion("ana")
        Database.SessionTenant = Cli
        Dim mdi = Panel()
        Assert.True(Campo(mdi, "Panel2").Visible)
        Dim antes = If(Directory.Exists(Correo), Directory.GetFiles(Correo, "*.eml"), {})
        Assert.Contains("Datos de la Compañía Enviados", Enviar(mdi, "Ana Rivera", "ana@example.com", "El cheque" & vbCrLf & "sale <b>en blanco</b>"))
        Dim eml = Directory.GetFiles(Correo, "*.eml").Except(antes).Single()
        Dim texto = File.ReadAllText(eml)
        Assert.Contains("Reply-To: ana@example.com", texto)
        Assert.Contains("Subject: Servicios Prestados 2027 - Reporte de Problema - ana", texto)
        Dim cuerpo = Encoding.UTF8.GetString(Convert.FromBase64String(texto.Substring(texto.IndexOf(vbCrLf & vbCrLf)).Trim()))
        Assert.Contains("<b>Nombre:</b> Ana Rivera</p>", cuerpo)
        Assert.Contains($"<b>Tenant:</b> {Cli}</p>", cuerpo)
        Assert.Contains("<p>El cheque<br>sale &lt;b&gt;en blanco&lt;/b&gt;</p>", cuerpo)
        ' El email queda guardado para el usuario y el panel se cierra.
        Assert.Equal("ana@example.com", Valor("SELECT email FROM sp_admin.sp_users WHERE tenant_key=@t AND username='ana'", "@t", Cli))
        Assert.False(Campo(mdi, "Panel2").Visible)
    End Sub

    ''' <summary>Un email que no sirve se rechaza una vez al salir del campo (MdiMain al reactivarse no lo repite).</summary>
    <Fact>
    Public Sub ReportarProblemaRechazaElEmailUnaVez()
        Dim mdi = Panel()
        Campo(mdi, "tb02").Text = "ana.rivera@"
        Campo(mdi, "tb02").Focus()
        Using c As New Contestador()
            Campo(mdi, "tb01").Focus()
            Dim hasta = Now.AddSeconds(3)
            Do While Now < hasta
                Application.DoEvents()
                Threading.Thread.Sleep(20)
            Loop
            Assert.Equal(1, c.Textos.Where(Function(t) t.Contains("Corrija la dirección de Email")).Count())
        End Using
    End Sub

    <Fact>
    Public Sub ReportarProblemaPideLosDatosYGuardaSoloLoEnviado()
        ' Sin email propio el panel trae el de la licencia y lo copia al usuario.
        Ejecutar("INSERT INTO sp_admin.sp_licenses (tenant_key,email) VALUES (@t,'lic@example.com')", "@t", Cli)
        Dim mdi = Panel()
        Assert.Equal("lic@example.com", Campo(mdi, "tb02").Text)
        Assert.Equal("lic@example.com", Valor("SELECT email FROM sp_admin.sp_users WHERE tenant_key=@t AND username='jefe'", "@t", Cli))
        Dim antes = If(Directory.Exists(Correo), Directory.GetFiles(Correo, "*.eml").Length, 0)
        For Each falta In {({"", "a@example.com", "texto"}), ({"Ana", "", "texto"}), ({"Ana", "a@example.com", ""})}
            Assert.Contains("¡Falta información!", Enviar(mdi, falta(0), falta(1), falta(2)))
        Next
        ' Un email que no sirve: lo señala al salir del campo, y si se envía, no se envía ni se guarda.
        Campo(mdi, "tb02").Text = "ana@example"
        Using c As New Contestador()
            Llamar(mdi, "tb02_Validated", Campo(mdi, "tb02"), EventArgs.Empty)
            Assert.Contains("Corrija la dirección de Email", c.Todo)
        End Using
        Assert.Contains("No se pudo enviar el reporte", Enviar(mdi, "Ana", "no es correo", "texto"))
        Assert.Equal(antes, If(Directory.Exists(Correo), Directory.GetFiles(Correo, "*.eml").Length, 0))
        Assert.Equal("lic@example.com", Valor("SELECT email FROM sp_admin.sp_users WHERE tenant_key=@t AND username='jefe'", "@t", Cli))
        Assert.True(Campo(mdi, "Panel2").Visible)
    End Sub

    <Fact>
    Public Sub UnzipFileDiceSiSacoLaPlantilla()
        Dim zip = Path.Combine(Path.GetTempPath(), Cli & ".zip")
        Dim nombre = "Plantilla-" & Cli & ".pdf"
        Using z As New Ionic.Zip.ZipFile()
            z.AddEntry(nombre, "%PDF-1.4")
            z.Save(zip)
        End Using
        ' La plantilla sale y la respuesta (el modo de impresión de quien llama) queda como estaba.
        Variables.answer = 221
        FilesDef.UnzipFile(zip, nombre)
        Assert.Equal(221, CInt(Variables.answer))
        Dim sacada = Path.Combine(FilesDef.GetDratavioPrFolder(), nombre)
        Assert.True(File.Exists(sacada))
        File.Delete(sacada)
        ' Una planilla que el archivo no tiene: se avisa y la respuesta es 255.
        Using c As New Contestador()
            FilesDef.UnzipFile(zip, "NoEsta-" & Cli & ".pdf")
            Assert.Contains("Falta un Archivo", c.Todo)
        End Using
        Assert.Equal(255, CInt(Variables.answer))
        File.Delete(zip)
    End Sub
End Class
