' La pantalla de entrada (jobs.md §2.2-2.4): LoginScreen contra sp_admin (sp_users, dratavio_users,
' sp_login_tokens) de un cliente (tenant) propio, y el inicio por nombre en la línea de órdenes.
Imports System.Windows.Forms

Public Class LoginTests
    Implements IDisposable

    ''' <summary>
    ''' A fresh tenant key per test instance ("lg_" plus eight hex characters), so the rows each
    ''' test inserts and Dispose deletes never touch another tenant.
    ''' </summary>
    Private ReadOnly Cli As String = "lg_" & Guid.NewGuid().ToString("N").Substring(0, 8)

    Public Sub New()
        Sesion()
        ' Ana is an active admin and luis an inactive user. Both share the hash of "clave123", so
        ' luis can only be refused for the active flag, not the password.
        For Each u In {({"ana", "admin", "1"}), ({"luis", "user", "0"})}
            Ejecutar("INSERT INTO sp_admin.sp_users (tenant_key,username,full_name,password_hash,role,active) VALUES (@t,@u,@u,@h,@r,@a)",
                     "@t", Cli, "@u", u(0), "@h", FilesDef.HashPassword("clave123"), "@r", u(1), "@a", u(2))
            ' Each user also gets a dratavio_users row with is_logged 0, which the tests read back
            ' to see whether an entry marked it.
            Ejecutar("INSERT INTO sp_admin.dratavio_users (tenant_key,username,role,active,is_logged) VALUES (@t,@u,@r,@a,0)", "@t", Cli, "@u", u(0), "@r", u(1), "@a", u(2))
        Next
        ' El tenant lo fija Sub_Main antes de mostrar la pantalla.
        Database.SessionTenant = Cli
        ' SessionUser and TokenLoginCompra are shared static state, so they are cleared here to
        ' let the refusal cases check that nothing was set.
        Database.SessionUser = ""
        LoginScreen.TokenLoginCompra = ""
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Deletes the tokens a successful entry created as well as the users.
        For Each t In {"sp_users", "dratavio_users", "sp_login_tokens"}
            Ejecutar($"DELETE FROM sp_admin.{t} WHERE tenant_key=@t", "@t", Cli)
        Next
    End Sub

    ''' <summary>Escribe usuario y contraseña y pulsa "Entrar"; devuelve los mensajes que salieron.</summary>
    Private Function Entrar(f As LoginScreen, usuario As String, pwd As String) As String
        f.Show()
        Application.DoEvents()
        Campo(f, "tbUsuario").Text = usuario
        Campo(f, "tbContrasena").Text = pwd
        Using c As New Contestador()
            Clic(Campo(f, "btnEntrar"))
            Return c.Todo
        End Using
    End Function

    <Fact>
    Public Sub EntraYQuedaLaSesion()
        Using f As New LoginScreen()
            Assert.Equal("", Entrar(f, "ana", "clave123"))
            Assert.Equal(DialogResult.OK, f.DialogResult)
        End Using
        Assert.Equal("ana", LoginScreen.UsuarioActual)
        Assert.Equal(Cli, LoginScreen.TenantActual)
        Assert.Equal(Database.UserRole.admin, Database.SessionRole)
        ' The token must be 64 lowercase hex characters and equal the one stored for ana in
        ' sp_login_tokens.
        Assert.Matches("^[0-9a-f]{64}$", LoginScreen.TokenLoginCompra)
        Assert.Equal(LoginScreen.TokenLoginCompra, Valor("SELECT token FROM sp_admin.sp_login_tokens WHERE tenant_key=@t AND username='ana'", "@t", Cli))
        Assert.Equal("1", Valor("SELECT is_logged FROM sp_admin.dratavio_users WHERE tenant_key=@t AND username='ana'", "@t", Cli))
    End Sub

    <Theory>
    <InlineData("", "clave123", "No ha entrado Usuario o Contraseña")>
    <InlineData("ana", "otra", "No ha entrado Usuario o Contraseña")>
    <InlineData("pedro", "clave123", "No ha entrado Usuario o Contraseña")>
    <InlineData("luis", "clave123", "inactivo")>
    Public Sub RehusaLaEntrada(usuario As String, pwd As String, mensaje As String)
        Using f As New LoginScreen()
            Assert.Contains(mensaje, Entrar(f, usuario, pwd))
            Assert.NotEqual(DialogResult.OK, f.DialogResult)
            Assert.True(f.Visible)
        End Using
        ' A refused entry leaves the session user empty, stores no token row and marks nobody as
        ' logged.
        Assert.Equal("", Database.SessionUser)
        Assert.Equal("0", Valor("SELECT COUNT(*) FROM sp_admin.sp_login_tokens WHERE tenant_key=@t", "@t", Cli))
        Assert.Equal("0", Valor("SELECT SUM(is_logged) FROM sp_admin.dratavio_users WHERE tenant_key=@t", "@t", Cli))
    End Sub

    ''' <summary>Un nombre en la línea de órdenes entra sin contraseña sólo si el usuario existe y está activo.</summary>
    <Fact>
    Public Sub ElNombreDeLaLineaDeOrdenesSeRevisa()
        Dim subMain = GetType(Database).Assembly.GetType("GarnoLix.Sub_Main")
        ' Each case pairs a name with the expected answer: active ana passes, inactive luis fails,
        ' and pedro has no row at all.
        For Each caso In {("ana", True), ("luis", False), ("pedro", False)}
            ' The second element receives a value from the call, as InicioTests checks, but here
            ' only the result is compared.
            Dim a As Object() = {caso.Item1, ""}
            Assert.Equal(caso.Item2, CBool(Llamar(subMain, "ValidarUsuarioSinPassword_Main", a)))
        Next
    End Sub
End Class
