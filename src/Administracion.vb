''' <summary>
''' Lets the tenant's administrator list, create, edit and delete the role 'user' accounts of the
''' current tenant in sp_admin, each with a full name, password hash, active flag, three
''' account-wide permissions and a set of companies. Selecting a name in ListBox1 fills the form
''' through ListBox1_SelectedIndexChanged and puts the screen in edit mode. Typing a new user name
''' clears that selection and returns the screen to create mode, and SyncCreateOrEditState labels
''' and enables ub02 from the mode and the free slots in tbMUser. ProcessCreationOrEdit and
''' EliminarUsuario each recheck the administrator inside one transaction, then write the user and
''' revoke open login tokens; on save, GuardarCompaniasUsuario also rewrites the company links. The
''' per-company quarterly permission lives in PermisosPlanillas, keyed by position in clbCompanias,
''' and is edited through ck02 for whichever checked company is selected.
''' </summary>
Public Class Administracion

#Region "Inicializaciones de la pantalla"

    ''' <summary>
    ''' True only while ListBox1_SelectedIndexChanged is filling the form, so that
    ''' tbUserName_TextChanged does not treat the programmatic name as typing and clear the list
    ''' selection that caused it.
    ''' </summary>
    Private IsLoadingFromList As Boolean = False

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ' Llamar al comando de ReSzie para que atrape el tamaño de TODA la pantalla.
        Me.ReSize1.HostContainer = Me
    End Sub

    ''' <summary>
    ''' Runs after Load has finished, so the slot counts and the ub02 state are computed again once
    ''' every control has its final value.
    ''' </summary>
    Private Sub Administracion_Shown(sender As System.Object, e As System.EventArgs) Handles Me.Shown

        ' Después de que el formulario fue completamente creado y se está desplegando
        ' en pantalla, actualizamos las ranuras de usuarios disponibles y compañías.
        UpdateUserSlots()
        UpdateCompanySlots()
        SyncCreateOrEditState()

    End Sub

    ''' <summary>
    ''' Refuses the screen to anyone who is not an active admin of the current tenant, then fills
    ''' the user list, the slot counters and the company list, and finally resets the permission
    ''' checkboxes.
    ''' </summary>
    Private Sub Administracion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' FlagStart stays True for the whole load, and ub02_Click ignores clicks while it is set.
        Variables.UseForm = "Administracion"
        Variables.FlagStart = True
        Me.WindowState() = FormWindowState.Maximized

        ' The check needs a row where the logged-in name has role 'admin' and active=1 in this
        ' tenant; a count of 0 rejects the user.
        Using cn As New MySqlConnector.MySqlConnection(Database.GetMariaConStringSecurity())
            cn.Open()
            Dim sqlChk As String = "SELECT COUNT(*) FROM sp_admin.sp_users WHERE tenant_key=@t AND username=@u AND role='admin' AND active=1"
            Using cmdChk As New MySqlConnector.MySqlCommand(sqlChk, cn)
                cmdChk.Parameters.AddWithValue("@t", LoginScreen.TenantActual)
                cmdChk.Parameters.AddWithValue("@u", LoginScreen.UsuarioActual)
                If Convert.ToInt32(cmdChk.ExecuteScalar()) = 0 Then
                    DratavioErrorMsg.Show("Solamente el administrador puede administrar usuarios.", MsgBoxStyle.Exclamation, "Atención")
                    ' The close is queued with BeginInvoke so that it runs after Load returns, and
                    ' Exit Sub skips all of the loading below.
                    Me.BeginInvoke(New MethodInvoker(Sub() Me.Close()))
                    Exit Sub
                End If
            End Using
        End Using

        ' Poner el nombre del administrador al centro de la pantalla
        lblAdminName.Text() = LoginScreen.UsuarioActual

        ' LoadUsuarios itself ends by calling SyncCreateOrEditState, but tbMUser is only up to
        ' date after UpdateUserSlots, so the state is synchronised again afterwards.
        LoadUsuarios()
        UpdateUserSlots()
        UpdateCompanySlots()
        SyncCreateOrEditState()

        ' Cargar las compañías que el cliente aceptó
        LoadCompanias()

        ' Dejar el focus donde se pueda brincar al otro input más rápido.
        tbUserName.Focus()

        ' All four permission boxes start unchecked and enabled for a new user; ck02 is disabled
        ' again as soon as a user or the clear button resets the companies.
        ck02.Checked = False
        ck02.Enabled = True
        ck03.Checked = False
        ck03.Enabled = True
        ck04.Checked = False
        ck04.Enabled = True
        ck05.Checked = False
        ck05.Enabled = True

        Variables.FlagStart = False

    End Sub

#End Region

#Region "Header de la pantalla"

    ''' <summary>
    ''' Fills ListBox1 with every role 'user' name of the tenant, active or not, in username order;
    ''' the admin never appears here.
    ''' </summary>
    Private Sub LoadUsuarios()

        ListBox1.Items.Clear()
        Using cnMaria As New MySqlConnector.MySqlConnection(Database.GetMariaConStringSecurity())

            cnMaria.Open()

            Dim sql As String =
                "SELECT username FROM sp_admin.sp_users " &
                "WHERE tenant_key=@tenant AND role='user' " &
                "ORDER BY username"

            Using cmd As New MySqlConnector.MySqlCommand(sql, cnMaria)
                cmd.Parameters.AddWithValue("@tenant", LoginScreen.TenantActual)

                Using dr As MySqlConnector.MySqlDataReader = cmd.ExecuteReader()
                    Do While dr.Read()
                        ' Add the column data to list box
                        ListBox1.Items.Add(dr("username").ToString())
                    Loop
                End Using

            End Using

        End Using
        ' With no users, a placeholder line is added and the list is disabled. Every edit test
        ' checks ListBox1.Enabled so that the placeholder is never taken as a real user name.
        If ListBox1.Items.Count = 0 Then
            ListBox1.Items.Add("No existen usuarios aún")
            ListBox1.Enabled = False
        Else
            ListBox1.Enabled = True
        End If

        SyncCreateOrEditState()

    End Sub

    ''' <summary>
    ''' Shows in tbMUser how many more active users the licence allows. For example, max_users 5
    ''' with 2 active users gives 5 - 1 - 2 = 2. With no active tenant row, maxUsers stays 0 and
    ''' Math.Max clamps the result to 0.
    ''' </summary>
    Private Sub UpdateUserSlots()
        ' Considerar que el admin ocupa una ranura fija del licencia; por eso restamos 1 al max y solo contamos users activos.
        Dim maxUsers As Integer = 0
        Dim activeUsers As Integer = 0
        Using cnMaria As New MySqlConnector.MySqlConnection(Database.GetMariaConStringSecurity())
            cnMaria.Open()
            Using cmd As New MySqlConnector.MySqlCommand("SELECT max_users FROM sp_admin.sp_tenants WHERE tenant_key=@tenant AND active=1 LIMIT 1", cnMaria)
                cmd.Parameters.AddWithValue("@tenant", LoginScreen.TenantActual)
                Dim obj = cmd.ExecuteScalar()
                If obj IsNot Nothing AndAlso Not IsDBNull(obj) Then maxUsers = Convert.ToInt32(obj)
            End Using
            ' Only active users count against the limit, so inactive accounts keep their rows
            ' without using a slot.
            Using cmd As New MySqlConnector.MySqlCommand("SELECT COUNT(*) FROM sp_admin.sp_users WHERE tenant_key=@tenant AND role='user' AND active=1", cnMaria)
                cmd.Parameters.AddWithValue("@tenant", LoginScreen.TenantActual)
                activeUsers = Convert.ToInt32(cmd.ExecuteScalar())
            End Using
        End Using
        tbMUser.Text = Math.Max(0, maxUsers - 1 - activeUsers).ToString()
    End Sub

    ''' <summary>
    ''' Shows in tbCompDisp how many more active companies the tenant may have. It falls back to 10
    ''' when the tenant row is missing or max_companies is NULL, and it clamps at 0: for example, 12
    ''' allowed with 15 active shows 0.
    ''' </summary>
    Private Sub UpdateCompanySlots()
        Dim maxComp As Integer = 10
        Dim activeComp As Integer = 0
        Using cnMaria As New MySqlConnector.MySqlConnection(Database.GetMariaConStringSecurity())
            cnMaria.Open()
            Using cmd As New MySqlConnector.MySqlCommand("SELECT max_companies FROM sp_admin.sp_tenants WHERE tenant_key=@t AND active=1", cnMaria)
                cmd.Parameters.AddWithValue("@t", LoginScreen.TenantActual)
                Dim obj = cmd.ExecuteScalar()
                If obj IsNot Nothing AndAlso Not IsDBNull(obj) Then maxComp = Convert.ToInt32(obj)
            End Using
            Using cmd As New MySqlConnector.MySqlCommand("SELECT COUNT(*) FROM sp_admin.sp_companies WHERE tenant_key=@t AND active=1", cnMaria)
                cmd.Parameters.AddWithValue("@t", LoginScreen.TenantActual)
                activeComp = Convert.ToInt32(cmd.ExecuteScalar())
            End Using
        End Using
        tbCompDisp.Text = Math.Max(0, maxComp - activeComp).ToString()
    End Sub

    ''' <summary>
    ''' Rebuilds clbCompanias from the tenant's active companies with every item unchecked.
    ''' Positions in this list are the keys used by PermisosPlanillas, so order matters
    ''' (display_name).
    ''' </summary>
    Private Sub LoadCompanias()

        ' Cargar en el listado todas las compañías que el cliente acepta y que todavía siguen vigentes.
        clbCompanias.Items.Clear()

        Using cnMaria As New MySqlConnector.MySqlConnection(Database.GetMariaConStringSecurity())

            cnMaria.Open()

            Dim sql As String =
                "SELECT display_name " &
                "FROM sp_admin.sp_companies " &
                "WHERE tenant_key=@t AND active=1 " &
                "ORDER BY display_name"

            Using cmd As New MySqlConnector.MySqlCommand(sql, cnMaria)
                cmd.Parameters.AddWithValue("@t", LoginScreen.TenantActual)

                Using dr As MySqlConnector.MySqlDataReader = cmd.ExecuteReader()
                    Do While dr.Read()
                        Dim item As String = dr("display_name").ToString()
                        ' Agregar con estado UNCHECKED
                        clbCompanias.Items.Add(item, False)
                    Loop
                End Using

            End Using

        End Using

    End Sub

    ''' <summary>
    ''' Checks in clbCompanias the companies linked to the given user and loads their quarterly
    ''' permission. Links are matched by display name, and only active links to active companies
    ''' count.
    ''' </summary>
    Private Sub LoadUserCompanias(ByVal usuario As String)

        Dim sql As String =
            "SELECT c.display_name,uc.perm_trimestrales " &
            "FROM sp_admin.sp_user_companies uc " &
            "INNER JOIN sp_admin.sp_companies c " &
            "ON c.id=uc.company_id AND c.tenant_key=uc.tenant_key " &
            "INNER JOIN sp_admin.sp_users u " &
            "ON u.id=uc.user_id AND u.tenant_key=uc.tenant_key " &
            "WHERE uc.tenant_key=@t " &
            "AND u.username=@u " &
            "AND uc.active=1 AND c.active=1"

        ' The dictionary is case-insensitive, so a display name that differs only in case from a
        ' list item still marks that item as checked.
        Dim companias As New Dictionary(Of String, Boolean)(StringComparer.OrdinalIgnoreCase)

        Using cn As New MySqlConnector.MySqlConnection(Database.GetMariaConStringSecurity())
            cn.Open()

            Using cmd As New MySqlConnector.MySqlCommand(sql, cn)
                cmd.Parameters.AddWithValue("@t", LoginScreen.TenantActual)
                cmd.Parameters.AddWithValue("@u", usuario)

                Using dr As MySqlConnector.MySqlDataReader = cmd.ExecuteReader()
                    Do While dr.Read()
                        companias(dr("display_name").ToString()) = Convert.ToBoolean(dr("perm_trimestrales"))
                    Loop
                End Using
            End Using
        End Using

        ' PermisosPlanillas is rebuilt from scratch because its keys are list positions. Each
        ' checked position receives the stored perm_trimestrales value.
        clbCompanias.ClearSelected()
        PermisosPlanillas.Clear()

        For i As Integer = 0 To clbCompanias.Items.Count - 1
            Dim nombre As String = clbCompanias.Items(i).ToString()
            clbCompanias.SetItemChecked(i, companias.ContainsKey(nombre))
            If companias.ContainsKey(nombre) Then
                PermisosPlanillas(i) = companias(nombre)
            End If
        Next

        ' ck02 stays disabled until a checked company is selected, because its value always refers
        ' to the selected company.
        ck02.Checked = False
        ck02.Enabled = False
    End Sub

    ''' <summary>
    ''' Replaces the user's company links inside the caller's transaction. It first sets every link
    ''' inactive with no permission, then reactivates or inserts one link per checked company. For
    ''' example, with links A and B and now B and C checked, A stays inactive, B is reactivated with
    ''' its new permission and C is inserted.
    ''' </summary>
    Private Sub GuardarCompaniasUsuario(cn As MySqlConnector.MySqlConnection,
                                        tx As MySqlConnector.MySqlTransaction,
                                        userId As Integer,
                                        tenant As String)

        Dim sql As String =
        "UPDATE sp_admin.sp_user_companies " &
        "SET active=0,perm_trimestrales=0 " &
        "WHERE tenant_key=@t AND user_id=@u"

        Using cmd As New MySqlConnector.MySqlCommand(sql, cn, tx)
            cmd.Parameters.AddWithValue("@t", tenant)
            cmd.Parameters.AddWithValue("@u", userId)
            cmd.ExecuteNonQuery()
        End Using

        For i As Integer = 0 To clbCompanias.Items.Count - 1

            ' Unchecked companies keep the active=0 state set by the UPDATE above.
            If Not clbCompanias.GetItemChecked(i) Then Continue For

            Dim companyName As String = clbCompanias.Items(i).ToString()

            ' Buscar id compañía
            sql =
        "SELECT id FROM sp_admin.sp_companies " &
        "WHERE tenant_key=@t AND display_name=@n AND active=1"

            Dim companyId As Integer
            Using cmd As New MySqlConnector.MySqlCommand(sql, cn, tx)
                cmd.Parameters.AddWithValue("@t", tenant)
                cmd.Parameters.AddWithValue("@n", companyName)

                Using dr As MySqlConnector.MySqlDataReader = cmd.ExecuteReader()
                    ' A name with no active company, or with more than one, throws. The exception
                    ' leaves the transaction before Commit, so none of the user's changes are
                    ' committed.
                    If Not dr.Read() Then
                        Throw New Exception("No existe la compañía: " & companyName)
                    End If
                    companyId = Convert.ToInt32(dr("id"))
                    If dr.Read() Then
                        Throw New Exception("Hay compañías con el mismo nombre: " & companyName)
                    End If
                End Using
            End Using

            ' The permission is read from the list position; a checked company that was never
            ' given a value in PermisosPlanillas is stored as 0.
            Dim perm As Integer = If(PermisosPlanillas.ContainsKey(i) AndAlso PermisosPlanillas(i), 1, 0)
            ' INSERT ... ON DUPLICATE KEY UPDATE reactiva la fila existente (active=0 → active=1) sin violar el índice único.
            sql =
                "INSERT INTO sp_admin.sp_user_companies " &
                "(tenant_key,user_id,company_id,active,perm_trimestrales) " &
                "VALUES (@t,@u,@c,1,@p) " &
                "ON DUPLICATE KEY UPDATE active=1,perm_trimestrales=VALUES(perm_trimestrales)"

            Using cmd As New MySqlConnector.MySqlCommand(sql, cn, tx)
                cmd.Parameters.AddWithValue("@t", tenant)
                cmd.Parameters.AddWithValue("@u", userId)
                cmd.Parameters.AddWithValue("@c", companyId)
                cmd.Parameters.AddWithValue("@p", perm)
                cmd.ExecuteNonQuery()
            End Using

        Next

    End Sub

#End Region

#Region "Pantalla datos del USER"

    ''' <summary>
    ''' Validates the form, then creates a user when nothing is selected in ListBox1, or updates the
    ''' selected user. Everything is written in one transaction, and any exception is shown to the
    ''' administrator as a message.
    ''' </summary>
    Private Sub ProcessCreationOrEdit()

        Dim usuario As String = tbUserName.Text.Trim()
        Dim nombre As String = tbFullName.Text.Trim()
        Dim pwd As String = tbContrasena.Text
        Dim confirmar As String = tbConfirmar.Text
        Dim tenant As String = LoginScreen.TenantActual

        ' The first checked company in list order becomes compsel. It is required and is stored as
        ' last_company_id on the user row.
        Dim compsel As String = ""

        For i As Integer = 0 To clbCompanias.Items.Count - 1
            If clbCompanias.GetItemChecked(i) Then
                compsel = clbCompanias.Items(i).ToString()
                Exit For
            End If
        Next

        If usuario = "" Then
            DratavioErrorMsg.Show("Falta el nombre del usuario.", MsgBoxStyle.Exclamation, "Atención")
            Exit Sub
        End If

        If nombre = "" Then
            DratavioErrorMsg.Show("Falta el nombre completo.", MsgBoxStyle.Exclamation, "Atención")
            Exit Sub
        End If

        ' Edit mode means a real, enabled list entry is selected; with the placeholder shown, the
        ' screen is always in create mode.
        Dim isEdit As Boolean = ListBox1.Enabled AndAlso ListBox1.SelectedItem IsNot Nothing

        ' The password is validated on every creation, on an edit where a new password is typed,
        ' and whenever the confirmation is filled. Only an edit with both boxes empty skips it and
        ' keeps the stored hash. For example, creating with "abc" fails, because 3 characters is
        ' under 4.
        If Not (isEdit AndAlso pwd = "") OrElse confirmar <> "" Then
            If pwd.Length < 4 OrElse pwd <> confirmar Then
                DratavioErrorMsg.Show("Verifique la contraseña y su confirmación.", MsgBoxStyle.Exclamation, "Atención")
                Exit Sub
            End If
        End If

        If compsel = "" Then
            DratavioErrorMsg.Show("Seleccione al menos una compañía.", MsgBoxStyle.Exclamation, "Atención")
            Exit Sub
        End If

        If String.IsNullOrWhiteSpace(tenant) Then
            DratavioErrorMsg.Show("No se ha identificado el cliente.", MsgBoxStyle.Critical, "Atención")
            Exit Sub
        End If

        ' No permitir crear un usuario con el nombre del ADMIN
        If usuario.Equals(LoginScreen.UsuarioActual, StringComparison.OrdinalIgnoreCase) Then
            DratavioErrorMsg.Show("No puede utilizar el nombre del administrador.", MsgBoxStyle.Exclamation, "Atención")
            Exit Sub
        End If

        ' In edit mode the typed name must match the selected entry, ignoring case, because the
        ' row is found by username.
        If isEdit AndAlso Not usuario.Equals(ListBox1.SelectedItem.ToString(), StringComparison.OrdinalIgnoreCase) Then
            DratavioErrorMsg.Show("No se puede cambiar el nombre de un usuario existente.", MsgBoxStyle.Exclamation, "Atención")
            Exit Sub
        End If

        Try
            Using cn As New MySqlConnector.MySqlConnection(Database.GetMariaConStringSecurity())
                cn.Open()

                ' The administrator is checked again inside the transaction, so the write only
                ' happens if the logged-in name is still an active admin when the save runs.
                Using tx As MySqlConnector.MySqlTransaction = cn.BeginTransaction()

                    ' REVISA ADMIN por cuestiones de seguridad.
                    Dim sqlAdmin As String = "SELECT COUNT(*) FROM sp_admin.sp_users " &
                                             "WHERE tenant_key=@t AND username=@u AND role='admin' AND active=1"
                    Using cmdAdmin As New MySqlConnector.MySqlCommand(sqlAdmin, cn, tx)
                        cmdAdmin.Parameters.AddWithValue("@t", tenant)
                        cmdAdmin.Parameters.AddWithValue("@u", LoginScreen.UsuarioActual)
                        If Convert.ToInt32(cmdAdmin.ExecuteScalar()) = 0 Then
                            Throw New UnauthorizedAccessException("No autorizado.")
                        End If
                    End Using

                    Dim maxUsers As Integer = 0
                    Dim activos As Integer = 0

                    ' FOR UPDATE locks the tenant row until commit or rollback, so two saves at
                    ' the same time take turns for the count and limit check below. A missing or
                    ' inactive tenant returns Nothing and stops the save.
                    Using cmd As New MySqlConnector.MySqlCommand(
                     "SELECT max_users FROM sp_admin.sp_tenants WHERE tenant_key=@t AND active=1 FOR UPDATE",
                     cn, tx)

                        cmd.Parameters.AddWithValue("@t", tenant)
                        Dim obj = cmd.ExecuteScalar()
                        If obj Is Nothing Then Throw New Exception("El cliente no existe o está inactivo.")
                        maxUsers = Convert.ToInt32(obj)

                    End Using

                    Using cmd As New MySqlConnector.MySqlCommand(
                     "SELECT COUNT(*) FROM sp_admin.sp_users WHERE tenant_key=@t AND role='user' AND active=1",
                     cn, tx)

                        cmd.Parameters.AddWithValue("@t", tenant)
                        activos = Convert.ToInt32(cmd.ExecuteScalar())

                    End Using

                    Dim companyId As Integer

                    ' The company id is resolved here only for last_company_id;
                    ' GuardarCompaniasUsuario looks up the ids for the link rows again.
                    Using cmd As New MySqlConnector.MySqlCommand(
                        "SELECT id FROM sp_admin.sp_companies " &
                        "WHERE tenant_key=@t AND display_name=@d AND active=1",
                        cn, tx)

                        cmd.Parameters.AddWithValue("@t", tenant)
                        cmd.Parameters.AddWithValue("@d", compsel)

                        Using dr = cmd.ExecuteReader()
                            If Not dr.Read() Then Throw New Exception("La compañía seleccionada no existe.")
                            companyId = Convert.ToInt32(dr("id"))
                            If dr.Read() Then Throw New Exception("Hay compañías con el mismo nombre. Debemos diferenciarlas.")
                        End Using

                    End Using

                    ' userId stays 0 and userActive stays False when the name does not exist yet,
                    ' which is what the two mode checks below rely on.
                    Dim userId As Integer = 0
                    Dim userActive As Boolean = False

                    ' Preguntamos by nombre de usuario.
                    Using cmd As New MySqlConnector.MySqlCommand(
                        "SELECT id,active FROM sp_admin.sp_users " &
                        "WHERE tenant_key=@t AND username=@u AND role='user'",
                        cn, tx)

                        cmd.Parameters.AddWithValue("@t", tenant)
                        cmd.Parameters.AddWithValue("@u", usuario)

                        Using dr = cmd.ExecuteReader()
                            If dr.Read() Then
                                userId = Convert.ToInt32(dr("id"))
                                userActive = Convert.ToBoolean(dr("active"))
                            End If
                        End Using

                    End Using

                    If isEdit AndAlso userId = 0 Then
                        Throw New Exception("El usuario seleccionado no existe.")
                    End If

                    If Not isEdit AndAlso userId <> 0 Then
                        Throw New Exception("Ese nombre de usuario ya existe.")
                    End If

                    ' The limit is checked only when the save would make a user active who is not
                    ' active now (a new active user, or reactivating one). With max_users 5 and 4
                    ' active users, 4 >= 4 blocks the save; editing a user who is already active
                    ' never counts twice.
                    If ck01.Checked AndAlso Not userActive AndAlso activos >= Math.Max(0, maxUsers - 1) Then
                        Throw New Exception("Se alcanzó el límite de usuarios autorizados.")
                    End If

                    If Not isEdit Then

                        ' Only the hash from FilesDef.HashPassword is stored; the plain password from
                        ' the form is not written.
                        Dim hash As String = FilesDef.HashPassword(pwd)

                        Dim sql As String =
                        "INSERT INTO sp_admin.sp_users " &
                        "(tenant_key,username,full_name,password_hash,role,active,last_company_id,perm_companias,perm_backup_restore,perm_w2) " &
                        "VALUES (@t,@u,@f,@p,'user',@a,@c,@pc,@br,@w2)"

                        Using cmd As New MySqlConnector.MySqlCommand(sql, cn, tx)
                            cmd.Parameters.AddWithValue("@t", tenant)
                            cmd.Parameters.AddWithValue("@u", usuario)
                            cmd.Parameters.AddWithValue("@f", nombre)
                            cmd.Parameters.AddWithValue("@p", hash)
                            cmd.Parameters.AddWithValue("@a", If(ck01.Checked, 1, 0))
                            cmd.Parameters.AddWithValue("@c", companyId)
                            cmd.Parameters.AddWithValue("@pc", If(ck03.Checked, 1, 0))
                            cmd.Parameters.AddWithValue("@br", If(ck04.Checked, 1, 0))
                            cmd.Parameters.AddWithValue("@w2", If(ck05.Checked, 1, 0))
                            cmd.ExecuteNonQuery()
                            ' The new auto-increment id is needed so that GuardarCompaniasUsuario
                            ' can link the companies to the row just inserted.
                            userId = Convert.ToInt32(cmd.LastInsertedId)
                        End Using
                    Else

                        Dim sql As String =
                        "UPDATE sp_admin.sp_users " &
                        "SET full_name=@f,active=@a,last_company_id=@c," &
                        "perm_companias=@pc,perm_backup_restore=@br,perm_w2=@w2"

                        ' The password_hash column and its @p parameter are added together, and
                        ' only when a new password was typed.
                        If pwd <> "" Then sql += ",password_hash=@p"

                        sql += " WHERE id=@id AND tenant_key=@t AND role='user'"

                        Using cmd As New MySqlConnector.MySqlCommand(sql, cn, tx)
                            cmd.Parameters.AddWithValue("@f", nombre)
                            If pwd <> "" Then cmd.Parameters.AddWithValue("@p", FilesDef.HashPassword(pwd))
                            cmd.Parameters.AddWithValue("@a", If(ck01.Checked, 1, 0))
                            cmd.Parameters.AddWithValue("@c", companyId)
                            cmd.Parameters.AddWithValue("@pc", If(ck03.Checked, 1, 0))
                            cmd.Parameters.AddWithValue("@br", If(ck04.Checked, 1, 0))
                            cmd.Parameters.AddWithValue("@w2", If(ck05.Checked, 1, 0))
                            cmd.Parameters.AddWithValue("@id", userId)
                            cmd.Parameters.AddWithValue("@t", tenant)
                            cmd.ExecuteNonQuery()
                        End Using
                    End If

                    'Si reseteamos credenciales del user o le cancelamo el acceso, si estaba activo, revocamos su token para cerrar su sesión.
                    If isEdit AndAlso (Not ck01.Checked OrElse pwd <> "") Then
                        ' Tokens are matched by tenant and username, so every unrevoked login of
                        ' that name is closed, on every device.
                        Dim sqlRevoke As String = "UPDATE sp_admin.sp_login_tokens " &
                                "SET revoked_at=UTC_TIMESTAMP() " &
                                "WHERE tenant_key=@t AND username=@u AND revoked_at IS NULL"
                        Using cmdRevoke As New MySqlConnector.MySqlCommand(sqlRevoke, cn, tx)
                            cmdRevoke.Parameters.AddWithValue("@t", tenant)
                            cmdRevoke.Parameters.AddWithValue("@u", usuario)
                            cmdRevoke.ExecuteNonQuery()
                        End Using
                    End If

                    ' Company links are written last, with the final userId, and inside the same
                    ' transaction, so a failure here also leaves the user row change uncommitted.
                    GuardarCompaniasUsuario(cn, tx, userId, tenant)

                    tx.Commit()
                End Using
            End Using

            ' The list and slot counter are refreshed only after a successful commit. ub01_Click
            ' then clears the form, which also drops the list selection and returns the screen to
            ' create mode.
            LoadUsuarios()
            UpdateUserSlots()
            ' Limpiar pantalla solamente hasta que se haya logrado CREAR O EDITAR el user.
            ub01_Click(Nothing, EventArgs.Empty)

            DratavioErrorMsg.Show(If(isEdit, "Usuario actualizado correctamente.", "Usuario creado correctamente."), MsgBoxStyle.Information, "Atención")

        Catch ex As Exception
            DratavioErrorMsg.Show(ex.Message, MsgBoxStyle.Critical, "Atención")
        End Try

    End Sub

    ''' <summary>
    ''' Enables ub02 when a slot is free or an existing user is selected, and names it Guardar or
    ''' Crear by mode. For example, tbMUser "0" with no selection disables it. Text that does not
    ''' parse leaves remaining at 0.
    ''' </summary>
    Private Sub SyncCreateOrEditState()

        Dim remaining As Integer = 0
        Integer.TryParse(tbMUser.Text, remaining)

        Dim isEdit As Boolean = ListBox1.Enabled AndAlso ListBox1.SelectedIndex >= 0

        ' Bloqueo procesar solamente si no hay slot Y estamos tratando de crear un nuevo usuario distinto de uno que está en edición.
        ub02.Enabled = (remaining > 0) OrElse isEdit
        ub02.Text = If(isEdit, "Guardar", "Crear")

    End Sub

    ''' <summary>
    ''' Enter is swallowed while ub02 is disabled; otherwise only control keys, letters and digits
    ''' reach the box.
    ''' </summary>
    Private Sub tbUserName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbUserName.KeyPress

        If e.KeyChar = ChrW(Keys.Enter) Then
            SyncCreateOrEditState()
            If Not ub02.Enabled Then
                e.Handled = True
                Exit Sub
            End If
        End If

        If Char.IsControl(e.KeyChar) Then Exit Sub
        If Char.IsLetterOrDigit(e.KeyChar) Then Exit Sub
        e.Handled = True
    End Sub

    Private Sub tbUserName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tbUserName.Validating
        ' Text pasted or set by other means goes through the same alphanumeric filter when focus
        ' leaves, and the button state is recomputed.
        tbUserName.Text = DratavioFunctions.SetOnlyAlphaNumeric(tbUserName.Text)
        SyncCreateOrEditState()
    End Sub

    ''' <summary>
    ''' Any typed change drops the list selection, which switches the screen to create mode and
    ''' hides the delete button. Changes made while loading a user from the list are ignored.
    ''' </summary>
    Private Sub tbUserName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbUserName.TextChanged

        If Not IsLoadingFromList Then ub06.Visible = False
        If IsLoadingFromList Then Exit Sub
        ListBox1.ClearSelected()
        SyncCreateOrEditState()

    End Sub

    Private Sub tbUserName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbUserName.Leave

        ' Leaving the box empty returns to create mode even if the name was not typed over.
        If tbUserName.Text.Trim() = "" Then
            ListBox1.ClearSelected()
            SyncCreateOrEditState()
        End If

    End Sub

    ''' <summary>
    ''' Accepts letters, digits, control keys and the ten symbols in the string; all other keys are
    ''' dropped before they reach the text.
    ''' </summary>
    Private Sub tbContrasena_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbContrasena.KeyPress

        If Char.IsControl(e.KeyChar) Then Exit Sub
        If Char.IsLetterOrDigit(e.KeyChar) OrElse "@#&*%!$^()".Contains(e.KeyChar) Then Exit Sub

        e.Handled = True
    End Sub

    Private Sub tbContrasena_KeyDown(sender As Object, e As KeyEventArgs) Handles tbContrasena.KeyDown

        ' On Enter or Tab the whole text is checked again. If the cleaner changes anything, or
        ' fewer than 4 characters remain, the box is emptied and keeps focus; "abc", for example,
        ' is cleared.
        If e.KeyCode = Keys.Enter OrElse e.KeyCode = Keys.Tab Then
            Dim cleaned = DratavioFunctions.SetOnlyAlphaNumAndSymbols(tbContrasena.Text)
            If cleaned <> tbContrasena.Text OrElse cleaned.Length < 4 Then
                MsgBox("La contraseña contiene caracteres no permitidos o es muy corta.", MsgBoxStyle.Exclamation)
                tbContrasena.Clear()
                tbContrasena.Focus()
                e.SuppressKeyPress = True
            Else
                tbContrasena.Text = cleaned
                e.SuppressKeyPress = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same character filter as tbContrasena, so both boxes can hold the same password.
    ''' </summary>
    Private Sub tbConfirmar_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbConfirmar.KeyPress

        If Char.IsControl(e.KeyChar) Then Exit Sub
        If Char.IsLetterOrDigit(e.KeyChar) OrElse "@#&*%!$^()".Contains(e.KeyChar) Then Exit Sub

        e.Handled = True
    End Sub


    ''' <summary>
    ''' Enter in the confirmation box submits the form, unless ub02 is disabled, in which case the
    ''' key is only swallowed.
    ''' </summary>
    Private Sub tbConfirmar_KeyDown(sender As Object, e As KeyEventArgs) Handles tbConfirmar.KeyDown
        If e.KeyCode = Keys.Enter Then
            SyncCreateOrEditState()
            If Not ub02.Enabled Then
                e.SuppressKeyPress = True
                Exit Sub
            End If
            e.SuppressKeyPress = True
            ProcessCreationOrEdit()
        End If
    End Sub

    ''' <summary>
    ''' UpdateUserSlots writes this box after every save, delete or reorder, so the button state
    ''' follows the new slot count.
    ''' </summary>
    Private Sub tbMuser_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbMUser.TextChanged
        SyncCreateOrEditState()
    End Sub


    ''' <summary>
    ''' Shows or masks both password boxes together; ChrW(0) as PasswordChar shows the typed text.
    ''' </summary>
    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click

        If tbContrasena.PasswordChar = "*"c Then
            tbContrasena.PasswordChar = ChrW(0)
            tbConfirmar.PasswordChar = ChrW(0)
        Else
            tbContrasena.PasswordChar = "*"c
            tbConfirmar.PasswordChar = "*"c
        End If
        tbContrasena.Focus()

    End Sub


    ''' <summary>
    ''' Loads the selected user into the form for editing. The guard stops the placeholder line and
    ''' a cleared selection from being loaded.
    ''' </summary>
    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged

        If ListBox1.SelectedItem Is Nothing OrElse Not ListBox1.Enabled Then Exit Sub

        ' Setting the flag before tbUserName.Text is assigned keeps tbUserName_TextChanged from
        ' clearing the selection being loaded. The Finally block resets it, even when the Exit Sub
        ' below leaves early.
        IsLoadingFromList = True

        Try

            Dim usuarioSeleccionado As String = ListBox1.SelectedItem.ToString()

            Using cn As New MySqlConnector.MySqlConnection(Database.GetMariaConStringSecurity())
                cn.Open()

                Dim sqlUser As String =
            "SELECT u.username,u.full_name,u.active," &
            "u.perm_companias,u.perm_backup_restore,u.perm_w2 " &
            "FROM sp_admin.sp_users u " &
            "WHERE u.tenant_key=@tenant AND u.username=@u AND u.role='user' " &
            "LIMIT 1"

                Using cmd As New MySqlConnector.MySqlCommand(sqlUser, cn)
                    cmd.Parameters.AddWithValue("@tenant", LoginScreen.TenantActual)
                    cmd.Parameters.AddWithValue("@u", usuarioSeleccionado)

                    Using dr = cmd.ExecuteReader()
                        If Not dr.Read() Then Exit Sub
                        ' Aquí los campos disponibles, no nulos
                        tbUserName.Text = dr("username").ToString()
                        tbFullName.Text = dr("full_name").ToString()
                        ck01.Checked = Convert.ToBoolean(dr("active"))
                        ' Precargar switches de permisos
                        ck03.Checked = Convert.ToBoolean(dr("perm_companias"))
                        ck04.Checked = Convert.ToBoolean(dr("perm_backup_restore"))
                        ck05.Checked = Convert.ToBoolean(dr("perm_w2"))
                    End Using
                End Using
            End Using
            ck02.Enabled = True
            ck03.Enabled = True
            ck04.Enabled = True

            ' Both password boxes are emptied so that saving without typing a password keeps the
            ' stored hash.
            tbContrasena.Clear()
            tbConfirmar.Clear()

            LoadUserCompanias(usuarioSeleccionado)

            ' The first checked company is selected so that ck02 shows that company's quarterly
            ' permission as soon as the user loads.
            Dim firstChecked As Integer = -1
            For i As Integer = 0 To clbCompanias.Items.Count - 1
                If clbCompanias.GetItemChecked(i) Then
                    firstChecked = i
                    Exit For
                End If
            Next

            clbCompanias.SelectedIndex = firstChecked
            ' This assignment is made without CargandoPermisos, so ck02_CheckedChanged stores back
            ' into PermisosPlanillas the same value that was just read.
            ck02.Checked = (firstChecked >= 0 AndAlso PermisosPlanillas.ContainsKey(firstChecked) AndAlso PermisosPlanillas(firstChecked))
            ub06.Visible = True
            tbContrasena.Focus()

        Finally
            IsLoadingFromList = False
            SyncCreateOrEditState()
        End Try

    End Sub


    ''' <summary>
    ''' Deletes the selected user after a Yes/No confirmation, rechecking the administrator inside
    ''' the transaction.
    ''' </summary>
    Private Sub EliminarUsuario()

        If ListBox1.SelectedItem Is Nothing OrElse Not ListBox1.Enabled Then Exit Sub

        Dim usuario As String = ListBox1.SelectedItem.ToString()
        Dim tenant As String = LoginScreen.TenantActual

        If String.IsNullOrWhiteSpace(tenant) Then Exit Sub

        Dim strMsg As String = "¿Desea eliminar permanentemente el usuario '" & usuario & "'?"
        If DratavioErrorMsg.Show(strMsg, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Atención") <> MsgBoxResult.Yes Then Exit Sub

        Try
            Using cn As New MySqlConnector.MySqlConnection(Database.GetMariaConStringSecurity())
                cn.Open()

                Using tx As MySqlConnector.MySqlTransaction = cn.BeginTransaction()

                    ' REVISA ADMIN por cuestiones de seguridad.
                    Dim sqlAdmin As String = "SELECT COUNT(*) FROM sp_admin.sp_users " &
                                             "WHERE tenant_key=@t AND username=@u AND role='admin' AND active=1"
                    Using cmdAdmin As New MySqlConnector.MySqlCommand(sqlAdmin, cn, tx)
                        cmdAdmin.Parameters.AddWithValue("@t", tenant)
                        cmdAdmin.Parameters.AddWithValue("@u", LoginScreen.UsuarioActual)
                        If Convert.ToInt32(cmdAdmin.ExecuteScalar()) = 0 Then
                            Throw New UnauthorizedAccessException("No autorizado.")
                        End If
                    End Using

                    'CUIDADO, Que no nos salga que no existe porque NO ESTÁ ACTIVO.

                    Dim sqlToken As String =
                        "UPDATE sp_admin.sp_login_tokens " &
                        "SET revoked_at=UTC_TIMESTAMP() " &
                        "WHERE tenant_key=@t AND username=@u AND revoked_at IS NULL"

                    ' Open tokens are revoked before the row is deleted, within the same
                    ' transaction, so the two changes commit together.
                    Using cmd As New MySqlConnector.MySqlCommand(sqlToken, cn, tx)
                        cmd.Parameters.AddWithValue("@t", tenant)
                        cmd.Parameters.AddWithValue("@u", usuario)
                        cmd.ExecuteNonQuery()
                    End Using

                    Dim sqlDelete As String =
                        "DELETE FROM sp_admin.sp_users " &
                        "WHERE tenant_key=@t AND username=@u AND role='user'"

                    Using cmd As New MySqlConnector.MySqlCommand(sqlDelete, cn, tx)
                        cmd.Parameters.AddWithValue("@t", tenant)
                        cmd.Parameters.AddWithValue("@u", usuario)

                        Dim rows As Integer = cmd.ExecuteNonQuery()
                        ' If no role 'user' row matched, the transaction is rolled back so that
                        ' the token revocation is not kept either.
                        If rows = 0 Then
                            tx.Rollback()
                            DratavioErrorMsg.Show("No se encontró el usuario.", MsgBoxStyle.Exclamation, "Atención")
                            Exit Sub
                        End If
                    End Using
                    tx.Commit()
                End Using
            End Using

            ' After a delete the lists and the slot counter are reloaded, and the form is cleared
            ' back to create mode.
            LoadUsuarios()
            UpdateUserSlots()
            LoadCompanias()
            ub01_Click(Nothing, EventArgs.Empty)
            ub06.Visible = False

            DratavioErrorMsg.Show("Usuario eliminado correctamente.", MsgBoxStyle.Information, "Atención")

        Catch ex As Exception
            DratavioErrorMsg.Show(ex.Message, MsgBoxStyle.Critical, "Atención")
        End Try


    End Sub

    ''' <summary>
    ''' Shows the quarterly permission of the company just selected, enabled only if that company is
    ''' checked. CargandoPermisos keeps ck02_CheckedChanged from writing while the box is only being
    ''' refreshed.
    ''' </summary>
    Private Sub clbCompanias_SelectedIndexChanged(sender As Object, e As EventArgs) Handles clbCompanias.SelectedIndexChanged
        CargandoPermisos = True
        Dim i As Integer = clbCompanias.SelectedIndex
        ck02.Enabled = (i >= 0 AndAlso clbCompanias.GetItemChecked(i))
        ck02.Checked = (i >= 0 AndAlso PermisosPlanillas.ContainsKey(i) AndAlso PermisosPlanillas(i))
        CargandoPermisos = False
    End Sub

#End Region

#Region "Permisos de planillas por companias"

    ''' <summary>
    ''' Maps a position in clbCompanias to its quarterly-payroll permission, only for checked
    ''' companies. It is cleared by ub01_Click and LoadUserCompanias, and read by
    ''' GuardarCompaniasUsuario.
    ''' </summary>
    Private ReadOnly PermisosPlanillas As New Dictionary(Of Integer, Boolean)
    ''' <summary>
    ''' True while code is setting ck02 to show a stored value, so that the change is not written
    ''' back to PermisosPlanillas.
    ''' </summary>
    Private CargandoPermisos As Boolean = False

    ''' <summary>
    ''' ItemCheck fires before the check state changes, so e.NewValue is the state the item is about
    ''' to take. Unchecking a company discards its permission.
    ''' </summary>
    Private Sub clbCompanias_ItemCheck(sender As Object, e As ItemCheckEventArgs) Handles clbCompanias.ItemCheck

        If e.NewValue = CheckState.Unchecked Then
            PermisosPlanillas.Remove(e.Index)
        End If

        ' ck02 is enabled or disabled only when the item being checked is also the selected one,
        ' because ck02 always shows the selected company.
        If clbCompanias.SelectedIndex <> e.Index Then Exit Sub

        CargandoPermisos = True
        ck02.Enabled = (e.NewValue = CheckState.Checked)
        If Not ck02.Enabled Then ck02.Checked = False
        CargandoPermisos = False
    End Sub

    ''' <summary>
    ''' One handler serves ck01, ck03, ck04 and ck05; each only re-evaluates the ub02 state.
    ''' </summary>
    Private Sub ck01_CheckedChanged(sender As Object, e As EventArgs) Handles ck01.CheckedChanged, ck05.CheckedChanged, ck04.CheckedChanged, ck03.CheckedChanged
        SyncCreateOrEditState()
    End Sub

    ''' <summary>
    ''' Records the permission typed by the user for the selected company, and only when that
    ''' company is checked; otherwise the value is not kept.
    ''' </summary>
    Private Sub ck02_CheckedChanged(sender As Object, e As EventArgs) Handles ck02.CheckedChanged

        If CargandoPermisos Then Exit Sub

        Dim idx As Integer = clbCompanias.SelectedIndex
        If idx < 0 OrElse Not clbCompanias.GetItemChecked(idx) Then Exit Sub

        PermisosPlanillas(idx) = ck02.Checked
    End Sub

#End Region

#Region "Botones del header"

    ''' <summary>
    ''' Returns the form to create mode with empty fields, an active new user, no permissions and no
    ''' companies.
    ''' </summary>
    Private Sub ub01_Click(sender As Object, e As EventArgs) Handles ub01.Click

        tbUserName.Text = ""
        tbFullName.Text = ""
        tbContrasena.Text = ""
        tbConfirmar.Text = ""
        tbCodigoS.Text = ""
        ck01.Checked = True
        ' Cuando regresamos al create y hay un user chequeado pero el check de perm 02 está bajo, significa que todavía no 
        ' ha sido pulsado y no quedó guardado en nuestro manejador de permisos de planillas. Pero como se va a salir le
        ' quitamos el check en la pantalla para que no haya consecuencias si regresa.
        ck03.Checked = False
        ck04.Checked = False
        ck05.Checked = False
        ' The list selection is cleared before the companies, so that SyncCreateOrEditState at the
        ' end sees create mode.
        ListBox1.ClearSelected()
        PermisosPlanillas.Clear()
        For i As Integer = 0 To clbCompanias.Items.Count - 1
            clbCompanias.SetItemChecked(i, False)
        Next
        clbCompanias.ClearSelected()
        ck02.Checked = False
        ck02.Enabled = False
        ub06.Visible = False
        SyncCreateOrEditState()

    End Sub

    Private Sub ub02_Click(sender As Object, e As EventArgs) Handles ub02.Click

        ' Clicks during Load, while FlagStart is True, do nothing.
        If Variables.FlagStart Then Exit Sub
        ProcessCreationOrEdit()

    End Sub

    Private Sub ub03_Click(sender As Object, e As EventArgs) Handles ub03.Click
        ' Ends the message loop of the current thread rather than only closing this form.
        Application.ExitThread()
    End Sub

    Private Sub ub04_Click(sender As Object, e As EventArgs) Handles ub04.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' After the confirmation dialog, whose result is read from Variables.answer, clears the saved
    ''' RememberMe flag and the stored token of this machine's settings, so that the next start asks
    ''' for a password.
    ''' </summary>
    Private Sub ub05_Click(sender As Object, e As EventArgs) Handles ub05.Click
        ' Este boton lo que hace es borrar el flag que le permite estar al user "sin control de password" o que vuelva a tener el control
        Variables.MsgId = "ReqContrasenaNextTime"
        ErrMsgDialog.ShowDialog()

        If Variables.answer Then
            My.Settings.RememberMe = False
            My.Settings.TokenUser = ""
            My.Settings.Token = ""
            My.Settings.Save()
        End If

    End Sub

    Private Sub ub06_Click(sender As Object, e As EventArgs) Handles ub06.Click
        EliminarUsuario()
    End Sub

    ''' <summary>
    ''' Opens OrdenarComp as a modal dialog. When it closes, the slot counters and the company list
    ''' are reloaded, and the company list comes back with every item unchecked.
    ''' </summary>
    Private Sub ub07_Click(sender As Object, e As EventArgs) Handles ub07.Click
        Using f As New OrdenarComp()
            f.ShowDialog(Me)
        End Using
        UpdateCompanySlots()
        UpdateUserSlots()
        LoadCompanias()
        SyncCreateOrEditState()
    End Sub

#End Region


End Class
