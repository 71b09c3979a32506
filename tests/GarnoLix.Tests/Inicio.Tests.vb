' El arranque: Sub_Main fija el tenant y su camino llega a una conexión abierta con la MariaDB local
' por el módulo Database del programa; las preferencias que se guardan se leen al volver a empezar.
Public Class InicioTests
    <Fact>
    Public Sub ElArranqueValidaAlUsuarioContraLaBaseLocal()
        Database.SessionTenant = Tenant
        Dim a As Object() = {"admin", ""}
        Dim ok = Llamar(GetType(Database).Assembly.GetType("GarnoLix.Sub_Main"), "ValidarUsuarioSinPassword_Main", a)
        Assert.True(CBool(ok))
        Assert.Equal("admin", a(1))
    End Sub

    ''' <summary>
    ''' CheckForUpdates contra un servidor de actualizaciones propio con una versión más nueva: compara con
    ''' la versión del programa (la que la compilación estampa) y baja el instalador a Patches junto al programa.
    ''' </summary>
    <Fact>
    Public Sub UnaVersionNuevaBajaElInstalador()
        ' Application.ProductVersion del programa es la versión informativa que estampa la compilación.
        Dim estampa = DirectCast(GetType(Database).Assembly.GetCustomAttributes(GetType(Reflection.AssemblyInformationalVersionAttribute), False)(0), Reflection.AssemblyInformationalVersionAttribute).InformationalVersion
        Assert.True(Version.TryParse(estampa, Nothing), estampa)
        Dim libre As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        libre.Start()
        Dim url = $"http://127.0.0.1:{DirectCast(libre.LocalEndpoint, Net.IPEndPoint).Port}/"
        libre.Stop()
        Dim instalador = Text.Encoding.ASCII.GetBytes("instalador de prueba")
        Dim http As New Net.HttpListener()
        http.Prefixes.Add(url)
        http.Start()
        Threading.Tasks.Task.Run(Sub()
                                     Do
                                         Dim ctx = http.GetContext()
                                         Dim datos = If(ctx.Request.Url.AbsolutePath = "/SP27/version.txt", Text.Encoding.ASCII.GetBytes("9.9.9.9|99|2030-01-01"), instalador)
                                         ctx.Response.OutputStream.Write(datos, 0, datos.Length)
                                         ctx.Response.Close()
                                     Loop
                                 End Sub)
        Dim ajustes = Global.GarnoLix.My.MySettings.Default
        Dim antes = ajustes("ServidorActualizaciones")
        Dim patches = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Patches")
        Try
            ajustes("ServidorActualizaciones") = url & "SP27/"
            Llamar(GetType(Database).Assembly.GetType("GarnoLix.Sub_Main"), "CheckForUpdates")
            Assert.Equal(instalador, IO.File.ReadAllBytes(IO.Path.Combine(patches, "sppr2027update.exe")))
        Finally
            ajustes("ServidorActualizaciones") = antes
            http.Close()
            If IO.Directory.Exists(patches) Then IO.Directory.Delete(patches, True)
        End Try
    End Sub

    <Fact>
    Public Sub LaPreferenciaGuardadaSeLeeAlVolverAEmpezar()
        Sesion("pref_" & Guid.NewGuid().ToString("N").Substring(0, 8))
        ' Lo que guarda el cierre (MDIMain_FormClosing) es lo que lee MdiMain_Shown al empezar de nuevo.
        FilesDef.ReadCompanyDefaults()
        FilesDef.Compdata.CkUltImp = "1234"
        FilesDef.Compdata.CMTot = 2
        FilesDef.CompdataXmlSaveNormal()
        FilesDef.Compdata = New FilesDef.CompDat()
        FilesDef.ReadCompanyDefaults()
        Assert.Equal("1234", FilesDef.Compdata.CkUltImp)
        Assert.Equal(CByte(2), FilesDef.Compdata.CMTot)
        IO.Directory.Delete(FilesDef.GetUserConfigFolder(), True)
    End Sub
End Class
