Imports MySqlConnector

''' <summary>
''' Pantalla de entrada. Valida el usuario y la contraseña contra sp_admin.sp_users del tenant que
''' fija Sub_Main (Database.SessionTenant). Al entrar deja la sesión en los valores Shared (se leen
''' después de cerrar y desechar esta forma), en Database.Session*, registra el token de la
''' sesión en sp_login_tokens y marca la sesión en dratavio_users. Con "Recordarme" guarda el
''' usuario y el token en My.Settings para que el próximo inicio salte esta pantalla.
''' </summary>
Public Class LoginScreen

    ' Son los mismos valores que Database.SessionTenant/SessionUser (Sub_Main.SetThisUserFolders
    ' copia unos en otros), así también los tienen los inicios que no pasan por esta pantalla.
    Public Shared Property TenantActual As String
        Get
            Return Database.SessionTenant
        End Get
        Set(value As String)
            Database.SessionTenant = value
        End Set
    End Property
    Public Shared Property UsuarioActual As String
        Get
            Return Database.SessionUser
        End Get
        Set(value As String)
            Database.SessionUser = value
        End Set
    End Property
    ''' <summary>Token de 64 caracteres hexadecimales que acompaña las compras y migraciones.</summary>
    Public Shared Property TokenLoginCompra As String

    ' Días de vigencia del token guardado con "Recordarme"
    Private Const DiasToken As Integer = 30

    Private Sub btnEntrar_Click(sender As Object, e As EventArgs) Handles btnEntrar.Click
        Dim usuario As String = tbUsuario.Text.Trim()
        Dim pwd As String = tbContrasena.Text

        If usuario = "" OrElse pwd = "" Then
            Variables.MsgId = "ContrasenaInvalida"
            ErrMsgDialog.ShowDialog()
            Exit Sub
        End If

        Dim tenant As String = Database.SessionTenant
        Dim role As String = ""
        Dim hash As String = ""
        Dim activo As Boolean = False
        Dim encontrado As Boolean = False

        Try
            Using cn As New MySqlConnection(Database.GetMariaConStringSecurity())
                cn.Open()
                Dim sqlUser As String = "SELECT username, active, role, password_hash FROM sp_admin.sp_users WHERE tenant_key=@t AND username=@u LIMIT 1;"
                Using cmd As New MySqlCommand(sqlUser, cn)
                    cmd.Parameters.AddWithValue("@t", tenant)
                    cmd.Parameters.AddWithValue("@u", usuario)
                    Using r = cmd.ExecuteReader()
                        If r.Read() Then
                            encontrado = True
                            usuario = r("username").ToString()
                            activo = Not IsDBNull(r("active")) AndAlso Convert.ToBoolean(r("active"))
                            role = If(IsDBNull(r("role")), "", r("role").ToString())
                            hash = If(IsDBNull(r("password_hash")), "", r("password_hash").ToString())
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Exception
            DratavioErrorMsg.Show("No se pudo verificar el usuario: " & ex.Message, MsgBoxStyle.Critical, "Atención")
            Exit Sub
        End Try

        ' Una contraseña equivocada, un usuario que no existe o un hash dañado se tratan igual.
        Dim pwdOk As Boolean = False
        If encontrado AndAlso hash <> "" Then
            Try
                pwdOk = FilesDef.VerifyPassword(pwd, hash)
            Catch
                pwdOk = False
            End Try
        End If
        If Not pwdOk Then
            Variables.MsgId = "ContrasenaInvalida"
            ErrMsgDialog.ShowDialog()
            tbContrasena.Text = ""
            tbContrasena.Focus()
            Exit Sub
        End If

        If Not activo Then
            DratavioErrorMsg.Show("Este usuario está inactivo. Comuníquese con el administrador.", MsgBoxStyle.Exclamation, "Atención")
            Exit Sub
        End If

        Try
            IniciarSesion(tenant, usuario, role)
        Catch ex As Exception
            DratavioErrorMsg.Show("No se pudo iniciar la sesión: " & ex.Message, MsgBoxStyle.Critical, "Atención")
            Exit Sub
        End Try

        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Deja la sesión como la dejan los otros caminos de Sub_Main (SessionUser, SessionOwner,
    ''' SessionRole, demo), registra el token y marca la sesión activa.
    ''' </summary>
    Private Sub IniciarSesion(tenant As String, usuario As String, role As String)
        Dim token As String = NuevoToken()
        Dim expira As DateTime = DateTime.UtcNow.AddDays(DiasToken)

        Database.SessionUser = usuario
        Database.SessionOwner = usuario
        If String.IsNullOrWhiteSpace(role) OrElse role.Equals("None", StringComparison.OrdinalIgnoreCase) Then
            Database.SessionRole = Database.UserRole.user
        Else
            Database.SessionRole = CType([Enum].Parse(GetType(Database.UserRole), role, True), Database.UserRole)
        End If

        Using cn As New MySqlConnection(Database.GetMariaConStringSecurity())
            cn.Open()

            Using cmd As New MySqlCommand("SELECT owner_admin, is_demo FROM dratavio_users WHERE tenant_key=@t AND username=@u LIMIT 1;", cn)
                cmd.Parameters.AddWithValue("@t", tenant)
                cmd.Parameters.AddWithValue("@u", usuario)
                Using r = cmd.ExecuteReader()
                    If r.Read() Then
                        If Not IsDBNull(r("owner_admin")) Then Database.SessionOwner = r("owner_admin").ToString()
                        Variables.SessionIsDemo = Not IsDBNull(r("is_demo")) AndAlso Convert.ToInt32(r("is_demo")) = 1
                    End If
                End Using
            End Using

            Dim sqlTok As String = "INSERT INTO sp_admin.sp_login_tokens (tenant_key, username, token, created_at) " &
                                   "VALUES (@t, @u, @tok, UTC_TIMESTAMP());"
            Using cmd As New MySqlCommand(sqlTok, cn)
                cmd.Parameters.AddWithValue("@t", tenant)
                cmd.Parameters.AddWithValue("@u", usuario)
                cmd.Parameters.AddWithValue("@tok", token)
                cmd.ExecuteNonQuery()
            End Using

            ' Igual que Sub_Main.MarcarSesionActiva (privada de ese módulo)
            Using cmd As New MySqlCommand("UPDATE dratavio_users SET is_logged=1, last_seen=NOW() WHERE tenant_key=@t AND username=@u;", cn)
                cmd.Parameters.AddWithValue("@t", tenant)
                cmd.Parameters.AddWithValue("@u", usuario)
                cmd.ExecuteNonQuery()
            End Using
        End Using

        TenantActual = tenant
        UsuarioActual = usuario
        TokenLoginCompra = token

        If ckRecordarme.Checked Then
            My.Settings.RememberMe = True
            My.Settings.TokenUser = usuario
            My.Settings.Token = token
            My.Settings.TokenExpires = expira
            My.Settings.Save()
        End If
    End Sub

    ''' <summary>32 bytes aleatorios en 64 caracteres hexadecimales en minúscula.</summary>
    Private Shared Function NuevoToken() As String
        Dim bytes(31) As Byte
        Using rng As System.Security.Cryptography.RandomNumberGenerator = System.Security.Cryptography.RandomNumberGenerator.Create()
            rng.GetBytes(bytes)
        End Using
        Return BitConverter.ToString(bytes).Replace("-", "").ToLowerInvariant()
    End Function

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
