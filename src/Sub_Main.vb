Imports System.IO
Imports System.Net
Imports System.Net.Http
Imports System.Security.Cryptography
Imports MySqlConnector
Imports Newtonsoft.Json
Imports nsoftware.InQB
Imports System.Diagnostics


Module Sub_Main

    ' Icono de la aplicación, reaplicado en OnIdle a toda ventana nueva
    Private IconoSP27 As Drawing.Icon

    ' true cuando la app fue lanzada con un usuario como argumento
    Public LoginFromVpsManager As Boolean = False

    <STAThread>
    Public Sub Main()
        ' ── Desactivar el registro de MySqlConnector para este proceso ──
        Environment.SetEnvironmentVariable("MYSQLCONNECTOR_LOGGING", "false", EnvironmentVariableTarget.Process)

        ' ── Indicar entorno de producción
        Environment.SetEnvironmentVariable("DOTNET_ENVIRONMENT", "Production", EnvironmentVariableTarget.Process)
        Environment.SetEnvironmentVariable("ASPNETCORE_ENVIRONMENT", "Production", EnvironmentVariableTarget.Process)

        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)

        ' ── Aplicar el icono de la aplicación a todo formulario que se cree a partir de aquí ──
        AddHandler Application.Idle, AddressOf ActualizarIconos

        ' Verifica si hay una nueva actualización y, si existe,
        ' descarga el instalador y lo ejecuta, cerrando esta aplicación
        If CheckForUpdates() Then
            ' Se inició el actualizador, detener el lanzamiento de la aplicación
            Return
        End If

        ' TENANT FIJO DE INSTALACIÓN
        Database.SessionTenant = "Sydania"

        Database.MachineName = Environment.MachineName
        If String.IsNullOrEmpty(Database.MachineName) Then
            Database.MachineName = Environment.MachineName
        End If
        Dim tokenValid As Boolean = False

        ' ── Lanzado desde SP Manager: validar el usuario recibido como argumento ──
        Dim launchArgs As String() = Environment.GetCommandLineArgs()
        If launchArgs.Length >= 2 Then
            LoginFromVpsManager = True
            Dim mgmtUser As String = launchArgs(1).Trim()
            Dim mgmtRole As String = ""
            If ValidarUsuarioSinPassword_Main(mgmtUser, mgmtRole) Then
                Database.SessionUser = mgmtUser
                If String.IsNullOrWhiteSpace(mgmtRole) _
                OrElse mgmtRole.Equals("None", StringComparison.OrdinalIgnoreCase) Then
                    Database.SessionRole = Database.UserRole.user
                Else
                    Database.SessionRole = CType([Enum].Parse(GetType(Database.UserRole), mgmtRole, True), Database.UserRole)
                End If
                MarcarSesionActiva(mgmtUser)
                tokenValid = True
                ' Lanzar la app principal directamente — sin pasar por el LoginScreen visual
                Application.Run(MdiMain)
                Return
            End If
        End If

        ' Si el usuario tenía la opción "Recordarme", saltarse completamente el LoginScreen
        If Not tokenValid AndAlso launchArgs.Length < 2 Then
            If My.Settings.RememberMe AndAlso Not String.IsNullOrWhiteSpace(My.Settings.TokenUser) Then
                Try
                    Dim remValido As Boolean = False
                    Database.SessionUser = My.Settings.TokenUser
                    Using cn As New MySqlConnection(Database.GetMariaConStringSecurity)
                        cn.Open()
                        Dim sqlRem As String = "SELECT owner_admin, role, active FROM dratavio_users WHERE tenant_key=@t AND username=@u LIMIT 1;"
                        Using cmdRem As New MySqlCommand(sqlRem, cn)
                            cmdRem.Parameters.AddWithValue("@t", Database.SessionTenant)
                            cmdRem.Parameters.AddWithValue("@u", Database.SessionUser)
                            Using readerRem = cmdRem.ExecuteReader()
                                If readerRem.Read() AndAlso CInt(readerRem("active")) <> 0 Then
                                    remValido = True
                                    If Not IsDBNull(readerRem("owner_admin")) Then
                                        Database.SessionOwner = readerRem("owner_admin").ToString()
                                    Else
                                        Database.SessionOwner = Database.SessionUser
                                    End If
                                    If Not IsDBNull(readerRem("role")) Then
                                        Dim roleRem As String = readerRem("role").ToString()
                                        If String.IsNullOrWhiteSpace(roleRem) OrElse roleRem.Equals("None", StringComparison.OrdinalIgnoreCase) Then
                                            Database.SessionRole = Database.UserRole.user
                                        Else
                                            Database.SessionRole = CType([Enum].Parse(GetType(Database.UserRole), roleRem, True), Database.UserRole)
                                        End If
                                    Else
                                        Database.SessionRole = Database.UserRole.user
                                    End If
                                End If
                            End Using
                        End Using
                        If remValido Then MarcarSesionActiva(Database.SessionUser)
                    End Using
                    tokenValid = remValido
                Catch
                    tokenValid = False
                End Try
            End If
        End If

        If Not tokenValid Then
            ' Mostrar pantalla de Login
            Using loginScreen As New LoginScreen
                If loginScreen.ShowDialog() <> DialogResult.OK Then Return
            End Using
        End If

        ' Mostrar Splash inmediatamente después de completar los datos de sesión
        Dim warningMessages As SplashScreen = New SplashScreen
        warningMessages.TopMost = True
        warningMessages.Show()
        warningMessages.Refresh()
        Application.DoEvents()

        ' 3. Cargar Carpetas y Owner
        SetThisUserFolders()

        ' 4. Lanzar la App FINAL
        Dim MainDlg As MdiMain = MdiMain
        AddHandler MainDlg.InicioCompleto, Sub()
                                               warningMessages.Close()
                                               warningMessages.Dispose()
                                           End Sub

        Application.Run(MainDlg)
    End Sub

    ' ── Cada vez que la aplicación queda inactiva, revisa las ventanas abiertas
    '    y reasigna el icono si Infragistics (o cualquier cosa) lo cambió.
    Private Sub ActualizarIconos(ByVal sender As Object, ByVal e As EventArgs)

        If IconoSP27 Is Nothing Then
            IconoSP27 = Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        End If

        For Each frm As Form In Application.OpenForms
            If Not Object.ReferenceEquals(frm.Icon, IconoSP27) Then
                frm.Icon = IconoSP27
            End If
        Next

    End Sub

    Private Function ValidarUsuarioSinPassword_Main(ByVal username As String, ByRef roleFromDb As String) As Boolean
        Try
            Using cn As New MySqlConnection(Database.GetMariaConStringSecurity)
                cn.Open()
                Dim sqlCommand As String = "SELECT role, active, owner_admin, is_demo FROM dratavio_users WHERE tenant_key=@t AND username=@u LIMIT 1;"
                Using cmd As New MySqlCommand(sqlCommand, cn)
                    cmd.Parameters.AddWithValue("@t", Database.SessionTenant)
                    cmd.Parameters.AddWithValue("@u", username)
                    Using reader = cmd.ExecuteReader()
                        If reader.Read() Then
                            Dim userActive As Integer = CInt(reader("active"))

                            If userActive = 0 Then Return False ' Inactivo, no autorizado

                            roleFromDb = If(IsDBNull(reader("role")), "", reader("role").ToString())

                            If Not IsDBNull(reader("owner_admin")) Then
                                Database.SessionOwner = reader("owner_admin").ToString()
                            Else
                                Database.SessionOwner = username
                            End If

                            Dim isDemoInt As Integer = 0
                            If Not IsDBNull(reader("is_demo")) Then
                                isDemoInt = Convert.ToInt32(reader("is_demo"))
                            End If
                            Variables.SessionIsDemo = (isDemoInt = 1)

                            Return True
                        End If
                    End Using
                End Using
            End Using
            Return False
        Catch
            Return False
        End Try
    End Function

    Private Sub MarcarSesionActiva(ByVal username As String)
        Try
            Using cn As New MySqlConnection(Database.GetMariaConStringSecurity)
                cn.Open()
                Dim sql As String = "UPDATE dratavio_users SET is_logged=1, last_seen=NOW() WHERE tenant_key=@t AND username=@u;"
                Using cmd As New MySqlCommand(sql, cn)
                    cmd.Parameters.AddWithValue("@t", Database.SessionTenant)
                    cmd.Parameters.AddWithValue("@u", username)
                    cmd.ExecuteNonQuery()
                End Using
            End Using
        Catch
            ' Error silencioso; no interrumpe el inicio de sesión del usuario
        End Try
    End Sub

    Public Function EsSesionRemota() As Boolean
        Dim sessionName As String = Environment.GetEnvironmentVariable("SESSIONNAME")
        If String.IsNullOrEmpty(sessionName) Then
            Return False
        End If
        sessionName = sessionName.ToUpperInvariant()
        If sessionName.Contains("RDP") OrElse sessionName.Contains("ICA") Then
            Return True
        Else
            Return False
        End If
    End Function


    Private Sub SetThisUserFolders()

        Dim tenant As String = LoginScreen.TenantActual
        Dim user As String = LoginScreen.UsuarioActual

        ' Seguridad: Si por alguna razón no hay tenant o user, no intentamos crear nada.
        If String.IsNullOrWhiteSpace(tenant) OrElse String.IsNullOrWhiteSpace(user) Then
            Return
        End If

        Database.SessionTenant = tenant
        Database.SessionUser = user
        If String.IsNullOrWhiteSpace(Database.SessionOwner) Then
            Database.SessionOwner = user
        End If

        Dim baseDir As String = Path.Combine(
            Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData),
            "ZenvoRio", "ServiciosPrestados2027",
            tenant,
            "owners",
            Database.SessionOwner
        )

        If Not Directory.Exists(baseDir) Then Directory.CreateDirectory(baseDir)

    End Sub

    ''' <summary>
    ''' Consulta el servidor de actualizaciones para verificar la última versión disponible.
    ''' Si hay una versión más nueva, descarga el instalador del parche y lo ejecuta.
    ''' </summary>
    Private Function CheckForUpdates() As Boolean
        Dim baseUrl As String = My.Settings.ServidorActualizaciones
        Try
            ' Descargar y parsear version.txt (formato: versionDotted|versionCodeInt|fecha)
            Dim remoteRaw As String
            ' Forzar TLS 1.2 para las conexiones del cliente .NET 4.x
            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
            Using wc As New WebClient()
                remoteRaw = wc.DownloadString(baseUrl & "version.txt")
            End Using

            If String.IsNullOrWhiteSpace(remoteRaw) Then Return False

            Dim parts = remoteRaw.Trim().Split("|"c)
            Dim remoteVersion As New Version(parts(0).Trim())

            Dim localVersion As New Version(Application.ProductVersion)
            If remoteVersion <= localVersion Then Return False

            ' Hay parche nuevo → descargar el instalador
            Dim patchesDir As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Patches")
            Dim patchPath As String = Path.Combine(patchesDir, "sppr2027update.exe")

            Directory.CreateDirectory(patchesDir)

            Dim tempDownloadPath As String = patchPath & ".tmp"
            If File.Exists(tempDownloadPath) Then File.Delete(tempDownloadPath)
            Using wc As New WebClient()
                wc.DownloadFile(baseUrl & "sppr2027update.exe", tempDownloadPath)
            End Using

            If File.Exists(patchPath) Then File.Delete(patchPath)
            File.Move(tempDownloadPath, patchPath)

            Process.Start(New ProcessStartInfo(patchPath) With {.UseShellExecute = True})
            Return True

        Catch ex As Exception
            ' Error silencioso — no bloquea el login
            Return False
        End Try
    End Function

    Private Function ExtractJsonValue(ByVal json As String, ByVal key As String) As String
        Dim searchKey As String = """" & key & """:"""
        Dim startIndex As Integer = json.IndexOf(searchKey, StringComparison.OrdinalIgnoreCase)
        If startIndex < 0 Then Return ""
        startIndex += searchKey.Length
        Dim endIndex As Integer = json.IndexOf("""", startIndex)
        If endIndex < 0 Then Return ""
        Return json.Substring(startIndex, endIndex - startIndex).Replace("\/", "/")
    End Function

End Module
