' Arranque y sesión (jobs.md §2.5-2.9, §2.15): carpetas del usuario, MdiMain al mostrarse (última compañía
' de sp_last_company → SetUpOpeningForms → MainScreen, o CrearEditarComp), latido y salida al cerrar.
' Cliente (tenant) propio con su administrador "jefe".
Imports System.IO
Imports System.Windows.Forms

Public Class SesionTests
    Implements IDisposable

    Private ReadOnly Cli As String = "ses_" & Guid.NewGuid().ToString("N").Substring(0, 8)
    Private ReadOnly Dbs As New List(Of String)

    Public Sub New()
        Ejecutar("INSERT INTO sp_admin.sp_users (tenant_key,username,full_name,password_hash,role,active) VALUES (@t,'jefe','Jefe Prueba','x','admin',1)", "@t", Cli)
        Ejecutar("INSERT INTO sp_admin.dratavio_users (tenant_key,username,role,active,is_logged,last_seen) VALUES (@t,'jefe','admin',1,1,'2000-01-01')", "@t", Cli)
        Sesion("jefe")
        LoginScreen.TenantActual = Cli
        Variables.CompanyInUse = ""
        Variables.CompOn = False
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        DirectCast(Campo(MisFormas(), "MainScreen"), Form).Dispose()
        For Each d In Dbs : Ejecutar($"DROP DATABASE IF EXISTS `{d}`") : Next
        For Each t In {"sp_users", "dratavio_users", "sp_companies", "sp_last_company"}
            Ejecutar($"DELETE FROM sp_admin.{t} WHERE tenant_key=@t", "@t", Cli)
        Next
        For Each raiz In {FilesDef.GetSystemRoot(), Path.Combine(Path.GetDirectoryName(FilesDef.GetSystemRoot()), "ZenvoRio")}
            For Each d In {Path.Combine(raiz, Cli), Path.Combine(raiz, "ServiciosPrestados2026", Cli), Path.Combine(raiz, "ServiciosPrestados2027", Cli)}
                If Directory.Exists(d) Then Directory.Delete(d, True)
            Next
        Next
        Variables.CompanyInUse = ""
        Variables.CompOn = False
    End Sub


    Private Function Cia(nombre As String, Optional activa As Integer = 1) As String
        Dim db = Compania("ses")
        Dbs.Add(db)
        Ejecutar("UPDATE sp_admin.sp_companies SET tenant_key=@t, display_name=@n, active=@a WHERE db_name=@d", "@t", Cli, "@n", nombre, "@a", activa, "@d", db)
        Ejecutar($"UPDATE `{db}`.sysdat SET sNomPat=@n, sTelVoz='7875551234'", "@n", nombre)
        Variables.CompanyInUse = ""
        Return db
    End Function

    ''' <summary>MdiMain mostrado como lo muestra Sub_Main, con su Load y su Shown.</summary>
    Private Function Principal() As MdiMain
        Dim mdi As New MdiMain()
        mdi.Show()
        For i = 1 To 10 : Application.DoEvents() : Threading.Thread.Sleep(20) : Next
        Return mdi
    End Function

    <Fact>
    Public Sub ElArranqueAbreLaUltimaCompania()
        Dim db = Cia("ALFA ARRANQUE INC")
        Ejecutar("INSERT INTO sp_admin.sp_last_company (tenant_key,username,db_name) VALUES (@t,'jefe',@d)", "@t", Cli, "@d", db)
        Llamar(GetType(Database).Assembly.GetType("GarnoLix.Sub_Main"), "SetThisUserFolders")
        Assert.True(Directory.Exists(Path.Combine(Path.GetDirectoryName(FilesDef.GetSystemRoot()), "ZenvoRio", "ServiciosPrestados2027", Cli, "owners", "jefe")))

        Dim mdi = Principal()
        Assert.True(Variables.CompOn)
        Assert.Equal(db, Variables.CompanyInUse)
        Assert.Equal("Compañía en uso: " & db, mdi.ToolStripFileInUse.Text)
        Dim ms As MainScreen = Campo(MisFormas(), "MainScreen")
        Assert.Same(mdi, ms.MdiParent)
        Assert.Equal("ALFA ARRANQUE INC", Campo(ms, "lb01").Text)
        Assert.Equal("SAN JUAN PR 00901", Campo(ms, "lb04").Text)
        Assert.Equal("(787) 555-1234", Campo(ms, "lb06").Text)
        Assert.Equal("No hay Nóminas", Campo(ms, "lb1").Text)
        ' Queda en la lista de recientes del usuario.
        Assert.Equal(db, File.ReadAllLines(FilesDef.GetMruListPath())(0))
    End Sub

    ''' <summary>Sin última compañía, o con una que ya no está activa, se abre "Crear / Editar Compañías".</summary>
    <Fact>
    Public Sub SinUltimaCompaniaAbreCrearEditar()
        For Each activa In {-1, 0}
            Ejecutar("DELETE FROM sp_admin.sp_last_company WHERE tenant_key=@t", "@t", Cli)
            If activa = 0 Then Ejecutar("INSERT INTO sp_admin.sp_last_company (tenant_key,username,db_name) VALUES (@t,'jefe',@d)", "@t", Cli, "@d", Cia("INACTIVA", 0))
            Dim mdi = Principal()
            Assert.False(Variables.CompOn)
            Assert.Equal("", Variables.CompanyInUse)
            Assert.Equal("Compañía en uso: NINGUNA", mdi.ToolStripFileInUse.Text)
            Assert.Equal({"CrearEditarComp"}, mdi.MdiChildren.Select(Function(f) f.Name).ToArray())
        Next
    End Sub

    ''' <summary>
    ''' Inactividad (Timer4) con un aviso ATENCION ya abierto: el aviso de cierre sale en su propia caja y, sin
    ''' respuesta, a los 7 minutos la sesión se libera y el programa se cierra.
    ''' </summary>
    <Fact>
    Public Sub LaInactividadCierraConUnAvisoAbierto()
        Dim mdi = Principal()
        ' El latido de las pruebas (actividad cada 30 s) no cae en los segundos que siguen.
        DirectCast(GetType(Apoyo).GetField("Latido", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing), Threading.Timer).Change(30000, 30000)
        Variables.LastAppActivity = Date.Now.AddMinutes(-6.98)
        Variables.MsgId = "CSIPag1Email"
        Dim aviso = False
        Dim limite = Now.AddSeconds(15)
        Using t As New Windows.Forms.Timer With {.Interval = 100}
            AddHandler t.Tick, Sub()
                                   aviso = aviso OrElse Application.OpenForms.OfType(Of ErrMsgDialog)().Any(Function(f) Campo(f, "bt1").Text = "Cerrar Programa")
                                   If Now > limite Then Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal).ToList().ForEach(Sub(f) f.Close())
                               End Sub
            t.Start()
            DirectCast(Campo(MisFormas(), "ErrMsgDialog"), Form).ShowDialog()
            ' Cerrados los avisos, la salida llega en el siguiente tick de Timer4.
            Do Until mdi.IsDisposed OrElse Now > limite
                Application.DoEvents()
                Threading.Thread.Sleep(20)
            Loop
        End Using
        Assert.True(aviso)
        Assert.True(mdi.IsDisposed)
        Assert.Equal("0", Valor("SELECT is_logged FROM sp_admin.dratavio_users WHERE tenant_key=@t AND username='jefe'", "@t", Cli))
    End Sub

    ''' <summary>Calculadora y Ayuda de la cinta llegan a los programas del anfitrión; el programa sigue abierto.</summary>
    <Fact>
    Public Sub CalculadoraYAyudaAbrenSusProgramas()
        Anfitriones()
        Dim mdi = Principal()
        Campo(mdi, "MenuStrip").PerformToolClick("Menu_Calculadora")
        Campo(mdi, "MenuStrip").PerformToolClick("toolAyuda")
        Assert.Contains(" calc.exe", Anotado("CALCULADORA_LOG"))
        Assert.EndsWith(" http://forum.soporte-nomina.example/" & vbLf, Anotado("NAVEGADOR_LOG"))
        Assert.False(mdi.IsDisposed)
    End Sub

    ''' <summary>Latido (Timer9) sobre la sesión abierta; al cerrar: is_logged = 0 y la carpeta DratavioPr borrada.</summary>
    <Fact>
    Public Sub LatidoYSalida()
        Dim mdi = Principal()
        Llamar(mdi, "Timer9_Tick", mdi, EventArgs.Empty)
        Dim visto = CDate(Valor("SELECT last_seen FROM sp_admin.dratavio_users WHERE tenant_key=@t AND username='jefe'", "@t", Cli))
        Assert.True(visto > Date.Now.AddMinutes(-5))
        Dim carpeta = FilesDef.GetDratavioPrFolder()
        Directory.CreateDirectory(carpeta)
        File.WriteAllText(Path.Combine(carpeta, "x.pdf"), "x")

        mdi.Close()
        Assert.Equal("0", Valor("SELECT is_logged FROM sp_admin.dratavio_users WHERE tenant_key=@t AND username='jefe'", "@t", Cli))
        Assert.False(Directory.Exists(carpeta))
        ' Una sesión ya cerrada no revive con el latido.
        Ejecutar("UPDATE sp_admin.dratavio_users SET last_seen='2000-01-01' WHERE tenant_key=@t", "@t", Cli)
        Llamar(mdi, "Timer9_Tick", mdi, EventArgs.Empty)
        Assert.Equal("2000", CDate(Valor("SELECT last_seen FROM sp_admin.dratavio_users WHERE tenant_key=@t", "@t", Cli)).Year.ToString())
    End Sub
End Class
