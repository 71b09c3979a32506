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
