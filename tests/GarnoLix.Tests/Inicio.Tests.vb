' El arranque: Sub_Main fija el tenant y su camino llega a una conexión abierta con la MariaDB local
' por el módulo Database del programa.
Public Class InicioTests
    <Fact>
    Public Sub ElArranqueValidaAlUsuarioContraLaBaseLocal()
        Database.SessionTenant = Tenant
        Dim a As Object() = {"admin", ""}
        Dim ok = Llamar(GetType(Database).Assembly.GetType("GarnoLix.Sub_Main"), "ValidarUsuarioSinPassword_Main", a)
        Assert.True(CBool(ok))
        Assert.Equal("admin", a(1))
    End Sub
End Class
