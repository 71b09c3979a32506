Partial Public Class MdiMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the company named by CompanyInUse, or by FileToOpen when CompanyInUse is blank, as the
    ''' MDI session. It decides whether the open is a normal one or a diagnostic copy, checks that
    ''' the company is registered and who may open it, opens the database and shows MainScreen. Any
    ''' missing company or any exception jumps to SinCompania. That path clears every company
    ''' variable and shows CrearEditarComp instead.
    ''' </summary>
    Public Sub SetUpOpeningForms()
        ' Holds the name shown in the title for diagnostic opens. For an aimdiag_ name it becomes
        ' the source_db. For a cross-tenant open it keeps the requested company, while
        ' CompanyInUse switches to the copy.
        Dim dbOpened As String = ""

        ' CompOn is cleared up front, so any failure below leaves the application with no open
        ' company. OpenCompanyProc relies on this.
        Variables.CompOn = False
        Dim openedDiag As Boolean = False

        ' ======================================================
        ' 1) DEFINIR COMPAÑÍA DE TRABAJO
        ' ======================================================
        Try
            ' A blank CompanyInUse with a pending FileToOpen moves the pending name into
            ' CompanyInUse. OpenCompanyProc blanks CompanyInUse on purpose so its chosen file
            ' arrives through this branch.
            If String.IsNullOrWhiteSpace(Variables.CompanyInUse) AndAlso
               Not String.IsNullOrWhiteSpace(Variables.FileToOpen) Then
                Variables.CompanyInUse = Variables.FileToOpen.Trim()
                Variables.FileToOpen = ""
            End If

            ' True only for one exact support user and tenant pair, compared case-insensitively.
            ' It gates the auto-reopen of diagnostics, opening aimdiag_ databases, and opening
            ' other tenants' companies.
            Dim esQbSupportPRUEBAS As Boolean =
                String.Equals(LoginScreen.UsuarioActual, "UsrSoporte", StringComparison.OrdinalIgnoreCase) AndAlso
                String.Equals(LoginScreen.TenantActual, "sp_license_170", StringComparison.OrdinalIgnoreCase)

            ' When the support account logs in with no company chosen, it reopens its last
            ' company. This happens only if that company is a registered diagnostic copy whose
            ' schema still exists, and the login row is an active admin.
            If String.IsNullOrWhiteSpace(Variables.CompanyInUse) AndAlso esQbSupportPRUEBAS Then

                Using con As New MySqlConnector.MySqlConnection(Database.GetMariaConStringSecurity())
                    con.Open()

                    ' COLLATE and CONVERT force one collation on both sides of each join. Mixing
                    ' information_schema and table collations would otherwise make the comparisons
                    ' fail.
                    Dim sqlUltimaDiag As String =
                    "SELECT l.db_name FROM sp_admin.sp_last_company l " &
                    "JOIN sp_admin.sp_support_diagnostics d ON d.diagnostic_db COLLATE utf8mb4_unicode_ci = l.db_name COLLATE utf8mb4_unicode_ci " &
                    "JOIN information_schema.SCHEMATA s ON CONVERT(s.SCHEMA_NAME USING utf8mb4) COLLATE utf8mb4_unicode_ci = d.diagnostic_db COLLATE utf8mb4_unicode_ci " &
                    "JOIN sp_admin.sp_users u ON u.tenant_key COLLATE utf8mb4_unicode_ci = l.tenant_key COLLATE utf8mb4_unicode_ci " &
                    "AND u.username COLLATE utf8mb4_unicode_ci = l.username COLLATE utf8mb4_unicode_ci " &
                    "WHERE l.tenant_key=@t AND l.username=@u AND d.support_user='UsrSoporte' AND u.active=1 AND LOWER(u.role)='admin' LIMIT 1"

                    Using cmd As New MySqlConnector.MySqlCommand(sqlUltimaDiag, con)
                        cmd.Parameters.AddWithValue("@t", LoginScreen.TenantActual)
                        cmd.Parameters.AddWithValue("@u", LoginScreen.UsuarioActual)

                        Dim r As Object = cmd.ExecuteScalar()

                        ' A null or DBNull result leaves CompanyInUse blank, so the next check
                        ' sends control to SinCompania.
                        If r IsNot Nothing AndAlso Not IsDBNull(r) Then
                            Variables.CompanyInUse = r.ToString().Trim()
                        End If
                    End Using
                End Using
            End If
            If String.IsNullOrWhiteSpace(Variables.CompanyInUse) Then GoTo SinCompania

            dbOpened = Variables.CompanyInUse

            Using conMaria As New MySqlConnector.MySqlConnection(Database.GetMariaConStringSecurity())
                conMaria.Open()

                ' A name starting with aimdiag_ is treated as a diagnostic copy. The ?. together
                ' with = True makes a Nothing name count as not a diagnostic.
                If (Variables.CompanyInUse?.StartsWith("aimdiag_", StringComparison.OrdinalIgnoreCase) = True) Then
                    If Not esQbSupportPRUEBAS Then
                        Throw New Exception("No tiene autorización para abrir compañías de diagnóstico.")
                    End If

                    ' Returns the source company of the copy only if the copy is registered for
                    ' the support user and its schema actually exists.
                    Dim sqlDiag As String =
                    "SELECT d.source_db " &
                    "FROM sp_admin.sp_support_diagnostics d " &
                    "JOIN information_schema.SCHEMATA s ON s.SCHEMA_NAME=d.diagnostic_db " &
                    "WHERE d.diagnostic_db=@db AND d.support_user='UsrSoporte' LIMIT 1"

                    Using cmdDiag As New MySqlConnector.MySqlCommand(sqlDiag, conMaria)
                        cmdDiag.Parameters.AddWithValue("@db", Variables.CompanyInUse)

                        Dim r As Object = cmdDiag.ExecuteScalar()

                        ' An unregistered copy, or one whose schema was dropped, is rejected
                        ' rather than opened as a normal company.
                        If r Is Nothing OrElse IsDBNull(r) Then
                            Throw New Exception("La copia de diagnóstico no existe o no está autorizada.")
                        End If

                        ' The copy itself stays in CompanyInUse and is what gets opened; dbOpened
                        ' only feeds the title and status text.
                        dbOpened = r.ToString()
                        openedDiag = True
                    End Using

                Else
                    Dim tenantDueno As String = ""

                    ' Siempre identificamos al tenant dueño de la compañía.
                    Dim sqlOwner As String =
                    "SELECT tenant_key FROM sp_admin.sp_companies WHERE db_name=@db AND active=1 LIMIT 1"

                    ' A company missing from sp_companies, or marked inactive, fails here before
                    ' any tenant or permission check.
                    Using cmdOwner As New MySqlConnector.MySqlCommand(sqlOwner, conMaria)
                        cmdOwner.Parameters.AddWithValue("@db", Variables.CompanyInUse)

                        Dim owner As Object = cmdOwner.ExecuteScalar()

                        If owner Is Nothing OrElse IsDBNull(owner) Then
                            Throw New Exception("La compañía no está registrada o está inactiva.")
                        End If

                        tenantDueno = owner.ToString()
                    End Using

                    ' The tenant comparison is case-insensitive. The support account opening
                    ' another client's company never opens it directly; it receives a generated
                    ' diagnostic copy instead.
                    If Not String.Equals(tenantDueno, LoginScreen.TenantActual, StringComparison.OrdinalIgnoreCase) Then

                        ' Solo el usuario de soporte puede abrir compañías de cualquier cliente.
                        If Not esQbSupportPRUEBAS Then
                            Throw New Exception("Esta compañía no pertenece al cliente conectado.")
                        End If

                        ' The wait cursor is restored in Finally, so it resets even when the copy
                        ' request throws.
                        Me.Cursor = Cursors.WaitCursor
                        Try
                            ' Task.Run followed by GetResult blocks the form until
                            ' ProcesarPruebasQbSupportEnLinea returns the new copy's database
                            ' name.
                            Dim dbDiag As String =
                            Task.Run(Function() ProcesarPruebasQbSupportEnLinea(LoginScreen.TenantActual, LoginScreen.UsuarioActual)).GetAwaiter().GetResult()

                            ' The name must be aimdiag_, then exactly 16 lowercase hex digits,
                            ' then two numeric groups. For example, aimdiag_0123456789abcdef_5_12
                            ' passes, while uppercase hex or a missing group is rejected.
                            If String.IsNullOrWhiteSpace(dbDiag) OrElse
                               Not System.Text.RegularExpressions.Regex.IsMatch(dbDiag, "^aimdiag_[a-f0-9]{16}_[0-9]+_[0-9]+$") Then
                                Throw New Exception("ABS no devolvió una copia de diagnóstico válida.")
                            End If
                            Variables.CompanyInUse = dbDiag
                            openedDiag = True
                        Finally
                            Me.Cursor = Cursors.Default
                        End Try

                    Else
                        ' Si es su propia compañía, se revisa que el usuario tenga permiso para abrirla.
                        Dim sqlPermiso As String =
                        "SELECT COUNT(*) FROM sp_admin.sp_users u " &
                        "JOIN sp_admin.sp_companies c ON c.tenant_key=u.tenant_key " &
                        "WHERE u.tenant_key=@t AND u.username=@u AND u.active=1 AND c.db_name=@db AND c.active=1 " &
                        "AND (LOWER(u.role)='admin' OR EXISTS " &
                        "(SELECT 1 FROM sp_admin.sp_user_companies uc WHERE uc.tenant_key=u.tenant_key AND uc.user_id=u.id AND uc.company_id=c.id AND uc.active=1))"

                        ' COUNT(*) is nonzero only when the user is active, the company is active,
                        ' and the user is either an admin or has an active row in
                        ' sp_user_companies for that company.
                        Using cmd As New MySqlConnector.MySqlCommand(sqlPermiso, conMaria)
                            cmd.Parameters.AddWithValue("@t", LoginScreen.TenantActual)
                            cmd.Parameters.AddWithValue("@u", LoginScreen.UsuarioActual)
                            cmd.Parameters.AddWithValue("@db", Variables.CompanyInUse)

                            If Convert.ToInt32(cmd.ExecuteScalar()) = 0 Then
                                Throw New Exception("No tiene permiso para abrir esta compañía.")
                            End If
                        End Using
                    End If
                End If
            End Using

            ' Runs after the access checks and uses CompanyInUse. In the cross-tenant case, that
            ' is already the diagnostic copy.
            If Not FilesDef.MariaDbExists(Variables.CompanyInUse) Then Throw New Exception("La base de datos no existe.")

            '======================================================
            ' 2) PREPARAR VARIABLES DE COMPAÑÍA
            ' ======================================================
            Variables.UCom = Variables.CompanyInUse
            ' FileToOpen and UCom are both set to the final database name before
            ' Database.OpenDatabase runs.
            Variables.FileToOpen = Variables.CompanyInUse

            ' 3) ABRIR COMPAÑÍA Y LEER DATOS DEL SISTEMA
            Database.OpenDatabase()

            ' OpenDatabase reports failure only through CompOn, which was cleared at the top of
            ' this method.
            If Not Variables.CompOn Then
                Throw New Exception("No se pudo abrir la base de datos.")
            End If

            ' OrElse short-circuits, so ReadDatosSys is not attempted when AlterTableOneTime
            ' fails.
            If Not Database.AlterTableOneTime() OrElse
               Not Database.ReadDatosSys() Then
                Throw New Exception("No se pudieron inicializar las tablas de la compañía.")
            End If
            Timer1.Enabled = True

            Database.ReadContratado()
            ' HayNom gates the report, tax-form, export and maintenance launchers further down
            ' this class.
            Variables.HayNom = Database.CheckSiHayPagos(Variables.answer <> 0)

            ' ======================================================
            ' 4) ACTUALIZAR MRU (PREVIAS) SEGÚN MANEJO VIEJO/NUEVO
            ' ======================================================
            If Not openedDiag Then
                ' Diagnostic copies are never added to the recent-companies list, though
                ' UpdatePreviaComp below still records them as the last company.
                MRU_Manager.RegistrarCompaniaReciente(Variables.CompanyInUse)
            End If

            If Not FilesDef.UpdatePreviaComp(Variables.CompanyInUse) Then
                Throw New Exception("No se pudo guardar la última compañía.")
            End If


            ' ======================================================
            ' 5) TÍTULO / BARRA DE ESTADO
            ' ======================================================
            If openedDiag Then
                ' Diagnostic opens show dbOpened. For an aimdiag_ name that is the source company;
                ' for a cross-tenant open it is the requested company rather than the copy's name.
                Me.Text = "COPIA DE DIAGNÓSTICO - " & dbOpened
                ToolStripFileInUse.Text = "COMPAÑÍA PRUEBA - " & dbOpened
            Else
                ' The title uses FilesDef.UC(0), while the status bar uses the database name.
                Me.Text = "Compañía en uso: " & FilesDef.UC(0)
                ToolStripFileInUse.Text = "Compañía en uso: " & Variables.CompanyInUse
            End If

            ' ======================================================
            ' 6) ABRIR MAIN SCREEN EN EL MDI ACTUAL
            ' ======================================================
            If MainScreen.IsDisposed Then MainScreen = Nothing

            ' If the default MainScreen instance was disposed, setting it to Nothing on the
            ' previous line makes this access create a fresh instance.
            MainScreen.MdiParent = Me
            MainScreen.Show()
            MainScreen.RefreshMain()
            ' lbPrueba is visible only for diagnostic opens.
            MainScreen.lbPrueba.Visible = openedDiag
            MainScreen.BringToFront()
        Catch ex As Exception
            ' Every failure above, including the access-denied messages thrown on purpose, is
            ' reported here and then falls through to the no-company state.
            DratavioErrorMsg.Show("No se pudo abrir la compañía: " & ex.Message,
                             MsgBoxStyle.Critical, "Atención")
            GoTo SinCompania
        End Try
        ' A successful open leaves here, so SinCompania's reset runs only on failure or when there
        ' is no company.
        Exit Sub

' Clears every company variable so no launcher guarded by CompOn can run. It then opens a new
' CrearEditarComp, maximized, as the starting screen.
SinCompania:
        ' ======================================================
        ' 7) NO HAY COMPAÑÍA ABIERTA
        ' ======================================================
        Me.Text = "No hay Compañía Abierta"
        Variables.CompanyInUse = ""
        Variables.UCom = ""
        Variables.FileToOpen = ""
        Variables.CompOn = False
        ToolStripFileInUse.Text = "Compañía en uso: NINGUNA"

        Dim OC As New CrearEditarComp()
        OC.MdiParent = Me
        OC.WindowState = FormWindowState.Maximized
        OC.Show()
    End Sub

    ''' <summary>
    ''' Opens a new, non-default CrearEditarComp instance, maximized inside this window.
    ''' </summary>
    Public Sub LoadForm()
        Dim OF1 As New CrearEditarComp()
        OF1.MdiParent = Me
        OF1.WindowState = FormWindowState.Maximized
        OF1.Show()
    End Sub

    ''' <summary>
    ''' Unlike the other launchers, this one closes every child, including MainScreen, before
    ''' showing the default CrearEditarComp instance.
    ''' </summary>
    Private Sub Tool2CEdDatComp_Click(sender As Object, e As EventArgs)
        If ActiveMdiChild IsNot Nothing AndAlso ActiveMdiChild.Name = "CrearEditarComp" Then Exit Sub
        Call CloseFormsALL()

        CrearEditarComp.MdiParent = Me
        CrearEditarComp.WindowState = FormWindowState.Maximized
        CrearEditarComp.Show()

    End Sub

    ''' <summary>
    ''' The launchers below share one order of checks: an open company, that the target is not
    ''' already the active child, then screen-specific conditions. After that they reuse an existing
    ''' child with the same Name, and only then show the default form instance.
    ''' </summary>
    Private Sub Tool2CECont_Click(sender As Object, e As EventArgs)
        If Variables.CompOn = False Then Exit Sub
        If ActiveMdiChild IsNot Nothing AndAlso ActiveMdiChild.Name = "Contratados" Then Exit Sub
        If Not MdiChildren Is Nothing Then
            For Each frm As Form In MdiChildren
                If frm.Name = "Contratados" Then
                    frm.Show()
                    frm.BringToFront()
                    Exit Sub
                End If
            Next
        End If
        Contratados.MdiParent = Me
        Contratados.WindowState = FormWindowState.Maximized
        Contratados.Show()
    End Sub

    Private Sub Tool2EditPagos_Click(sender As Object, e As EventArgs)
        If Variables.CompOn = False Then Exit Sub
        If ActiveMdiChild IsNot Nothing AndAlso ActiveMdiChild.Name = "Pagos" Then Exit Sub
        ' Pagos requires at least one contractor, active or inactive. With none, ErrMsgDialog
        ' shows the NoHayContratadosAun message instead.
        If Variables.TotEmpActive + Variables.TotEmpInactive < 1 Then
            Variables.MsgId = "NoHayContratadosAun"
            ErrMsgDialog.ShowDialog()
            Exit Sub
        End If

        If Not MdiChildren Is Nothing Then
            For Each frm As Form In MdiChildren
                If frm.Name = "Pagos" Then
                    frm.Show()
                    frm.BringToFront()
                    Exit Sub
                End If
            Next
        End If

        Pagos.MdiParent = Me
        Pagos.WindowState = FormWindowState.Maximized
        Pagos.Show()
    End Sub

    Private Sub Tool2ImpCkComp_Click(sender As Object, e As EventArgs)

        If Variables.CompOn = False Then Exit Sub
        If ActiveMdiChild IsNot Nothing AndAlso ActiveMdiChild.Name = "ImprimirCkComp" Then Exit Sub
        ' The check-printing screen also requires HayNom, which is set when the company is opened.
        ' Without it the click does nothing and shows no message.
        If Variables.HayNom = False Then Exit Sub
        If Variables.TotEmpActive + Variables.TotEmpInactive < 1 Then
            Variables.MsgId = "NoHayContratadosAun"
            ErrMsgDialog.ShowDialog()
            Exit Sub
        End If
        If Not MdiChildren Is Nothing Then
            For Each frm As Form In MdiChildren
                If frm.Name = "ImprimirCkComp" Then
                    frm.Show()
                    frm.BringToFront()
                    Exit Sub
                End If
            Next
        End If
        ImprimirCkComp.MdiParent = Me
        ImprimirCkComp.WindowState = FormWindowState.Maximized
        ImprimirCkComp.Show()

    End Sub

    Private Sub Tool2Contr_Click(sender As Object, e As EventArgs)
        If Variables.CompOn = False Then Exit Sub
        If ActiveMdiChild IsNot Nothing AndAlso ActiveMdiChild.Name = "Contribuciones" Then Exit Sub
        If Variables.HayNom = False Then Exit Sub
        If Variables.TotEmpActive + Variables.TotEmpInactive < 1 Then
            Variables.MsgId = "NoHayContratadosAun"
            ErrMsgDialog.ShowDialog()
            Exit Sub
        End If
        If Not MdiChildren Is Nothing Then
            For Each frm As Form In MdiChildren
                If frm.Name = "Contribuciones" Then
                    frm.Show()
                    frm.BringToFront()
                    Exit Sub
                End If
            Next
        End If
        Contribuciones.MdiParent = Me
        Contribuciones.WindowState = FormWindowState.Maximized
        Contribuciones.Show()

    End Sub

    Private Sub Tool2F480_Click(sender As Object, e As EventArgs)
        ' Demo mode blocks Formas480 regardless of SiWpd, whereas Otras480x and PagoDirecto allow
        ' demo users when SiWpd is True.
        If Variables.Demo = "Si" Then
            Variables.DemoMensaje()
            Exit Sub
        End If
        If Variables.CompOn = False Then Exit Sub
        If ActiveMdiChild IsNot Nothing AndAlso ActiveMdiChild.Name = "Formas480" Then Exit Sub
        If Variables.HayNom = False Then Exit Sub

        If Variables.TotEmpActive + Variables.TotEmpInactive < 1 Then
            Variables.MsgId = "NoHayContratadosAun"
            ErrMsgDialog.ShowDialog()
            Exit Sub
        End If

        If Not MdiChildren Is Nothing Then
            For Each frm As Form In MdiChildren
                If frm.Name = "Formas480" Then
                    frm.Show()
                    frm.BringToFront()
                    Exit Sub
                End If
            Next
        End If

        Formas480.MdiParent = Me
        Formas480.WindowState = FormWindowState.Maximized
        Formas480.Show()
    End Sub

    Private Sub Tool2Inf_Click(sender As Object, e As EventArgs)
        If Variables.CompOn = False Then Exit Sub
        If ActiveMdiChild IsNot Nothing AndAlso ActiveMdiChild.Name = "Informes" Then Exit Sub
        If Variables.HayNom = False Then Exit Sub
        If Variables.TotEmpActive + Variables.TotEmpInactive < 1 Then
            Variables.MsgId = "NoHayContratadosAun"
            ErrMsgDialog.ShowDialog()
            Exit Sub
        End If

        If Not MdiChildren Is Nothing Then
            For Each frm As Form In MdiChildren
                If frm.Name = "Informes" Then
                    frm.Show()
                    frm.BringToFront()
                    Exit Sub
                End If
            Next
        End If
        Informes.MdiParent = Me
        Informes.WindowState = FormWindowState.Maximized
        Informes.Show()

    End Sub

    Private Sub Tool2Export_Click(sender As Object, e As EventArgs)

        If Variables.CompOn = False Then Exit Sub
        If ActiveMdiChild IsNot Nothing AndAlso ActiveMdiChild.Name = "ExportQBWPT" Then Exit Sub
        If Variables.HayNom = False Then Exit Sub
        If Variables.TotEmpActive + Variables.TotEmpInactive < 1 Then
            Variables.MsgId = "NoHayContratadosAun"
            ErrMsgDialog.ShowDialog()
            Exit Sub
        End If

        If Not MdiChildren Is Nothing Then
            For Each frm As Form In MdiChildren
                If frm.Name = "ExportQBWPT" Then
                    frm.Show()
                    frm.BringToFront()
                    Exit Sub
                End If
            Next
        End If
        ExportQBWPT.MdiParent = Me
        ExportQBWPT.WindowState = FormWindowState.Maximized
        ExportQBWPT.Show()

    End Sub

    Private Sub ToolStrip480x_Click(sender As Object, e As EventArgs)
        ' And is not short-circuiting, so both flags are always evaluated. Demo users are blocked
        ' only when SiWpd is False.
        If Variables.Demo = "Si" And Variables.SiWpd = False Then
            Variables.DemoMensaje()
            Exit Sub
        End If
        If Variables.CompOn = False Then Exit Sub
        If ActiveMdiChild IsNot Nothing AndAlso ActiveMdiChild.Name = "Otras480x" Then Exit Sub

        ' Unlike Formas480, this screen needs contractors but does not require HayNom.
        If Variables.TotEmpActive + Variables.TotEmpInactive < 1 Then
            Variables.MsgId = "NoHayContratadosAun"
            ErrMsgDialog.ShowDialog()
            Exit Sub
        End If

        If Not MdiChildren Is Nothing Then
            For Each frm As Form In MdiChildren
                If frm.Name = "Otras480x" Then
                    frm.Show()
                    frm.BringToFront()
                    Exit Sub
                End If
            Next
        End If

        Otras480x.MdiParent = Me
        Otras480x.WindowState = FormWindowState.Maximized
        Otras480x.Show()

    End Sub

    Private Sub ToolStripPagoDir(sender As Object, e As EventArgs)
        If Variables.Demo = "Si" And Variables.SiWpd = False Then
            Variables.DemoMensaje()
            Exit Sub
        End If
        If Variables.CompOn = False Then Exit Sub
        If ActiveMdiChild IsNot Nothing AndAlso ActiveMdiChild.Name = "PagoDirecto" Then Exit Sub

        ' PagoDirecto follows the same demo and contractor rules as Otras480x and does not check
        ' HayNom.
        If Variables.TotEmpActive + Variables.TotEmpInactive < 1 Then
            Variables.MsgId = "NoHayContratadosAun"
            ErrMsgDialog.ShowDialog()
            Exit Sub
        End If

        If Not MdiChildren Is Nothing Then
            For Each frm As Form In MdiChildren
                If frm.Name = "PagoDirecto" Then
                    frm.Show()
                    frm.BringToFront()
                    Exit Sub
                End If
            Next
        End If

        PagoDirecto.MdiParent = Me
        PagoDirecto.WindowState = FormWindowState.Maximized
        PagoDirecto.Show()

    End Sub

    ''' <summary>
    ''' Maintenance requires payments on record (HayNom). It opens modally, so the main window waits
    ''' until it closes.
    ''' </summary>
    Private Sub ReconstruccionDatos(sender As Object, e As EventArgs)
        If Variables.HayNom = False Then
            Variables.MsgId = "NoHayPagosAun"
            ErrMsgDialog.ShowDialog()
            Exit Sub
        End If

        Dim test1 As New Mantenimiento
        test1.ShowDialog()

    End Sub

    ''' <summary>
    ''' Both the menu item and the toolbar button route through OpenCompanyProc.
    ''' </summary>
    Private Sub ArcAbrCom_Click(sender As Object, e As EventArgs) Handles ArcAbrCom.Click
        OpenCompanyProc()
    End Sub

    Private Sub ToolAbrirPla_Click(sender As Object, e As EventArgs)
        OpenCompanyProc()
    End Sub

    Private Sub ToolProgQuavidex_Click(sender As Object, e As EventArgs)
        System.Diagnostics.Process.Start("http://www.vendor-home.example")
    End Sub

    Private Sub ToolProgDratavioForum_Click(sender As Object, e As EventArgs)
        System.Diagnostics.Process.Start("http://www.vendor-forum.example/index.php")
    End Sub

    Private Sub ToolDatosEsp_Click(sender As Object, e As EventArgs)
        ' The default DatosEsp instance is disposed before the demo check, so the next ShowDialog
        ' always builds a new instance.
        DatosEsp.Dispose()
        If Variables.Demo = "Si" And Variables.SiWpd = False Then
            Variables.DemoMensaje()
            Exit Sub
        End If

        DatosEsp.ShowDialog()
    End Sub

    Private Sub Acerca_Click(sender As Object, e As EventArgs)
        Variables.i2 = 1
        SplashScreen.ShowDialog()
    End Sub

    Private Sub ToolContrasena_Click(sender As Object, e As EventArgs)
        ' The password screen is refused until a company is open.
        If Variables.CompOn = False Then
            Variables.MsgId = "ContrasenaAbrirComp"
            ErrMsgDialog.ShowDialog()
            Exit Sub
        End If
        Variables.FicE = 117       '117 es segunda contrasena
        Contrasena.ShowDialog()
    End Sub

    Private Sub QueHayDNuevo_Click(sender As Object, e As EventArgs)
        QueHayDeNuevo.ShowDialog()
    End Sub

    ''' <summary>
    ''' Closes every child except MainScreen. It is used before switching or creating companies so
    ''' the main panel survives.
    ''' </summary>
    Public Sub CloseAllForms()
        If Not MdiChildren Is Nothing Then
            For Each frmr As Form In MdiChildren
                If (TypeOf frmr Is MainScreen) Then
                Else
                    frmr.Close()
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Closes every child, MainScreen included. Timer1_Tick uses it when the company is locked out.
    ''' </summary>
    Public Sub CloseAllFormsNone()
        If Not MdiChildren Is Nothing Then
            For Each frmr As Form In MdiChildren
                frmr.Close()
            Next
        End If
    End Sub

    ''' <summary>
    ''' Hides each child before closing it, so children disappear at once even if their closing
    ''' logic takes time.
    ''' </summary>
    Public Sub CloseFormsALL()
        If Not MdiChildren Is Nothing Then
            For Each frmr As Form In MdiChildren
                frmr.Hide()
                frmr.Close()
            Next
        End If
    End Sub

    ''' <summary>
    ''' Lets the user pick a company, refuses one that is being re-migrated, then reopens through
    ''' SetUpOpeningForms. Cancelling the picker or returning no name leaves the current company
    ''' open.
    ''' </summary>
    Public Sub OpenCompanyProc()
        Dim mostrarTodasLasCompanias As Boolean = False
        mostrarTodasLasCompanias = True
        If Not mostrarTodasLasCompanias Then
            If Not FilesDef.HayCompaniasParaUsuarioActual_Dratavio() Then
                Variables.MsgId = "NoexistenMasAbrirOConvertir"
                ErrMsgDialog.ShowDialog()
                Exit Sub
            End If
        End If
        ' The picker reports its choice only through Variables.FileToOpen; the dialog result just
        ' says whether to continue.
        Using OC As New OpenCustomer()
            OC.MostrarTodasLasCompanias = mostrarTodasLasCompanias
            If OC.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        End Using

        If String.IsNullOrWhiteSpace(Variables.FileToOpen) Then Exit Sub

        Dim DefFile As String = Variables.FileToOpen.Trim()

        ' Preservar contexto previo y usar Variables.FileToOpen como destino seguro
        Dim prevCompany As String = Variables.CompanyInUse
        ' CompanyInUse points at the chosen name only around the CompaniaEnRemigracion call, and
        ' is restored on the refusal path.
        Variables.CompanyInUse = DefFile

        ' Verificar si la compañía está reservada por re-migración
        If Database.CompaniaEnRemigracion() Then
            Variables.CompanyInUse = prevCompany
            ' FileToOpen is cleared on refusal so a later SetUpOpeningForms call cannot pick up
            ' the rejected company.
            Variables.FileToOpen = ""
            DratavioErrorMsg.Show("Esta compañía está en proceso de re-migración. Intente más tarde.", MsgBoxStyle.Exclamation, "Atención")
            Exit Sub
        End If

        Variables.CompanyInUse = prevCompany
        ' CompanyInUse ends up blank, which makes SetUpOpeningForms take the chosen name from
        ' FileToOpen.
        Variables.CompanyInUse = ""

        ' Other children are closed before opening, while MainScreen is kept; SetUpOpeningForms
        ' then re-shows and refreshes it.
        CloseAllForms()
        SetUpOpeningForms()

        ' On failure SetUpOpeningForms has already shown the error and CrearEditarComp, so the
        ' recent list is not refreshed.
        If Not Variables.CompOn Then Exit Sub

        MainScreen.SetCompaniasPrevias()

    End Sub

    Public Sub MensajeTemp()
        Variables.MsgId = "GenToolAunNoProg"
        ErrMsgDialog.ShowDialog()
    End Sub

    Public Sub OpenCrearCompania()
        ' Creates a new instance rather than using the default one, and it is not maximized,
        ' unlike the other CrearEditarComp openings.
        CloseAllForms()
        Dim CEC As New CrearEditarComp
        CEC.MdiParent = Me
        CEC.Show()
    End Sub

    ''' <summary>
    ''' Acts only when FilesDef.UC(22) is non-empty, and always disables itself, so each enabling
    ''' gives at most one prompt. If Contrasena leaves FicE at 144 the company stays open; any other
    ''' value closes everything and resets to CrearEditarComp.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        If FilesDef.UC(22) <> "" Then
            Timer1.Enabled = False
            Variables.FicE = 101           'Contra completa
            Contrasena.ShowDialog()
            If Variables.FicE = 144 Then Exit Sub
            CloseAllFormsNone()
            Variables.CompOn = False
            Me.Text = "No Hay Compañía Abierta"
            ToolStripFileInUse.Text = "Compañía en uso: NINGUNA"
            Variables.Udir = ""
            Variables.UCom = ""
            Variables.answer = 156               'Para que Contrasena abra CrearEditComp
            Dim OC As New CrearEditarComp
            OC.WindowState = FormWindowState.Maximized
            OC.MdiParent = Me
            OC.Show()
            ' answer is restored to 0 once CrearEditarComp has been shown, so it does not leak
            ' into later dialogs.
            Variables.answer = 0
        End If
        Timer1.Enabled = False
    End Sub

    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        ' Ticks are ignored while the interval is below 1200 ms. Once it is 1200 or more, the
        ' timer stops itself and openAdvScreen runs once.
        If Timer2.Interval < 1200 Then Exit Sub
        Timer2.Enabled = False
        openAdvScreen()
    End Sub

    Private Sub Timer3_Tick(sender As Object, e As EventArgs) Handles Timer3.Tick
        Timer3.Enabled = False
        Dim EstaD As String
    End Sub

#Region "Timer 4 Inactive"        ' --------------------- TIMER 4 Inactivo

    ''' <summary>
    ''' Idle time is measured against LastAppActivity on every tick. With idle at 5.3 minutes the
    ''' warning appears once: an answer of 1 exits, 0 resets the clock and clears the flag, and any
    ''' other answer falls through to the 7-minute check.
    ''' </summary>
    Private Sub Timer4_Tick(sender As Object, e As EventArgs) Handles Timer4.Tick
        If Saliendo Then
            ReleaseExit()
            Exit Sub
        End If
        Dim idle As Double =
            (DateTime.Now - Variables.LastAppActivity).TotalMinutes

        ' AVISO A LOS 5 MINUTOS (solo una vez)
        If idle >= 5 AndAlso Not AvisoInactividadMostrado Then

            AvisoInactividadMostrado = True

            Variables.MsgId = "CierreInactivo"
            ' A dialog of its own: the ErrMsgDialog default instance may already be open with
            ' another message, and an open form can't be shown as a dialog again. While it waits,
            ' Mono does not tick Timer4 again (Windows does): reloj repeats the tick for the
            ' 7-minute exit below.
            Using aviso As New ErrMsgDialog, reloj As New Windows.Forms.Timer With {.Interval = Timer4.Interval}
                AddHandler reloj.Tick, Sub() If Timer4.Enabled Then Timer4_Tick(reloj, EventArgs.Empty)
                reloj.Start()
                aviso.ShowDialog()
            End Using

            ' idle was computed before the modal dialog. The time the user spends in the dialog is
            ' not counted until the next tick.
            If Variables.answer = 1 Then
                ReleaseExit()
                Exit Sub

            ElseIf Variables.answer = 0 Then
                Variables.LastAppActivity = DateTime.Now
                AvisoInactividadMostrado = False
                Exit Sub
            End If
        End If

        ' CIERRE REAL A LOS 7 MINUTOS
        If idle >= 7 Then
            ' From 7 minutes on, this runs on every tick whether or not the warning was answered.
            ReleaseExit()
        Else
            ' NO hagas otra consulta a la BD aquí
        End If

    End Sub

    ' True once ReleaseExit has begun closing the open dialogs.
    Private Saliendo As Boolean = False

    ''' <summary>
    ''' Timer4 is stopped first so no further tick can start another shutdown while the session is
    ''' being released. Under Mono, Application.Exit inside a dialog's message loop closes every
    ''' window but leaves the loops below it waiting for ever (the program stays, with no window):
    ''' open dialogs are closed first, the newest one on each tick, and the tick after the last
    ''' one exits.
    ''' </summary>
    Private Sub ReleaseExit()
        Dim dialogos = Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal).ToList()
        If dialogos.Count > 0 Then
            Saliendo = True
            dialogos.Last().Close()
            Exit Sub
        End If
        Timer4.Stop()
        Database.ReleaseUserSession()
        Application.Exit()
    End Sub

    Public Sub Timer5_Tick(sender As Object, e As EventArgs) Handles Timer5.Tick
        ' Runs once per enabling. The file's presence alone triggers QueHayDeNuevo, and a failed
        ' delete is ignored, so the screen may show again on the next start.
        Timer5.Enabled = False
        Dim lastUpdPath As String = IO.Path.Combine(Variables.AppDir, "aupd.spsc")
        If IO.File.Exists(lastUpdPath) Then
            Dim qh As New QueHayDeNuevo()
            qh.ShowDialog()
            ' Eliminar el archivo para que no vuelva a mostrarse
            Try : IO.File.Delete(lastUpdPath) : Catch : End Try
        End If
    End Sub

#End Region

    Private Sub Timer6_Tick(sender As Object, e As EventArgs) Handles Timer6.Tick
        Timer6.Enabled = False
        SplashScreen.Show()
        Threading.Thread.Sleep(8000)
    End Sub

    ''' <summary>Corre para detectar cuando un usuario se desconecta y poder actualizar la tabla de usuarios.</summary>
    Private Sub Timer9_Tick(sender As Object, e As EventArgs) Handles Timer9.Tick
        ' Runs only while a session user is set. It touches last_seen only for rows still marked
        ' is_logged=1, so a session already logged out is not revived.
        Try
            If String.IsNullOrWhiteSpace(Database.SessionUser) Then Exit Sub

            ' Opens a new connection on each tick instead of reusing the company connection, so
            ' the heartbeat does not depend on a company being open.
            Using conObs As New MySqlConnector.MySqlConnection(Database.GetMariaConStringSecurity())
                conObs.Open()

                ' Timer9: se actualiza last_seen con NOW().
                Dim sqlHb As String =
                    "UPDATE dratavio_users " &
                    "SET last_seen=NOW() " &
                    "WHERE tenant_key=@t AND username=@u AND is_logged=1;"

                Using cmdUp As New MySqlConnector.MySqlCommand(sqlHb, conObs)
                    cmdUp.Parameters.AddWithValue("@t", Database.SessionTenant)
                    cmdUp.Parameters.AddWithValue("@u", Database.SessionUser)
                    cmdUp.ExecuteNonQuery()
                End Using
            End Using

        Catch
            ' Silencioso
        End Try
    End Sub

End Class
