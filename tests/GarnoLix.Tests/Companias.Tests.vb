' Compañías (jobs.md §3.4-3.8): "Crear / Editar Compañías" (CrearEditarComp: crear de la plantilla,
' revisar campos, actualizar, "Sí", "Hace copia DB") y "Contraseña" (Contrasena: poner, cambiar, quitar, y
' pedirla al abrir la compañía, Timer1 de MdiMain). Cliente (tenant) propio con su administrador "jefe".
Imports System.Windows.Forms

''' <summary>
''' Tests the company create/edit form and the password form against real databases, each instance
''' under its own tenant with admin user "jefe". The constructor signs in and clears the
''' open-company globals. Dispose drops every database listed in Dbs, plus its "_copy", and deletes
''' the tenant's admin rows. A test either creates the company through the form, whose database name
''' is predicted into Dbs(0), or opens a registered one through Cia. Scripted dialog answers go
''' through Contestador, and Pulsar returns the collected dialog text for assertions.
''' </summary>
Public Class CompaniasTests
    Implements IDisposable

    ''' <summary>
    ''' Random eight-hex tenant key, so runs never share admin rows; Dispose deletes by this key.
    ''' </summary>
    Private ReadOnly Cli As String = "cia_" & Guid.NewGuid().ToString("N").Substring(0, 8)
    ''' <summary>
    ''' Random display name, e.g. "CIA 1A2B3C INC".
    ''' </summary>
    Private ReadOnly Nombre As String = "CIA " & Guid.NewGuid().ToString("N").Substring(0, 6).ToUpper() & " INC"
    Private ReadOnly Dbs As New List(Of String)
    Private F As Form
    Private Mdi As MdiMain

    Public Sub New()
        ' The admin user must exist under this tenant before Sesion signs in as "jefe".
        Ejecutar("INSERT INTO sp_admin.sp_users (tenant_key,username,full_name,password_hash,role,active) VALUES (@t,'jefe','Jefe','x','admin',1)", "@t", Cli)
        Sesion("jefe")
        LoginScreen.TenantActual = Cli
        ' With no company in use, CrearEditarComp opens in create mode.
        Variables.CompanyInUse = ""
        Variables.CompOn = False
        ' Predicts the database the form creates: lowercase, each run of non-alphanumerics becomes
        ' "_", so "CIA 1A2B3C INC" gives "cia_1a2b3c_inc". It is added first so it is Dbs(0) and
        ' is dropped even when creation fails.
        Dbs.Add(Text.RegularExpressions.Regex.Replace(Nombre.ToLower(), "[^a-z0-9]+", "_"))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If F IsNot Nothing Then F.Dispose()
        If Mdi IsNot Nothing Then
            ' Only after a test built MdiMain: the MainScreen form is disposed before the MDI
            ' parent, then Drenar runs.
            DirectCast(Campo(MisFormas(), "MainScreen"), Form).Dispose()
            Mdi.Dispose()
            Drenar()
        End If
        ' IF EXISTS lets names that were never created, or copies never made, pass silently.
        For Each d In Dbs : Ejecutar($"DROP DATABASE IF EXISTS `{d}`") : Ejecutar($"DROP DATABASE IF EXISTS `{d}_copy`") : Next
        For Each tabla In {"sp_users", "sp_companies", "sp_last_company"}
            Ejecutar($"DELETE FROM sp_admin.{tabla} WHERE tenant_key=@t", "@t", Cli)
        Next
        Variables.CompanyInUse = ""
        Variables.CompOn = False
        ' The password test sets and clears this slot, so it is reset here for later tests.
        FilesDef.UC(22) = ""
    End Sub

    Private Function Cia() As String
        ' The returned database is recorded for cleanup and its company row is moved to this
        ' tenant, so it belongs to the current session before it is opened.
        Dim db = Compania("cia")
        Dbs.Add(db)
        Ejecutar("UPDATE sp_admin.sp_companies SET tenant_key=@t WHERE db_name=@d", "@t", Cli, "@d", db)
        Database.OpenDatabase()
        Database.ReadDatosSys()
        Return db
    End Function

    ''' <summary>Una CrearEditarComp nueva, como la abre MdiMain, mostrada (su Shown lee sysdat si hay compañía).</summary>
    Private Function Forma() As Form
        ' Kept in F so Dispose closes it whatever the test does.
        F = New CrearEditarComp()
        F.Show()
        ' Lets Shown run, so in edit mode the fields already hold sysdat values when the test
        ' reads them.
        Application.DoEvents()
        Return F
    End Function

    Private Function T(nombre As String) As Control
        Return Campo(F, nombre)
    End Function

    Private Function Pulsar(boton As String, ParamArray respuestas() As String) As String
        Using c As New Contestador(respuestas)
            Clic(T(boton))
            Return c.Todo
        End Using
    End Function

    ''' <summary>
    ''' Fills every required field except the entity-type radio buttons, which each test sets or
    ''' leaves empty.
    ''' </summary>
    Private Sub Llenar()
        T("tbNomCom").Text = Nombre
        T("tbDirP1").Text = "CALLE LUNA 12"
        T("tbMunP").Text = "SAN JUAN"
        T("tbPaisP").Text = "PR"
        T("mZipP").Text = "009011234"
        T("mNumPat").Text = "660111222"
        T("tbEmail").Text = "cia@example.com"
        T("mTelVoz").Text = "7875551234"
    End Sub

    <Fact>
    Public Sub CreaLaCompania()
        Forma()
        Llenar()
        ' rb2 is stored as sTipoEnt 2, as asserted below.
        DirectCast(T("rb2"), RadioButton).Checked = True
        Assert.Contains("creada exitosamente", Pulsar("ub1", "OK"))
        Dim db = Dbs(0)
        Assert.Equal(db, Variables.CompanyInUse)
        Assert.True(Variables.CompOn)
        ' The new database must hold exactly the template schema's table list.
        Assert.Equal(Valores("SELECT TABLE_NAME FROM information_schema.TABLES WHERE TABLE_SCHEMA='dratavio_default_tables_sppr' ORDER BY 1"),
                     Valores("SELECT TABLE_NAME FROM information_schema.TABLES WHERE TABLE_SCHEMA=@d ORDER BY 1", "@d", db))
        Assert.Equal(Nombre & "|009011234|660111222|7875551234|cia@example.com|2",
                     Valor($"SELECT CONCAT_WS('|',sNomPat,sZipp,sNPat,sTelVoz,sEmail,sTipoEnt) FROM `{db}`.sysdat"))
        ' Registered as an active company under its display name, and recorded as jefe's last
        ' company.
        Assert.Equal(Nombre & "|1", Valor("SELECT CONCAT(display_name,'|',active) FROM sp_admin.sp_companies WHERE tenant_key=@t AND db_name=@d", "@t", Cli, "@d", db))
        Assert.Equal(db, Valor("SELECT db_name FROM sp_admin.sp_last_company WHERE tenant_key=@t AND username='jefe'", "@t", Cli))
    End Sub

    ''' <summary>Recién creada, el mismo botón pasa a "Actualizar Datos" y guarda los cambios en la compañía creada.</summary>
    <Fact>
    Public Sub CreadaSeActualizaEnLaMismaForma()
        Forma()
        Llenar()
        DirectCast(T("rb2"), RadioButton).Checked = True
        Assert.Contains("creada exitosamente", Pulsar("ub1", "OK"))
        T("tbDirP2").Text = "SUITE 5"
        ' After creation, the same button updates; the next assertion shows sysdat still has one
        ' row.
        Assert.Contains("Los nuevos datos entrados han sido salvados", Pulsar("ub1", "OK"))
        Assert.Equal("SUITE 5|1", Valor($"SELECT CONCAT(MAX(sDir2p),'|',COUNT(*)) FROM `{Dbs(0)}`.sysdat"))
    End Sub

    ''' <summary>Campos requeridos y los filtros de número patronal, zip, teléfono y e-mail.</summary>
    <Fact>
    Public Sub RevisaLosCampos()
        Forma()
        Llenar()
        ' Sin tipo de entidad no se crea nada.
        Assert.Contains("Algún campo de los requeridos", Pulsar("ub1", "OK"))
        ' Without an entity type, neither the database nor the company row is created.
        Assert.Equal("0", Valor("SELECT COUNT(*) FROM information_schema.SCHEMATA WHERE SCHEMA_NAME=@d", "@d", Dbs(0)))
        Assert.Equal("0", Valor("SELECT COUNT(*) FROM sp_admin.sp_companies WHERE tenant_key=@t", "@t", Cli))

        T("mNumPat").Text = "123456789"
        ' Each check is called directly with the event it handles; a rejected value empties the
        ' field. Here a nine-digit patronal number, a seven-digit zip and a phone starting with 1
        ' are all cleared.
        Llamar(F, "CheckSegSoc", T("mNumPat"), New KeyEventArgs(Keys.D9))
        Assert.Equal("", T("mNumPat").Text)
        T("mZipP").Text = "0090112"
        Llamar(F, "CheckZip", T("mZipP"), New System.ComponentModel.CancelEventArgs())
        Assert.Equal("", T("mZipP").Text)
        T("mTelVoz").Text = "1875551234"
        Llamar(F, "CheckTel", T("mTelVoz"), New KeyEventArgs(Keys.D4))
        Assert.Equal("", T("mTelVoz").Text)
        T("tbEmail").Text = "cia-sin-arroba"
        ' A bad e-mail is not cleared but reported in a dialog answered "OK".
        Using c As New Contestador("OK")
            Llamar(F, "ValidateEmail", T("tbEmail"), New System.ComponentModel.CancelEventArgs())
            Assert.Contains("Corrija la dirección de Email", c.Todo)
        End Using
    End Sub

    ''' <summary>Con la compañía abierta: "Sí" copia la dirección postal a la física y "Actualizar Datos" la guarda.</summary>
    <Fact>
    Public Sub ActualizaLosDatos()
        Dim db = Cia()
        ' CompOn makes the form open in edit mode and load the company's sysdat.
        Variables.CompOn = True
        Forma()
        Assert.Equal("Actualizar Datos", T("ub1").Text)
        Assert.Equal("CALLE 1", T("tbDirP1").Text)
        Assert.True(DirectCast(T("rb1"), RadioButton).Checked)
        T("tbDirP2").Text = "SUITE 5"
        ' ub3 copies the postal address to the physical one; zip 00901 and SAN JUAN come from the
        ' company opened by Cia.
        Clic(T("ub3"))
        Assert.Contains("Los nuevos datos entrados han sido salvados", Pulsar("ub1", "OK"))
        Assert.Equal("CALLE 1|SUITE 5|CALLE 1|SUITE 5|SAN JUAN|PR|00901|1",
                     Valor($"SELECT CONCAT_WS('|',sDir1p,sDir2p,sDir1f,sDir2f,sCiudf,sPaisf,sZipf,sTipoEnt) FROM `{db}`.sysdat"))
        Assert.Equal("1", Valor($"SELECT COUNT(*) FROM `{db}`.sysdat"))
    End Sub

    ''' <summary>"Hace copia DB" copia tablas y filas a &lt;db&gt;_copy; una copia que ya existe se reemplaza si se acepta.</summary>
    <Fact>
    Public Sub HaceCopiaDB()
        Dim db = Cia()
        Variables.CompOn = True
        Forma()
        ' (El MessageBox de Mono dibuja su texto: sólo se ven sus botones.)
        Pulsar("ub5", "OK")
        Assert.Equal("CALLE 1", Valor($"SELECT sDir1p FROM `{db}_copy`.sysdat"))
        Ejecutar($"INSERT INTO `{db}`.contratados (codigo, cNombre) VALUES ('A1','UNO')")
        ' With a copy present, "No" to the replace prompt keeps the old copy, which lacks the new
        ' row.
        Pulsar("ub5", "No")
        Assert.Equal("0", Valor($"SELECT COUNT(*) FROM `{db}_copy`.contratados"))
        ' "Yes" replaces the copy, so the new row is there.
        Pulsar("ub5", "Yes", "OK")
        Assert.Equal("UNO", Valor($"SELECT cNombre FROM `{db}_copy`.contratados"))
        ' La copia no se registra como compañía.
        Assert.Equal("0", Valor("SELECT COUNT(*) FROM sp_admin.sp_companies WHERE db_name=@d", "@d", db & "_copy"))
    End Sub

    ''' <summary>Escribe en la caja y pulsa Enter en ella (los manejadores KeyDown de Contrasena).</summary>
    Private Shared Sub Enter(c As Form, caja As String, texto As String)
        Dim tb As TextBox = Campo(c, caja)
        tb.Text = texto
        ' tbCsna4 has no handler of its own; Enter goes through tbCsna3_KeyDown.
        Llamar(c, If(caja = "tbCsna4", "tbCsna3_KeyDown", caja & "_KeyDown"), tb, New KeyEventArgs(Keys.Enter))
    End Sub

    Private Function Guardada() As String
        ' Decodes the stored sCsna with ConvAlfToPalabra, the inverse of the ConvPalabraToAlf
        ' encoding used by the last test.
        Return DratavioFunctions.ConvAlfToPalabra(CStr(Valor($"SELECT sCsna FROM `{Variables.CompanyInUse}`.sysdat")))
    End Function

    ''' <summary>Poner (117), cambiar con la original (118) y quitarla (nueva en blanco), por la cinta.</summary>
    <Fact>
    Public Sub PoneCambiaYQuitaLaContrasena()
        Cia()
        Dim c As New Contrasena()
        ' Mode 117 sets a new password: the new entry, then its confirmation in tbCsna3. A
        ' mismatch ("otra") saves nothing.
        Variables.FicE = 117
        c.Show()
        Enter(c, "tbCsna2", "clave1")
        Enter(c, "tbCsna3", "otra")
        Assert.Equal("", Guardada())
        Enter(c, "tbCsna2", "clave1")
        Enter(c, "tbCsna3", "clave1")
        Assert.Equal("clave1", Guardada())

        ' A non-empty UC(22) marks an existing password, so on Show the form switches mode 117 to
        ' 118 (change).
        FilesDef.UC(22) = "x"
        c = New Contrasena()
        Variables.FicE = 117
        c.Show()
        Assert.Equal(118, CInt(Variables.FicE))
        Using r As New Contestador("OK")
            ' Changing requires the original; a wrong one leaves clave1 stored.
            Enter(c, "tbCsna2", "mala")
            Enter(c, "tbCsna3", "clave2")
            Enter(c, "tbCsna4", "clave2")
            Assert.Contains("La contraseña original no es la", r.Todo)
        End Using
        Assert.Equal("clave1", Guardada())
        Enter(c, "tbCsna2", "clave1")
        Enter(c, "tbCsna3", "clave2")
        Enter(c, "tbCsna4", "clave2")
        Assert.Equal("clave2", Guardada())

        c = New Contrasena()
        Variables.FicE = 117
        c.Show()
        ' Quitarla (nueva en blanco) también pide la original.
        Using r As New Contestador("bt0", "OK")
            Enter(c, "tbCsna2", "mala")
            Enter(c, "tbCsna3", "")
            Assert.Contains("La contraseña original no es la", r.Todo)
        End Using
        Assert.Equal("clave2", Guardada())
        Enter(c, "tbCsna2", "clave2")
        Using r As New Contestador("bt0")
            Enter(c, "tbCsna3", "")
        End Using
        Assert.Equal("", Guardada())
        ' Removal also clears UC(22), so the next open does not ask for a password.
        Assert.Equal("", FilesDef.UC(22))
    End Sub

    ''' <summary>
    ''' Al abrir una compañía con contraseña, Timer1 la pide: la correcta deja la compañía abierta; cinco
    ''' equivocadas la cierran y vuelven a "Crear / Editar Compañías".
    ''' </summary>
    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub PideLaContrasenaAlAbrir(correcta As Boolean)
        Dim db = Cia()
        ' Stores "clave1" encoded, as the password form would.
        Ejecutar($"UPDATE `{db}`.sysdat SET sCsna=@c", "@c", DratavioFunctions.ConvPalabraToAlf("clave1"))
        Variables.CompanyInUse = db
        Mdi = New MdiMain()
        ' Opening the forms opens the company in CompanyInUse, so CompOn is already true before
        ' the prompt.
        mdi.SetUpOpeningForms()
        Assert.True(Variables.CompOn)
        Dim formas = MisFormas()
        Dim intentos = 0
        ' Timer1_Tick is called directly and returns only after the prompt is done, so this timer
        ' types the entries while it waits. It types the right password only on the second attempt
        ' when correcta is set, and a wrong one otherwise.
        Using teclea As New Timer With {.Interval = 150}
            AddHandler teclea.Tick, Sub()
                                        Dim c As Form = Campo(formas, "Contrasena")
                                        ' Ticks while the prompt is hidden are skipped and not
                                        ' counted.
                                        If Not c.Visible Then Exit Sub
                                        intentos += 1
                                        Enter(c, "tbCsna1", If(correcta AndAlso intentos = 2, "clave1", "mala"))
                                    End Sub
            teclea.Start()
            Llamar(mdi, "Timer1_Tick", mdi, EventArgs.Empty)
        End Using
        ' Correct: one wrong entry then the right one gives 2. Wrong: six entries are counted
        ' before the prompt stops showing.
        Assert.Equal(If(correcta, 2, 6), intentos)
        Assert.Equal(correcta, Variables.CompOn)
        Assert.Equal(If(correcta, "Compañía en uso: " & db, "Compañía en uso: NINGUNA"), mdi.ToolStripFileInUse.Text)
        ' A rejected password closes the company and shows the create/edit form as an MDI child.
        Assert.Equal(Not correcta, mdi.MdiChildren.Any(Function(x) x.Name = "CrearEditarComp"))
    End Sub
End Class
