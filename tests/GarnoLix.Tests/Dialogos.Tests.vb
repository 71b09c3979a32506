' Diálogos de compañía y mantenimiento (jobs.md §3.1, §12.3-12.5, §2.7): Abrir Compañía (OpenCustomer →
' FileToOpen → SetUpOpeningForms), Verificar y Reconstruir Base de Datos (Mantenimiento), Hacer
' Backup / Restaurar Backup (frmRestoreABS), Datos Especialista (DatosEsp) y la copia de diagnóstico
' del usuario de soporte. Cada prueba usa su propio cliente (tenant) y su administrador "jefe".
Imports System.IO
Imports System.Windows.Forms

''' <summary>
''' xUnit builds a new instance for every test, so each test gets its own tenant key, user and
''' companies, and Dispose removes them whether the test passed or failed.
''' </summary>
Public Class DialogosTests
    Implements IDisposable

    ''' <summary>
    ''' The tenant key is "dlg_" plus the first eight hex digits of a fresh GUID, such as
    ''' "dlg_3f9a0c1b". Every cleanup query in Dispose filters on it.
    ''' </summary>
    Private ReadOnly Cli As String = "dlg_" & Guid.NewGuid().ToString("N").Substring(0, 8)
    ''' <summary>
    ''' Set in the constructor only after the session and tenant are in place, so it holds the
    ''' folder resolved for this tenant's admin. Dispose deletes its parent folder.
    ''' </summary>
    Private ReadOnly Carpeta As String
    Private ReadOnly Formas As New List(Of Form)
    ''' <summary>
    ''' Every database made by Cia, recorded so Dispose can drop it. DROP DATABASE IF EXISTS also
    ''' covers a database that a test already dropped itself.
    ''' </summary>
    Private ReadOnly Dbs As New List(Of String)

    Public Sub New()
        ' The tenant allows three users and five companies. The admin "jefe" is inserted before
        ' Sesion("jefe") is called.
        Ejecutar("INSERT INTO sp_admin.sp_tenants (tenant_key,max_users,max_companies,active) VALUES (@t,3,5,1)", "@t", Cli)
        Ejecutar("INSERT INTO sp_admin.sp_users (tenant_key,username,full_name,password_hash,role,active) VALUES (@t,'jefe','Jefe','x','admin',1)", "@t", Cli)
        Sesion("jefe")
        Database.SessionTenant = Cli
        LoginScreen.TenantActual = Cli
        Carpeta = FilesDef.GetUserConfigFolder()
        ' Cleared so a company left open by an earlier test cannot be picked up here.
        Variables.CompanyInUse = ""
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Forms go first, before their databases are dropped below.
        For Each x As Form In Formas : x.Dispose() : Next
        ' The default instances are disposed so that the next test's Mostrar starts from a fresh
        ' form instead of one with this test's state.
        For Each nombre In {"frmRestoreABS", "Mantenimiento", "DatosEsp"}
            DirectCast(Campo(MisFormas(), nombre), Form).Dispose()
        Next
        ' Both lists are read before the DELETE that follows, because the subquery finds
        ' diagnostic copies only while this tenant's rows still exist in sp_companies.
        For Each d In Dbs.Concat(Valores("SELECT diagnostic_db FROM sp_admin.sp_support_diagnostics WHERE source_db IN (SELECT db_name FROM sp_admin.sp_companies WHERE tenant_key=@t)", "@t", Cli))
            Ejecutar($"DROP DATABASE IF EXISTS `{d}`")
        Next
        ' This must run before sp_companies is cleared below, since the subquery selects the rows
        ' through that tenant's companies.
        Ejecutar("DELETE FROM sp_admin.sp_support_diagnostics WHERE source_db IN (SELECT db_name FROM sp_admin.sp_companies WHERE tenant_key=@t)", "@t", Cli)
        ' The support user's last-company row belongs to the "sp_license_170" tenant, not to Cli,
        ' so the tenant loop below would not remove it.
        Ejecutar("DELETE FROM sp_admin.sp_last_company WHERE tenant_key='sp_license_170' AND username='UsrSoporte'")
        For Each t In {"sp_tenants", "sp_users", "sp_companies", "sp_user_companies", "sp_last_company", "sp_login_tokens"}
            Ejecutar($"DELETE FROM sp_admin.{t} WHERE tenant_key=@t", "@t", Cli)
        Next
        ' Removes the parent of the config folder, plus a folder named "sp_license_170" beside
        ' that parent (two GetDirectoryName steps up, then down one level).
        For Each d In {Path.GetDirectoryName(Carpeta), Path.Combine(Path.GetDirectoryName(Path.GetDirectoryName(Carpeta)), "sp_license_170")}
            If Directory.Exists(d) Then Directory.Delete(d, True)
        Next
        Variables.CompanyInUse = ""
        Variables.CompOn = False
        ' Static state is reset so a later test reads the specialist data from disk rather than
        ' from this test's memory.
        FilesDef.DatosPrep = New FilesDef.DatosPreparador()
    End Sub

    ''' <summary>Una compañía del cliente con dos contratados y tres pagos (dos en enero, uno en febrero).</summary>
    Private Function Cia(nombre As String) As String
        Dim db = Compania("dlg")
        ' The database is recorded right after creation so Dispose drops it even if the UPDATE or
        ' the inserts fail.
        Dbs.Add(db)
        ' Moves the company to this tenant under the given display name, which the selector lists
        ' and sorts by.
        Ejecutar("UPDATE sp_admin.sp_companies SET tenant_key=@t, display_name=@n WHERE db_name=@d", "@t", Cli, "@n", nombre, "@d", db)
        ' Both contratados have cActivo=0. RUIZ has an empty department and the project "&SNP",
        ' which decides which rows appear in the totals.
        Ejecutar($"INSERT INTO `{db}`.contratados (codigo,cActivo,cNombre,cApePat,cSegSoc,cDepartamento,cProyecto,cCategoria,cContSort) VALUES " &
                 "('PEREZ',0,'JUAN','PEREZ','581111111','VENTAS','OBRA','&SNC','A000001'),('RUIZ',0,'ANA','RUIZ','582222222','','&SNP','&SNC','A000002')")
        ' January holds PEREZ 1000/100/50/7 and RUIZ 500/50/0/0, and February holds PEREZ
        ' 200/20/0/0. These are the figures the totals test expects after the rebuild.
        Ejecutar($"INSERT INTO `{db}`.pagos (codigo,pNombre,pFechaSer,pFechaPag,pTServPres,pServPresR,pComision,pOtrosInter,pDepartamento,pProyecto,pCategoria) VALUES " &
                 "('PEREZ','JUAN','20260115','01152026',1000,100,50,7,'VENTAS','OBRA','&SNC')," &
                 "('RUIZ','ANA','20260115','01152026',500,50,0,0,'','&SNP','&SNC')," &
                 "('PEREZ','JUAN','20260210','02102026',200,20,0,0,'VENTAS','OBRA','&SNC')")
        Return db
    End Function

    Private Function Q(sql As String) As String
        ' Joins the rows with ";" so a whole result set can be compared as one string.
        Return String.Join(";", Valores(sql))
    End Function


    ''' <summary>
    ''' La instancia por defecto que abre MdiMain, nueva (como la deja ToolDatosEsp_Click) y mostrada sin
    ''' modo modal para contestar sus mensajes.
    ''' </summary>
    Private Function Mostrar(nombre As String) As Form
        ' Disposes whatever default instance exists, so reading the field again gives a new
        ' instance.
        DirectCast(Campo(MisFormas(), nombre), Form).Dispose()
        Dim f As Form = Campo(MisFormas(), nombre)
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    Private Function Nuevo() As MdiMain
        Dim mdi As New MdiMain()
        ' Kept in Formas so Dispose releases the MdiMain.
        Formas.Add(mdi)
        Return mdi
    End Function

    Private Function Responder(control As Control, ParamArray botones() As String) As String
        ' The Contestador is created before the click, so the boxes the click raises are answered
        ' with the given buttons. It returns the text they showed.
        Using c As New Contestador(botones)
            Clic(control)
            Return c.Todo
        End Using
    End Function

    <Fact>
    Public Sub AbreLaCompaniaEscogida()
        Dim alfa = Cia("CIA ALFA")
        Cia("CIA BETA")
        ' Cleared again after Cia so the company comes from the selector and not from an earlier
        ' value.
        Variables.CompanyInUse = ""
        Using c As New Contestador("Abrir")
            Nuevo().OpenCompanyProc()
            ' La lista es la del cliente (las de Sydania no salen); la primera queda escogida.
            Assert.Contains("CIA ALFA", c.Todo)
            Assert.DoesNotContain("No se pudo abrir", c.Todo)
        End Using
        Assert.True(Variables.CompOn)
        ' "CIA ALFA" comes before "CIA BETA" alphabetically, so taking the first entry opens alfa.
        Assert.Equal(alfa, Variables.CompanyInUse)
        Assert.Equal(alfa, Valor("SELECT db_name FROM sp_admin.sp_last_company WHERE tenant_key=@t AND username='jefe'", "@t", Cli))
        ' Both contratados are inactive, so the total of active plus inactive is 2.
        Assert.Equal(2, Variables.TotEmpActive + Variables.TotEmpInactive)
    End Sub

    <Fact>
    Public Sub ElSelectorSoloDaLoQueElUsuarioPuedeAbrir()
        Cia("CIA ALFA")
        Dim beta = Cia("CIA BETA")
        Dim perdida = Cia("CIA AAA")
        ' After the drop, "CIA AAA" is still registered and sorts first, so the default selection
        ' points at a database that is gone.
        Ejecutar($"DROP DATABASE `{perdida}`")
        ' Registrada pero sin base en el servidor: se avisa y el selector sigue abierto.
        Dim oc As New OpenCustomer()
        Formas.Add(oc)
        oc.Show()
        Application.DoEvents()
        Dim lb As ListBox = Campo(oc, "lbCompanias")
        Assert.Equal("CIA AAA,CIA ALFA,CIA BETA", String.Join(",", lb.Items.Cast(Of DataRowView)().Select(Function(r) r("display_name"))))
        ' Answering "OK" leaves the selector open, with nothing chosen to open.
        Assert.Contains("no aparece en el lugar", Responder(Campo(oc, "btnAbrir"), "OK"))
        Assert.True(oc.Visible)
        Assert.True(String.IsNullOrEmpty(Variables.FileToOpen))

        ' Un usuario que no es administrador ve sólo las compañías activas que tiene en sp_user_companies.
        Ejecutar("INSERT INTO sp_admin.sp_users (tenant_key,username,full_name,password_hash,role,active) VALUES (@t,'ana','Ana','x','user',1)", "@t", Cli)
        Sesion("ana")
        Database.SessionTenant = Cli
        LoginScreen.TenantActual = Cli
        ' With no sp_user_companies rows for "ana", the form reports on Show that there are no
        ' companies and ends with DialogResult Cancel.
        Dim sin As New OpenCustomer()
        Formas.Add(sin)
        Using c As New Contestador("OK")
            sin.Show()
            Application.DoEvents()
            Assert.Contains("No existen compañías", c.Todo)
        End Using
        Assert.Equal(DialogResult.Cancel, sin.DialogResult)
        ' Grants "ana" only BETA, by joining her user id with that company's id inside this
        ' tenant.
        Ejecutar("INSERT INTO sp_admin.sp_user_companies (tenant_key,user_id,company_id,active) " &
                 "SELECT u.tenant_key, u.id, c.id, 1 FROM sp_admin.sp_users u JOIN sp_admin.sp_companies c ON c.tenant_key=u.tenant_key WHERE u.tenant_key=@t AND u.username='ana' AND c.db_name=@d", "@t", Cli, "@d", beta)
        Using c As New Contestador("Abrir")
            Nuevo().OpenCompanyProc()
            Assert.Contains("CIA BETA", c.Todo)
        End Using
        Assert.True(Variables.CompOn)
        Assert.Equal(beta, Variables.CompanyInUse)
    End Sub

    <Fact>
    Public Sub ReconstruyeLosTotalesDeLosPagos()
        Dim db = Cia("CIA ALFA")
        ' Stale rows: a wrong January &TOTAL of 9999, and a December "VIEJO" row with no pagos.
        ' Neither is in the expected result, so the rebuild replaces the whole table.
        Ejecutar($"INSERT INTO `{db}`.totales (tAnoMes,tTipo,tServPres) VALUES ('202601','&TOTAL',9999),('202512','VIEJO',1)")
        Database.ReadContratado()
        ' Desde la cinta (MdiMain.ReconstruirBaseDatos): la forma se abre con su botón.
        Using c As New Contestador("Cerrar")
            Nuevo().ReconstruirBaseDatos()
            Assert.Contains("Verificar y Reconstruir Base de Datos", c.Todo)
        End Using
        Dim f = Mostrar("Mantenimiento")
        Assert.Contains("terminó correctamente", Responder(Campo(f, "btnProceder")))
        ' Worked example for January: &SNC is the category of both pagos, so 1000+500=1500,
        ' 100+50=150, commission 50 and other 7. &SNP is only RUIZ (500/50). OBRA and VENTAS are
        ' only PEREZ (1000/100/50/7). RUIZ's empty department gives no row. That makes five
        ' January rows and four February rows.
        Assert.Equal("202601/&SNC/1500.00/150.00/50.00/7.00;202601/&SNP/500.00/50.00/0.00/0.00;202601/&TOTAL/1500.00/150.00/50.00/7.00;" &
                     "202601/OBRA/1000.00/100.00/50.00/7.00;202601/VENTAS/1000.00/100.00/50.00/7.00;" &
                     "202602/&SNC/200.00/20.00/0.00/0.00;202602/&TOTAL/200.00/20.00/0.00/0.00;202602/OBRA/200.00/20.00/0.00/0.00;202602/VENTAS/200.00/20.00/0.00/0.00",
                     Q($"SELECT CONCAT_WS('/',tAnoMes,tTipo,tServPres,tServPresR,tComision,tOtrosInter) FROM `{db}`.totales ORDER BY tAnoMes,tTipo"))
        ' Los totales del mes son las sumas de los pagos.
        Assert.Equal(Q($"SELECT CONCAT_WS('/',LEFT(pFechaSer,6),SUM(pTServPres),SUM(pServPresR)) FROM `{db}`.pagos GROUP BY LEFT(pFechaSer,6) ORDER BY 1"),
                     Q($"SELECT CONCAT_WS('/',tAnoMes,tServPres,tServPresR) FROM `{db}`.totales WHERE tTipo='&TOTAL' ORDER BY 1"))
        Dim lb As ListBox = Campo(f, "lbResultado")
        ' lbResultado shows one status line per table that was checked.
        Assert.Contains("pagos: OK", lb.Items.Cast(Of String)())
        ' Vuelta a abrir: no enseña el resultado anterior.
        f.Hide() : f.Show()
        ' Hiding and showing again clears the list from the previous run.
        Assert.Empty(lb.Items)

        ' Sin una tabla que la compañía necesita: la data está corrupta y totales no se toca.
        Ejecutar($"DROP TABLE `{db}`.contratados")
        ' Marks every totals row so the test can tell whether the failed rebuild changed any of
        ' them.
        Ejecutar($"UPDATE `{db}`.totales SET tServPres=1")
        Assert.Contains("está corrupta", Responder(Campo(f, "btnProceder")))
        Assert.Contains("contratados: no existe", lb.Items.Cast(Of String)())
        ' All nine rows from the earlier rebuild still hold 1, which shows that a corrupt company
        ' leaves totals untouched.
        Assert.Equal("9", Valor($"SELECT COUNT(*) FROM `{db}`.totales WHERE tServPres=1"))
    End Sub

    <Fact>
    Public Sub BackupYRestauracionDevuelvenLasFilas()
        Dim db = Cia("CIA ALFA")
        Dim otra = Cia("CIA BETA")
        Variables.CompanyInUse = db
        ' Desde la cinta (MdiMain.BackupRestore con FlagM 1).
        Variables.FlagM = 1
        Using c As New Contestador("Cancelar")
            Nuevo().BackupRestore()
            Assert.Contains("frmRestoreABS: Hacer Backup", c.Todo)
        End Using
        Dim f = Mostrar("frmRestoreABS")
        Dim clb As CheckedListBox = Campo(f, "clbLista")
        ' La compañía en uso ya marcada, la otra del cliente en la lista.
        Assert.Equal($"CIA ALFA  ({db})", String.Join(",", clb.CheckedItems.Cast(Of Object)()))
        Assert.Equal(2, clb.Items.Count)
        Assert.Contains("ha sido completado", Responder(Campo(f, "btnProcesar"), "OK"))
        ' Single throws unless the backup wrote exactly one file for this database.
        Dim archivo = Directory.GetFiles(Path.Combine(Carpeta, "Backups"), db & "_*.sql").Single()
        Dim antes = Q($"SELECT CONCAT_WS('/',codigo,cNombre) FROM `{db}`.contratados ORDER BY 1") & "|" &
                    Q($"SELECT CONCAT_WS('/',pID,codigo,pFechaSer,pTServPres,pDepartamento) FROM `{db}`.pagos ORDER BY 1")

        ' Cambios después del backup; la restauración los deshace.
        Ejecutar($"DELETE FROM `{db}`.pagos WHERE codigo='RUIZ'")
        Ejecutar($"UPDATE `{db}`.contratados SET cNombre='OTRO'")
        ' Changes the other company too, to show that restoring one backup does not touch it.
        Ejecutar($"UPDATE `{otra}`.contratados SET cNombre='BETA'")
        Variables.FlagM = 2
        ' Reopening in restore mode reloads the list with backup file names instead of companies.
        f.Hide() : f.Show()
        Assert.Equal(Path.GetFileName(archivo), clb.Items(0).ToString())
        clb.SetItemChecked(0, True)
        ' "Si" answers the confirmation, and "OK" answers the completion message.
        Dim t = Responder(Campo(f, "btnProcesar"), "Si", "OK")
        Assert.Contains("¿Seguro de continuar?", t)
        Assert.Contains("completada con éxito", t)
        Assert.Equal(antes, Q($"SELECT CONCAT_WS('/',codigo,cNombre) FROM `{db}`.contratados ORDER BY 1") & "|" &
                            Q($"SELECT CONCAT_WS('/',pID,codigo,pFechaSer,pTServPres,pDepartamento) FROM `{db}`.pagos ORDER BY 1"))
        Assert.Equal("BETA;BETA", Q($"SELECT cNombre FROM `{otra}`.contratados"))
    End Sub

    <Fact>
    Public Sub BackupYRestauracionRehusan()
        Dim db = Cia("CIA ALFA")
        Variables.FlagM = 1
        Dim f = Mostrar("frmRestoreABS")
        Dim clb As CheckedListBox = Campo(f, "clbLista")
        ' With nothing checked, the backup is refused and no file is written.
        clb.SetItemChecked(0, False)
        Assert.Contains("continuar con el Backup!", Responder(Campo(f, "btnProcesar"), "OK"))
        Assert.Empty(Directory.GetFiles(Path.Combine(Carpeta, "Backups")))
        clb.SetItemChecked(0, True)
        ' Makes one real backup so the restore checks below have a file to list.
        Responder(Campo(f, "btnProcesar"), "OK")

        Variables.FlagM = 2
        f.Hide() : f.Show()
        ' In restore mode with nothing checked, the restore is refused.
        Assert.Contains("continuar con el Restore!", Responder(Campo(f, "btnProcesar"), "OK"))
        ' "No" a la pregunta: nada se restaura.
        Ejecutar($"DELETE FROM `{db}`.pagos")
        clb.SetItemChecked(0, True)
        Assert.Contains("¿Seguro de continuar?", Responder(Campo(f, "btnProcesar"), "No"))
        Assert.Equal("0", Valor($"SELECT COUNT(*) FROM `{db}`.pagos"))
        ' "Borrar Backups": Salir no borra; Continúar borra el archivo.
        Dim archivo = clb.Items(0).ToString()
        Assert.Contains("se borrarán los backups", Responder(Campo(f, "btnBorrarBackups"), "Salir"))
        Assert.True(File.Exists(Path.Combine(Carpeta, "Backups", archivo)))
        Dim copia = Path.Combine(Carpeta, "copia.tmp")
        ' A spare copy, so the file can be put back after "Borrar Backups" removes it.
        File.Copy(Path.Combine(Carpeta, "Backups", archivo), copia)
        Responder(Campo(f, "btnBorrarBackups"), "Continúar")
        Assert.Empty(Directory.GetFiles(Path.Combine(Carpeta, "Backups")))
        Assert.Equal(0, clb.Items.Count)
        ' El archivo escogido ya no está en la carpeta.
        File.Copy(copia, Path.Combine(Carpeta, "Backups", archivo))
        f.Hide() : f.Show()
        clb.SetItemChecked(0, True)
        File.Delete(Path.Combine(Carpeta, "Backups", archivo))
        Assert.Contains("No encuentro el archivo de backup", Responder(Campo(f, "btnProcesar"), "OK"))
        Assert.Equal("0", Valor($"SELECT COUNT(*) FROM `{db}`.pagos"))
    End Sub

    ''' <summary>Teclea los campos de DatosEsp (nombre del control sin "tb" = valor): un WM_CHAR por letra, como el teclado.</summary>
    Private Sub Llenar(f As Form, ParamArray pares() As String)
        ' Takes pairs of control name and value, stepping by two. An odd trailing argument is
        ' skipped. Each box is cleared first so a refill replaces the old text.
        For i = 0 To pares.Length - 2 Step 2
            Dim t As TextBox = Campo(f, "tb" & pares(i))
            t.Text = ""
            For Each ch As Char In pares(i + 1)
                ' Sends &H102 (WM_CHAR) to the box's WndProc with the character code as wParam, so
                ' keyboard handling runs for each letter.
                Llamar(t, "WndProc", Message.Create(t.Handle, &H102, New IntPtr(AscW(ch)), IntPtr.Zero))
            Next
        Next
    End Sub

    <Fact>
    Public Sub DatosEspecialistaSeGuardanYSeLeen()
        ' Desde la cinta (Preferencias › Datos Especialista).
        Using c As New Contestador("Cancelar")
            ' The ribbon entry is private, so it is reached through Llamar. "Cancelar" closes the
            ' form it opens.
            Llamar(Nuevo(), "EntrarDatosEspecialista")
            Assert.Contains("DatosEsp: Datos del Especialista", c.Todo)
        End Using
        Dim f = Mostrar("DatosEsp")
        Llenar(f, "EspNom", "CONTABLES RIVERA", "EspDir1", "CALLE LUNA 5", "EspMun", "BAYAMON", "EspZip", "00959",
               "EspSS", "584-32-1987", "EspReg", "REG-8899", "EspPTIN", "P01234567", "EspNomPatr", "RIVERA CPA INC", "EspSSPatr", "660111222",
               "PersonaEmail", "rivera@example.com")
        DirectCast(Campo(f, "ckEspImpDatos"), CheckBox).Checked = True
        Assert.Contains("han sido salvados", Responder(Campo(f, "btnGuardar"), "OK"))
        ' A successful save closes and disposes the form.
        Assert.True(f.IsDisposed)
        Assert.True(File.Exists(FilesDef.GetDatosEspPath()))

        ' Leídos del archivo al volver a abrir la forma.
        FilesDef.DatosPrep = New FilesDef.DatosPreparador()
        Dim g = Mostrar("DatosEsp")
        ' Cada valor entero, también el seguro social con guiones y el registro de ocho.
        Assert.Equal("CONTABLES RIVERA/BAYAMON/00959/584-32-1987/REG-8899/RIVERA CPA INC/660111222/rivera@example.com/True",
                     String.Join("/", {"EspNom", "EspMun", "EspZip", "EspSS", "EspReg", "EspNomPatr", "EspSSPatr", "PersonaEmail"}.Select(Function(n) DirectCast(Campo(g, "tb" & n), Control).Text)) &
                     "/" & DirectCast(Campo(g, "ckEspImpDatos"), CheckBox).Checked)
        ' Reading the file also fills FilesDef.DatosPrep.
        Assert.Equal("CONTABLES RIVERA", FilesDef.DatosPrep.EspNom)
    End Sub

    <Fact>
    Public Sub DatosEspecialistaRehusaLoIncompleto()
        Dim f = Mostrar("DatosEsp")
        Dim guardar As Control = Campo(f, "btnGuardar")
        ' EspMun is left empty to trigger the required-field check first.
        Llenar(f, "EspNom", "CONTABLES RIVERA", "EspDir1", "CALLE LUNA 5", "EspMun", "", "EspZip", "00959")
        Assert.Contains("Algún campo requerido no está lleno", Responder(guardar, "OK"))
        ' "123456789" is rejected as a consecutive number.
        Llenar(f, "EspMun", "BAYAMON", "EspSS", "123456789")
        Assert.Contains("no puede ser consecutivo" & vbCrLf & "ni repetitivo", Responder(guardar, "OK"))
        ' El patronal no puede empezar con dos ceros (el del especialista sí, si no son tres).
        Llenar(f, "EspSS", "004321987", "EspSSPatr", "001234567")
        Assert.Contains("no puede tener dos ceros al principio", Responder(guardar, "OK"))
        Llenar(f, "EspSSPatr", "660111222")
        ' A patronal number without a corporation name is refused.
        Assert.Contains("tiene que entrar nombre de corporación", Responder(guardar, "OK"))
        Llenar(f, "EspNomPatr", "RIVERA CPA INC")
        DirectCast(Campo(f, "ckEspImpDatos"), CheckBox).Checked = True
        ' With the print box checked, fields left empty, such as EspPTIN, make the data
        ' incomplete.
        Assert.Contains("Los datos del Especialista no están completos", Responder(guardar, "OK"))
        Assert.False(f.IsDisposed)
        ' No refused save writes the data file.
        Assert.False(File.Exists(FilesDef.GetDatosEspPath()))
    End Sub

    <Fact>
    Public Sub LaCopiaDeSoporteAbre()
        Dim db = Cia("CIA ALFA")
        ' El usuario de soporte abre la compañía de otro cliente: recibe una copia de diagnóstico.
        Sesion("UsrSoporte")
        Database.SessionTenant = "sp_license_170"
        LoginScreen.TenantActual = "sp_license_170"
        Variables.CompanyInUse = db
        Dim mdi = Nuevo()
        Using c As New Contestador()
            mdi.SetUpOpeningForms()
            Assert.Equal("", c.Todo)
        End Using
        ' SetUpOpeningForms replaces CompanyInUse with the name of the diagnostic copy.
        Dim copia = Variables.CompanyInUse
        Assert.Matches("^aimdiag_[a-f0-9]{16}_[0-9]+_[0-9]+$", copia)
        Assert.True(Variables.CompOn)
        Assert.Equal("COPIA DE DIAGNÓSTICO - " & db, mdi.Text)
        Assert.Equal(db & "/UsrSoporte", Valor("SELECT CONCAT_WS('/',source_db,support_user) FROM sp_admin.sp_support_diagnostics WHERE diagnostic_db=@d", "@d", copia))
        ' The copy holds as many rows as the source in contratados, pagos and sysdat.
        For Each t In {"contratados", "pagos", "sysdat"}
            Assert.Equal(Q($"SELECT COUNT(*) FROM `{db}`.{t}"), Q($"SELECT COUNT(*) FROM `{copia}`.{t}"))
        Next
        Assert.Equal(2, Variables.TotEmpActive + Variables.TotEmpInactive)

        ' Otro usuario no puede abrir la compañía de otro cliente ni la copia.
        Sesion("jefe")
        Database.SessionTenant = "sp_license_170"
        LoginScreen.TenantActual = "sp_license_170"
        For Each nombre In {db, copia}
            Variables.CompanyInUse = nombre
            Using c As New Contestador()
                mdi.SetUpOpeningForms()
                Assert.Contains("No se pudo abrir la compañía", c.Todo)
            End Using
            Assert.False(Variables.CompOn)
        Next
    End Sub

End Class
