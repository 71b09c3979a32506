Imports MySqlConnector

''' <summary>
''' Selector de compañías ("Abrir Compañía"). Lista las compañías activas del tenant que el usuario
''' puede abrir, con las mismas reglas que SetUpOpeningForms: un administrador ve todas las del
''' tenant, un usuario sólo las que tiene activas en sp_user_companies; el usuario de soporte ve
''' también las de otros clientes (al abrirlas recibe una copia de diagnóstico). Con
''' MostrarTodasLasCompanias en False se omite la compañía que ya está abierta. La escogida se
''' devuelve sólo en Variables.FileToOpen, con DialogResult.OK.
''' </summary>
Public Class OpenCustomer

    Public Property MostrarTodasLasCompanias As Boolean = True

    Private Sub OpenCustomer_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim tabla As New DataTable()
        Try
            tabla = CompaniasDelUsuario(MostrarTodasLasCompanias, True)
        Catch
            Variables.MsgId = "CompNoSePudoAbrir"
            ErrMsgDialog.ShowDialog()
        End Try

        lbCompanias.DisplayMember = "display_name"
        lbCompanias.ValueMember = "db_name"
        lbCompanias.DataSource = tabla
    End Sub

    ''' <summary>
    ''' Compañías activas (db_name, display_name) que el usuario de LoginScreen puede abrir. Con
    ''' todas en False se omite Variables.CompanyInUse; con otrosClientes el usuario de soporte ve
    ''' las de todos los clientes. frmRestoreABS usa la misma lista.
    ''' </summary>
    Friend Shared Function CompaniasDelUsuario(todas As Boolean, otrosClientes As Boolean) As DataTable
        Dim tabla As New DataTable()
        Dim esSoporte As Boolean = otrosClientes AndAlso
            String.Equals(LoginScreen.UsuarioActual, "UsrSoporte", StringComparison.OrdinalIgnoreCase) AndAlso
            String.Equals(LoginScreen.TenantActual, "sp_license_170", StringComparison.OrdinalIgnoreCase)

        Dim sql As String
        If esSoporte Then
            sql = "SELECT c.db_name, IF(c.tenant_key=@t, c.display_name, CONCAT(c.display_name, ' (', c.tenant_key, ')')) AS display_name " &
                  "FROM sp_admin.sp_companies c WHERE c.active=1 AND (@todas=1 OR c.db_name<>@db) ORDER BY c.tenant_key<>@t, display_name"
        Else
            sql = "SELECT c.db_name, c.display_name FROM sp_admin.sp_companies c " &
                  "JOIN sp_admin.sp_users u ON u.tenant_key=c.tenant_key " &
                  "WHERE u.tenant_key=@t AND u.username=@u AND u.active=1 AND c.active=1 " &
                  "AND (LOWER(u.role)='admin' OR EXISTS " &
                  "(SELECT 1 FROM sp_admin.sp_user_companies uc WHERE uc.tenant_key=u.tenant_key AND uc.user_id=u.id AND uc.company_id=c.id AND uc.active=1)) " &
                  "AND (@todas=1 OR c.db_name<>@db) ORDER BY c.display_name"
        End If

        Using cn As New MySqlConnection(Database.GetMariaConStringSecurity())
            cn.Open()
            Using cmd As New MySqlCommand(sql, cn)
                cmd.Parameters.AddWithValue("@t", If(LoginScreen.TenantActual, ""))
                cmd.Parameters.AddWithValue("@u", If(LoginScreen.UsuarioActual, ""))
                cmd.Parameters.AddWithValue("@todas", If(todas, 1, 0))
                cmd.Parameters.AddWithValue("@db", If(Variables.CompanyInUse, "").Trim())
                Using da As New MySqlDataAdapter(cmd)
                    da.Fill(tabla)
                End Using
            End Using
        End Using
        Return tabla
    End Function

    Private Sub OpenCustomer_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        If lbCompanias.Items.Count = 0 Then
            Variables.MsgId = "NoHayCompanias"
            ErrMsgDialog.ShowDialog()
            Me.DialogResult = DialogResult.Cancel
            Me.Close()
        End If
    End Sub

    Private Sub btnAbrir_Click(sender As Object, e As EventArgs) Handles btnAbrir.Click
        If lbCompanias.SelectedIndex < 0 Then Exit Sub
        Dim db As String = CStr(lbCompanias.SelectedValue)

        ' La compañía está registrada pero su base de datos ya no está en el servidor
        If Not FilesDef.MariaDbExists(db) Then
            Variables.MsgId = "MruNoExiste"
            ErrMsgDialog.ShowDialog()
            Exit Sub
        End If

        Variables.FileToOpen = db
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub lbCompanias_DoubleClick(sender As Object, e As EventArgs) Handles lbCompanias.DoubleClick
        btnAbrir.PerformClick()
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
