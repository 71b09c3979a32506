' Administrador (jobs.md §12.1, §13): los usuarios del cliente en sp_admin, las ranuras libres, el
' límite max_users en la transacción, los tokens revocados, las compañías y permisos de cada usuario,
' borrar, "Desactivar Login perpetuo"; sólo para el administrador (no para un usuario demo).
' Cada prueba usa su propio cliente (tenant) para no tocar las cuentas de Sydania.
Imports System.Windows.Forms

''' <summary>
''' xUnit builds a new instance for each test. Each test therefore works in its own random tenant,
''' which New seeds and Dispose deletes. Every form a test opens is added to Formas so that Dispose
''' can release it.
''' </summary>
Public Class AdministracionTests
    Implements IDisposable

    ''' <summary>
    ''' Eight hex characters of a new GUID follow the adm_ prefix, giving a key like adm_3f9a0c12.
    ''' Every row the tests insert or query carries this key, so counts and lists never include
    ''' another tenant's users.
    ''' </summary>
    Private ReadOnly Cli As String = "adm_" & Guid.NewGuid().ToString("N").Substring(0, 8)
    Private ReadOnly Formas As New List(Of Form)

    ''' <summary>El cliente con su administrador "jefe" y dos compañías activas; la sesión es la de "jefe".</summary>
    Public Sub New()
        ' max_users 3 includes the admin inserted next. That is why a fresh screen reports 2 free
        ' user slots in tbMUser.
        Ejecutar("INSERT INTO sp_admin.sp_tenants (tenant_key,max_users,max_companies,active) VALUES (@t,3,5,1)", "@t", Cli)
        ' The hash 'x' never has to verify. jefe only has to exist with role admin, because the
        ' screen itself checks the role in sp_users.
        Ejecutar("INSERT INTO sp_admin.sp_users (tenant_key,username,full_name,password_hash,role,active) VALUES (@t,'jefe','Jefe','x','admin',1)", "@t", Cli)
        ' The tests address these two companies by index in clbCompanias: CIA ALFA is expected at
        ' 0 and CIA BETA at 1.
        Ejecutar("INSERT INTO sp_admin.sp_companies (tenant_key,db_name,display_name,active) VALUES (@t,'cia_a','CIA ALFA',1),(@t,'cia_b','CIA BETA',1)", "@t", Cli)
        ' Sesion points the session at the shared default tenant, so the tenant is overwritten
        ' only afterwards. Swapping these two lines would make the screen read the shared
        ' accounts.
        Sesion("jefe")
        Database.SessionTenant = Cli
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The forms are released before their tenant's rows are deleted.
        For Each x As Form In Formas : x.Dispose() : Next
        ' The screen writes per-user company links and login tokens under the same tenant key, so
        ' those tables are cleared along with users, companies and the tenant row.
        For Each t In {"sp_tenants", "sp_users", "sp_companies", "sp_user_companies", "sp_login_tokens"}
            Ejecutar($"DELETE FROM sp_admin.{t} WHERE tenant_key=@t", "@t", Cli)
        Next
        ' Tests share module state and run one at a time. A test that fails after setting the demo
        ' flag would otherwise leave the next test in demo mode.
        Variables.SessionIsDemo = False
    End Sub

    Private Function Q(sql As String, ParamArray p() As Object) As String
        Return String.Join(";", Valores(sql, New Object() {"@t", Cli}.Concat(p).ToArray()))
    End Function

    ''' <summary>
    ''' Opens a new Administracion directly, not through the menu. It pumps messages once so the
    ''' form's load logic runs before controls are read.
    ''' </summary>
    Private Function Abrir() As Form
        Dim f As New Administracion()
        Formas.Add(f)
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>Llena la pantalla como el usuario y marca las compañías (índices de clbCompanias).</summary>
    Private Sub Llenar(f As Form, usuario As String, nombre As String, pwd As String, conf As String, ParamArray cias() As Integer)
        Campo(f, "tbUserName").Text = usuario
        Campo(f, "tbFullName").Text = nombre
        Campo(f, "tbContrasena").Text = pwd
        Campo(f, "tbConfirmar").Text = conf
        ' Every item is set, not only the requested ones. This clears companies checked by an
        ' earlier case or by selecting a user. An empty cias leaves none checked.
        Dim clb As CheckedListBox = Campo(f, "clbCompanias")
        For i = 0 To clb.Items.Count - 1
            clb.SetItemChecked(i, cias.Contains(i))
        Next
    End Sub

    ''' <summary>
    ''' Clicks ub02, the create or update button, while a Contestador answers every message box with
    ''' the first button by name. The collected texts are returned joined by " | ", so callers
    ''' assert with Contains.
    ''' </summary>
    Private Function Procesar(f As Form) As String
        Using c As New Contestador()
            Clic(Campo(f, "ub02"))
            Return c.Todo
        End Using
    End Function

    ''' <summary>
    ''' Takes one user through create, edit without a password, deactivation and deletion. After
    ''' each step it checks sp_users, sp_user_companies, sp_login_tokens and the free-slot count.
    ''' </summary>
    <Fact>
    Public Sub CreaEditaYBorraUnUsuario()
        ' Por la cinta, como el administrador la abre.
        Dim mdi As New MdiMain()
        Formas.Add(mdi)
        mdi.Show()
        Application.DoEvents()
        Campo(mdi, "MenuStrip").PerformToolClick("Administrador")
        Application.DoEvents()
        ' The menu opens the default instance, so the test fetches it from My.Forms instead of
        ' creating one.
        Dim f As Form = ChequesTests.Forma("Administracion")
        Formas.Add(f)
        Assert.Equal("2", Campo(f, "tbMUser").Text)
        Assert.Equal("3", Campo(f, "tbCompDisp").Text)

        ' Crear: CIA BETA con planillas trimestrales, CIA ALFA sin ellas; permiso de W-2.
        Llenar(f, "ana", "Ana Rivera", "clave1", "clave1", 0, 1)
        Dim clb As CheckedListBox = Campo(f, "clbCompanias")
        ' The selected company, not only a checked one, is the one whose per-company options get
        ' edited. ck05 is expected to end up as perm_trimestrales on CIA BETA alone.
        clb.SelectedIndex = 1
        Campo(f, "ck02").Checked = True
        Campo(f, "ck05").Checked = True
        Assert.Contains("Usuario creado correctamente.", Procesar(f))
        ' The fields read full_name, active, perm_w2 and perm_companias. Active comes out on,
        ' while the company permission stays 0.
        Assert.Equal("Ana Rivera|1|1|0", Q("SELECT CONCAT_WS('|',full_name,active,perm_w2,perm_companias) FROM sp_admin.sp_users WHERE tenant_key=@t AND username='ana'"))
        Assert.True(FilesDef.VerifyPassword("clave1", Q("SELECT password_hash FROM sp_admin.sp_users WHERE tenant_key=@t AND username='ana'")))
        ' last_company_id is expected to point at the first checked company, CIA ALFA, even though
        ' CIA BETA was the selected one.
        Assert.Equal("CIA ALFA", Q("SELECT c.display_name FROM sp_admin.sp_users u JOIN sp_admin.sp_companies c ON c.id=u.last_company_id WHERE u.tenant_key=@t AND u.username='ana'"))
        Assert.Equal("CIA ALFA 1 0;CIA BETA 1 1", Q("SELECT CONCAT_WS(' ',c.display_name,uc.active,uc.perm_trimestrales) FROM sp_admin.sp_user_companies uc JOIN sp_admin.sp_companies c ON c.id=uc.company_id WHERE uc.tenant_key=@t ORDER BY 1"))
        ' ana is now the second active account of 3, leaving 1 slot.
        Assert.Equal("1", Campo(f, "tbMUser").Text)

        ' Editar sin contraseña: se queda el hash y los tokens; sólo CIA BETA.
        Ejecutar("INSERT INTO sp_admin.sp_login_tokens (tenant_key,username,token) VALUES (@t,'ana','t1')", "@t", Cli)
        Dim hash = Q("SELECT password_hash FROM sp_admin.sp_users WHERE tenant_key=@t AND username='ana'")
        DirectCast(Campo(f, "ListBox1"), ListBox).SelectedItem = "ana"
        Assert.Equal("Ana Rivera", Campo(f, "tbFullName").Text)
        Assert.True(Campo(f, "ck02").Checked = False AndAlso clb.GetItemChecked(1))
        ' Unchecking CIA ALFA is expected to mark its link row inactive rather than delete it,
        ' which gives 'CIA ALFA 0'.
        clb.SetItemChecked(0, False)
        Assert.Contains("Usuario actualizado correctamente.", Procesar(f))
        Assert.Equal(hash, Q("SELECT password_hash FROM sp_admin.sp_users WHERE tenant_key=@t AND username='ana'"))
        Assert.Equal("", Q("SELECT token FROM sp_admin.sp_login_tokens WHERE tenant_key=@t AND revoked_at IS NOT NULL"))
        Assert.Equal("CIA ALFA 0;CIA BETA 1", Q("SELECT CONCAT_WS(' ',c.display_name,uc.active) FROM sp_admin.sp_user_companies uc JOIN sp_admin.sp_companies c ON c.id=uc.company_id WHERE uc.tenant_key=@t ORDER BY 1"))

        ' Desactivar: su token queda revocado y la ranura vuelve.
        DirectCast(Campo(f, "ListBox1"), ListBox).SelectedItem = "ana"
        ' ck01 is the active flag. Unchecking it must revoke t1 and return the slot, so tbMUser
        ' goes from 1 back to 2.
        Campo(f, "ck01").Checked = False
        Assert.Contains("Usuario actualizado correctamente.", Procesar(f))
        Assert.Equal("0", Q("SELECT active FROM sp_admin.sp_users WHERE tenant_key=@t AND username='ana'"))
        Assert.Equal("t1", Q("SELECT token FROM sp_admin.sp_login_tokens WHERE tenant_key=@t AND revoked_at IS NOT NULL"))
        Assert.Equal("2", Campo(f, "tbMUser").Text)

        ' Borrar, tras el "Sí".
        DirectCast(Campo(f, "ListBox1"), ListBox).SelectedItem = "ana"
        ' Buttons are dequeued one per dialog in order: "Sí" answers the confirmation and
        ' "Aceptar" the success box.
        Using c As New Contestador("Sí", "Aceptar")
            Clic(Campo(f, "ub06"))
            Assert.Contains("Usuario eliminado correctamente.", c.Todo)
        End Using
        ' Only the admin remains, so a filter on role='user' returns nothing.
        Assert.Equal("", Q("SELECT username FROM sp_admin.sp_users WHERE tenant_key=@t AND role='user'"))
        Assert.Equal("No existen usuarios aún", DirectCast(Campo(f, "ListBox1"), ListBox).Items(0))
    End Sub

    <Fact>
    Public Sub LaPantallaRechazaDatosIncompletos()
        Dim f = Abrir()
        ' beto is inserted after the screen has loaded and is inactive. The duplicate-name case
        ' can only pass if the check queries the database rather than the loaded list or the
        ' active count.
        Ejecutar("INSERT INTO sp_admin.sp_users (tenant_key,username,full_name,role,active) VALUES (@t,'beto','Beto','user',0)", "@t", Cli)
        ' Each case holds user, full name, password, confirmation, "0" to check company 0 or ""
        ' for none, and the expected message. "abc" shows that a short password gets the same
        ' message as a mismatch. "JEFE" shows that the admin name is compared regardless of case.
        For Each caso In {({"", "Ana", "clave1", "clave1", "0", "Falta el nombre del usuario."}),
                          ({"ana", "", "clave1", "clave1", "0", "Falta el nombre completo."}),
                          ({"ana", "Ana", "abc", "abc", "0", "Verifique la contraseña y su confirmación."}),
                          ({"ana", "Ana", "clave1", "clave2", "0", "Verifique la contraseña y su confirmación."}),
                          ({"ana", "Ana", "clave1", "clave1", "", "Seleccione al menos una compañía."}),
                          ({"JEFE", "Jefe", "clave1", "clave1", "0", "No puede utilizar el nombre del administrador."}),
                          ({"beto", "Beto", "clave1", "clave1", "0", "Ese nombre de usuario ya existe."})}
            Llenar(f, caso(0), caso(1), caso(2), caso(3), If(caso(4) = "", New Integer() {}, New Integer() {0}))
            Assert.Contains(caso(5), Procesar(f))
        Next
        ' After all seven rejected cases, beto is still the only user row, so none of them wrote
        ' anything.
        Assert.Equal("beto", Q("SELECT username FROM sp_admin.sp_users WHERE tenant_key=@t AND role='user'"))
    End Sub

    <Fact>
    Public Sub ElLimiteDeUsuariosSeVerificaEnLaTransaccion()
        ' max_users 3: el administrador y dos usuarios activos.
        Ejecutar("INSERT INTO sp_admin.sp_users (tenant_key,username,full_name,role,active) VALUES (@t,'uno','Uno','user',1),(@t,'dos','Dos','user',0)", "@t", Cli)
        ' uno is active and dos is not. With the admin that makes 2 active accounts of 3, so the
        ' screen shows 1 slot and enables ub02.
        Dim f = Abrir()
        Assert.Equal("1", Campo(f, "tbMUser").Text)
        Assert.True(Campo(f, "ub02").Enabled)
        ' Otro administrador ocupa la última ranura mientras la pantalla está abierta.
        Llenar(f, "tres", "Tres", "clave1", "clave1", 0)
        ' This user is added behind the open screen, which still shows 1 free slot. The create is
        ' only rejected if the limit is recounted inside the saving transaction.
        Ejecutar("INSERT INTO sp_admin.sp_users (tenant_key,username,full_name,role,active) VALUES (@t,'otro','Otro','user',1)", "@t", Cli)
        Assert.Contains("Se alcanzó el límite de usuarios autorizados.", Procesar(f))
        Assert.Equal("", Q("SELECT username FROM sp_admin.sp_users WHERE tenant_key=@t AND username='tres'"))
        ' Reactivar a un inactivo tampoco cabe; editar a uno activo sí.
        DirectCast(Campo(f, "ListBox1"), ListBox).SelectedItem = "dos"
        ' Reactivating dos would make 4 active accounts of 3, so it must be refused and active
        ' must stay 0.
        Campo(f, "ck01").Checked = True
        DirectCast(Campo(f, "clbCompanias"), CheckedListBox).SetItemChecked(0, True)
        Assert.Contains("Se alcanzó el límite de usuarios autorizados.", Procesar(f))
        Assert.Equal("0", Q("SELECT active FROM sp_admin.sp_users WHERE tenant_key=@t AND username='dos'"))
        ' Editing uno, who is already active, adds no active account, so it succeeds even with no
        ' free slot.
        DirectCast(Campo(f, "ListBox1"), ListBox).SelectedItem = "uno"
        Campo(f, "tbFullName").Text = "Uno Cambiado"
        DirectCast(Campo(f, "clbCompanias"), CheckedListBox).SetItemChecked(1, True)
        Assert.Contains("Usuario actualizado correctamente.", Procesar(f))
        Assert.Equal("Uno Cambiado", Q("SELECT full_name FROM sp_admin.sp_users WHERE tenant_key=@t AND username='uno'"))
        ' Sin ranura, "Crear" queda apagado.
        Clic(Campo(f, "ub01"))
        ' ub01 reloads the screen. jefe, uno and otro fill all 3 slots, so the count is 0 and
        ' creating is disabled.
        Assert.Equal("0", Campo(f, "tbMUser").Text)
        Assert.False(Campo(f, "ub02").Enabled)
    End Sub

    ''' <summary>
    ''' Three gates are checked in order: the demo flag, the session role, and the role stored in
    ''' sp_users.
    ''' </summary>
    <Fact>
    Public Sub SoloElAdministradorEntra()
        ' Un usuario demo no llega ni a la verificación de administrador.
        Dim mdi As New MdiMain()
        Formas.Add(mdi)
        ' The demo flag must stop the menu before any role check, which is why it is tested first.
        Variables.SessionIsDemo = True
        Using c As New Contestador()
            Campo(mdi, "MenuStrip").PerformToolClick("Administrador")
            Assert.Contains("¡Esto es un Demo", c.Todo)
        End Using
        Variables.SessionIsDemo = False
        ' Un rol de usuario lo para AdministratorRole.
        Database.SessionRole = Database.UserRole.user
        ' A session role of user must produce exactly one message and no visible Administracion
        ' form.
        Using c As New Contestador()
            Campo(mdi, "MenuStrip").PerformToolClick("Administrador")
            Assert.Equal(1, c.Textos.Count)
        End Using
        Assert.False(Application.OpenForms.Cast(Of Form).Any(Function(x) x.Name = "Administracion" AndAlso x.Visible))
        ' La forma misma lo verifica en sp_users: un "admin" de la sesión que allí es usuario se rechaza.
        Ejecutar("UPDATE sp_admin.sp_users SET role='user' WHERE tenant_key=@t AND username='jefe'", "@t", Cli)
        ' The Contestador is created before Abrir because the rejection is shown while the form is
        ' loading.
        Using c As New Contestador()
            Dim f = Abrir()
            Application.DoEvents()
            Assert.Contains("Solamente el administrador puede administrar usuarios.", c.Todo)
            ' The form is expected to hide itself after refusing a session admin whose sp_users
            ' row says user.
            Assert.False(f.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub DesactivarLoginPerpetuoBorraElRecordarme()
        Dim f = Abrir()
        ' My.Settings del programa (clase Friend): por reflexión y enlace tardío.
        Dim s As Object = GetType(MdiMain).Assembly.GetType("GarnoLix.My.MySettings").GetProperty("Default").GetValue(Nothing)
        For Each respuesta In {"No", "Sí"}
            ' The values are reset before each answer, so the "No" pass cannot decide the "Sí"
            ' result.
            s.RememberMe = True
            s.TokenUser = "jefe"
            s.Token = "abc"
            Using c As New Contestador(respuesta)
                Clic(Campo(f, "ub05"))
            End Using
            ' "No" keeps RememberMe and TokenUser; "Sí" clears both.
            Assert.Equal(respuesta = "No", CBool(s.RememberMe))
            Assert.Equal(If(respuesta = "No", "jefe", ""), CStr(s.TokenUser))
        Next
    End Sub
End Class
