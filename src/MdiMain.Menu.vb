Imports System.IO
Imports MySqlConnector

Partial Public Class MdiMain
    Inherits System.Windows.Forms.Form
    Implements IMessageFilter

    ''' <summary>
    ''' Keeps a launch counter in the Adv.sppr file under AppDir. The counter only runs while SiWpd
    ''' is False, a company is open, and Demo is anything but "No". For example, if the file holds
    ''' 8, the counter becomes 9, the file is deleted and Timer2 starts; the next call then writes 1
    ''' again.
    ''' </summary>
    Private Sub AdvertisingScreenWrite()

        ' Each guard exits before the file is touched, so outside demo use with an open company
        ' the counter never changes.
        If SiWpd = True Then
            Exit Sub
        End If

        If CompOn = False Then
            Exit Sub
        End If

        If Demo = "No" Then
            Exit Sub
        End If

        ' FileTemp is a shared field, so this call replaces whatever path another routine left in
        ' it.
        FileTemp = AppDir & "Adv.sppr"

        Dim objWriter As StreamWriter

        ' On first use there is no file, so counting starts at 1.
        If Not System.IO.File.Exists(FileTemp) Then

            ' The writer appends, but because the file does not exist yet it ends up holding only
            ' this single line.
            objWriter = My.Computer.FileSystem.OpenTextFileWriter(FileTemp, True)
            objWriter.WriteLine(1)
            objWriter.Close()

        Else

            ' Sets i2 to the stored count plus one.
            AdvertisingScreenRead()

            ' Deleting before reopening in append mode leaves only the new count in the file, so a
            ' stored 3 is replaced by 4 instead of growing line by line.
            If i2 <= 8 Then
                System.IO.File.Delete(FileTemp)

                objWriter = My.Computer.FileSystem.OpenTextFileWriter(FileTemp, True)

                objWriter.WriteLine(i2)
                objWriter.Close()
            Else
                ' From the ninth call on, the file is removed, which resets the cycle; Timer2
                ' takes over from here.
                System.IO.File.Delete(FileTemp)
                Timer2.Enabled = True
                Exit Sub

            End If

        End If

    End Sub

    ''' <summary>
    ''' Reads the whole file and converts it with CInt, so a non-numeric or empty file throws here
    ''' without being caught. i2 is a shared field, and the ACERCA menu branch also sets it to 1.
    ''' </summary>
    Private Sub AdvertisingScreenRead()

        Dim objReader As New StreamReader(AppDir & "\" & "Adv.sppr")
        Dim sLine As String

        sLine = objReader.ReadToEnd()
        objReader.Close()
        i2 = CInt(sLine)
        i2 = i2 + 1


    End Sub

    ''' <summary>
    ''' Shows AdvScreenFrm modally, blocking the main window until it closes.
    ''' </summary>
    Private Sub openAdvScreen()
        AdvScreenFrm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Runs before every menu action and uses the key stored in b1. The keys listed below leave
    ''' open MDI children alone, because they are dialogs, utilities, or company and backup actions.
    ''' Any other key closes all forms first, so choosing toolCrearPagos while Contratados is open
    ''' closes Contratados before Pagos appears.
    ''' </summary>
    Private Sub CuandoCierroTodo()

        If b1 = "ACERCA" Then
            Exit Sub
        End If

        If b1 = "Menu_Calculadora" Then
            Exit Sub
        End If

        If b1 = "toolContrasena" Then
            Exit Sub
        End If

        If b1 = "toolAyuda" Then
            Exit Sub
        End If

        If b1 = "toolReconstruirBaseDatos" Then
            Exit Sub
        End If

        If b1 = "toolHacerBackup" Then
            Exit Sub
        End If

        If b1 = "toolEntrarDatosEspecialista" Then
            Exit Sub
        End If

        If b1 = "EnviarEscenario" Then
            Exit Sub
        End If

        If b1 = "AbrirCompania" Then
            Exit Sub
        End If

        If b1 = "toolReiniciarTablas" Then
            Exit Sub
        End If

        If b1 = "toolRestaurarBackup" Then
            Exit Sub
        End If

        If b1 = "toolHacerBackup" Then
            Exit Sub
        End If

        If b1 = "toolReconstruirBaseDatos" Then
            Exit Sub
        End If

        If b1 = "CrearEditarCompanias" Then
            Exit Sub
        End If

        If b1 = "Contrasena" Then
            Exit Sub
        End If

        CloseAllForms()

    End Sub

    ' The email text tb02_Validated refused last.
    Private EmailRechazado As String = ""

    ''' <summary>
    ''' An empty box is accepted, so no email is a valid choice. Text that fails EmailAddressCheck
    ''' shows the CSIPag1Email message once and returns focus to the box. Under Mono every
    ''' re-activation of this MDI window (the message closing) moves the focus to the MDI child and
    ''' validates the box again: the text already refused is not refused again.
    ''' </summary>
    Private Sub tb02_Validated(sender As Object, e As EventArgs) Handles tb02.Validated
        If tb02.Text = String.Empty Then
            Exit Sub
        End If
        If EmailAddressCheck(tb02.Text) = False AndAlso tb02.Text <> EmailRechazado Then
            EmailRechazado = tb02.Text
            MsgId = "CSIPag1Email"
            ErrMsgDialog.ShowDialog()
            tb02.Focus()
        End If

    End Sub

    ''' <summary>
    ''' One query joins the current tenant's active user row to its license row on tenant_key. The
    ''' user's own email wins. Otherwise the license email is copied into the user row and returned.
    ''' The result is "" when there is no active user row, when both emails are blank, or when any
    ''' exception occurs. For example, a blank user email with a license email of a@b updates the
    ''' user row and returns a@b.
    ''' </summary>
    Private Function ObtenerEmailReporte() As String

        Try
            ' Each Using block closes its resource on every return path, including the early
            ' returns inside the reader block.
            Using cn As New MySqlConnection(GetMariaConStringSecurity())
                cn.Open()

                ' 1) primero intentamos email personal
                Dim s As String =
                    "SELECT u.email,l.email " &
                    "FROM sp_admin.sp_users u " &
                    "LEFT JOIN sp_admin.sp_licenses l ON l.tenant_key=u.tenant_key " &
                    "WHERE u.tenant_key=@t AND u.username=@u AND u.active=1 LIMIT 1"

                Using cmd As New MySqlCommand(s, cn)
                    cmd.Parameters.AddWithValue("@t", LoginScreen.TenantActual)
                    cmd.Parameters.AddWithValue("@u", LoginScreen.UsuarioActual)

                    Using dr As MySqlDataReader = cmd.ExecuteReader()
                        ' No active user matches this tenant and user name.
                        If Not dr.Read() Then
                            Return ""
                        End If

                        ' Trimming before the test means an email made only of spaces counts as
                        ' missing, and IsDBNull guards NULL columns.
                        Dim userEmail As String = If(dr.IsDBNull(0), "", CStr(dr.GetString(0).Trim()))
                        If userEmail <> "" Then
                            Return userEmail
                        End If

                        ' 2) si no tiene email personal, tomamos el de sp_licenses
                        Dim licEmail As String = If(dr.IsDBNull(1), "", CStr(dr.GetString(1).Trim()))
                        If licEmail = "" Then
                            Return ""
                        End If

                        ' The reader must be closed before the UPDATE, because MySqlConnector
                        ' allows only one open reader per connection.
                        dr.Close()

                        ' 3) lo copiamos al user (backfill)
                        Dim su As String =
                            "UPDATE sp_admin.sp_users " &
                            "SET email=@e " &
                            "WHERE tenant_key=@t AND username=@u AND active=1 " &
                            "AND (email IS NULL OR TRIM(email)='')"

                        ' The WHERE clause only fills NULL or blank emails, so an email saved in
                        ' the meantime is never overwritten.
                        Using cmd2 As New MySqlCommand(su, cn)
                            cmd2.Parameters.AddWithValue("@e", licEmail)
                            cmd2.Parameters.AddWithValue("@t", LoginScreen.TenantActual)
                            cmd2.Parameters.AddWithValue("@u", LoginScreen.UsuarioActual)
                            cmd2.ExecuteNonQuery()
                        End Using

                        Return licEmail
                    End Using
                End Using
            End Using
        Catch ex As Exception
            ' The error is shown to the user, and the empty result means the panel opens with an
            ' empty box.
            DratavioErrorMsg.Show(ex.Message, MsgBoxStyle.Critical, "Atención")
            Return ""
        End Try

    End Function


    ''' <summary>
    ''' Overwrites the active user's email with the trimmed box text, even when that text is empty.
    ''' It has no Try, so connection or SQL errors reach the caller.
    ''' </summary>
    Private Sub GuardarEmailReporte()
        Using cn As New MySqlConnection(GetMariaConStringSecurity())
            cn.Open()

            Dim s As String =
                "UPDATE sp_admin.sp_users SET email=@email " &
                "WHERE tenant_key=@t AND username=@u AND active=1"

            Using cmd As New MySqlCommand(s, cn)
                cmd.Parameters.AddWithValue("@email", tb02.Text.Trim())
                cmd.Parameters.AddWithValue("@t", LoginScreen.TenantActual)
                cmd.Parameters.AddWithValue("@u", LoginScreen.UsuarioActual)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Stores the tool key in b1 first, because CuandoCierroTodo decides from b1 whether to close
    ''' open windows. The Select then opens the chosen screen.
    ''' </summary>
    Private Sub MenuStrip_ToolClick(sender As Object, e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles MenuStrip.ToolClick
        b1 = DirectCast(e, Infragistics.Win.UltraWinToolbars.ToolEventArgs).Tool.Key
        CuandoCierroTodo()
        Select Case DirectCast(e, Infragistics.Win.UltraWinToolbars.ToolEventArgs).Tool.Key
            Case "Administrador"
                ' Demo sessions are refused before any administrator check.
                If SessionIsDemo Then
                    MsgId = "mDemoRestricted"
                    ErrMsgDialog.ShowDialog()
                    Return
                End If
                ' AdministratorRole reports through the shared answer field, where 99 means access
                ' was not granted. The branch resets answer to 0 so later checks do not see a
                ' stale 99; the same pattern repeats below.
                AdministratorRole()
                If answer = 99 Then
                    answer = 0
                    Exit Sub
                End If
                Administracion.MdiParent = Me
                Administracion.Show()
            Case "ACERCA"
                i2 = 1
                SplashScreen.ShowDialog()
            Case "EnviarEscenario"
                ' The email is loaded before the panel shows, so the box already holds the current
                ' value.
                tb02.Text = ObtenerEmailReporte()
                Panel2.Visible = True
                Panel2.Parent = Me
                Panel2.BringToFront()
                Panel2.Focus()
                tb01.Focus()
            Case "Menu_Calculadora"
                ' Starts the calculator from a fixed system path; the returned process is not
                ' used.
                Dim myProcess As System.Diagnostics.Process = System.Diagnostics.Process.Start("C:\Windows\System32\calc.exe")
            ' Both keys need the administrator role. Without an open company, a message is shown
            ' and answer is cleared instead of opening Contrasena.
            Case "Contrasena", "toolContrasena"
                AdministratorRole()
                If answer = 99 Then
                    answer = 0
                    Exit Sub
                End If
                If CompOn = False Then
                    MsgId = "ContrasenaAbrirComp"
                    ErrMsgDialog.ShowDialog()
                    answer = 0
                Else
                    FicE = 117
                    Contrasena.ShowDialog()
                End If
            Case "toolAyuda"
                ' AbrirDireccion opens the address in the default browser.
                AbrirDireccion("http://forum.soporte-nomina.example/")
            Case "AbrirCompania"
                OpenCompanyProc()
            Case "CrearEditarCompanias"
                AdministratorRole()
                If answer = 99 Then
                    answer = 0
                    Exit Sub
                End If
                CrearEditarComp.MdiParent = Me
                CrearEditarComp.Show()
            Case "CerrarCompania"
                AdministratorRole()
                If answer = 99 Then
                    answer = 0
                    Exit Sub
                End If
                ' After the administrator check, CerrarCompania still asks the user to confirm.
                CerrarCompania()
            Case "toolCrearEmpleado"
                TrabajarConContratados()
            Case "toolCrearPagos"
                Call TrabajarConNominas()
            Case "toolImprimirChequeNomina"
                Call ImprimirCksComprobantes()
            Case "toolContribucionesMensuales"
                Call TrabajarConContribuciones()
            Case "toolChequesImpresos"
                ' FlagM tells Informes which report to show, so it must be set before
                ' TrabajarConInformes. If the check fails, FlagM is still left changed.
                FlagM = 0
                Call TrabajarConInformes()
            Case "toolPagosAdicDep"
                FlagM = 1
                Call TrabajarConInformes()
            Case "toolPagosAdicProy"
                FlagM = 4
                Call TrabajarConInformes()
            Case "toolDedFijaDep"
                FlagM = 2
                Call TrabajarConInformes()
            Case "toolDedFijaProy"
                FlagM = 3
                Call TrabajarConInformes()
            Case "toolTotalesFecha"
                FlagM = 5
                Call TrabajarConInformes()
            Case "Datos Personales"
                FlagM = 6
                Call TrabajarConInformes()
            Case "toolHorasTrabajadas"
                FlagM = 7
                Call TrabajarConInformes()
            ' toolHorasTrabajadas and toolHorasPorContratado share value 7, just as Datos
            ' Personales and toolDatosContratados share 6, so each pair opens the same report.
            Case "toolHorasPorContratado"
                FlagM = 7
                Call TrabajarConInformes()
            Case "toolDatosContratados"
                FlagM = 6
                Call TrabajarConInformes()
            Case "toolMostrarPagosTrabajado"
                Call MostrarPagosTrabajados()
            Case "toolMostrarPagosporContratado"
                Call MostrarPagosPorContratado()
            Case "toolMosTotPagFecha"
                Call MostrarTotPagosFecha()
            Case "toolCorrerQuickbooks"
                Call ExportarQuickbooks()
            Case "toolReconstruirBaseDatos"
                AdministratorRole()
                If answer = 99 Then
                    answer = 0
                    Exit Sub
                End If
                Call ReconstruirBaseDatos()
            Case "toolsInformativas480x"
                Call Formas480x()
            Case "tools480x7A"
                Call ToolStrip480x_Click(sender, e)
            Case "toolHacerBackup"
                AdministratorRole()
                If answer = 99 Then
                    answer = 0
                    Exit Sub
                End If
                ' FlagM is reused here, with 1 for backup and 2 for restore, replacing any value
                ' left by a report selection.
                FlagM = 1
                Call BackupRestore()
            Case "toolRestaurarBackup"
                AdministratorRole()
                If answer = 99 Then
                    answer = 0
                    Exit Sub
                End If
                FlagM = 2
                Call BackupRestore()
            Case "toolConfigurarCheques"
                Call ConfigurarCheques()
            Case "PagoDirecto"
                Call PagoDirectoCmd()
            Case "toolBorrarNominaExistente"
                Call MostrandoPagosParaBorrarlos()
            Case "toolEntrarDatosEspecialista"
                EntrarDatosEspecialista()
            Case "RemotePC"
                RemotePCInstall()
            Case "toolReiniciarTablas"
                ' The administrator role is required before the table reset dialog opens.
                AdministratorRole()
                If answer = 99 Then
                    Exit Sub
                End If
                ReiniciarArchivos.ShowDialog()
        End Select
    End Sub

    ''' <summary>
    ''' Only when the confirmation dialog sets answer to 1 does it close the company. CompanyInUse
    ''' is cleared before UpdateLastOpenedCompany runs. CompOn becomes False, so
    ''' AdvertisingScreenWrite and the password branch then treat no company as open.
    ''' CrearEditarComp then opens maximized so another company can be chosen.
    ''' </summary>
    Private Sub CerrarCompania()

        MsgId = "SeguroCerrarCompania"
        ErrMsgDialog.ShowDialog()

        If answer = 1 Then 'Cerre y deje escoger otra compania

            CompanyInUse = ""
            UpdateLastOpenedCompany()
            MainScreen.clearScr()
            MainScreen.Text = "NINGUNA ABIERTA"
            CompOn = False
            CompanyInUse = ""

            CrearEditarComp.WindowState = FormWindowState.Maximized
            CrearEditarComp.MdiParent = Me
            CrearEditarComp.Show()

        End If

    End Sub

    ''' <summary>
    ''' Does nothing when userKeyName is blank. Otherwise it sets last_opened to NULL for that user
    ''' and the fixed software value, using the GetMariaConStringForNew connection. Failures only go
    ''' to debug output, so the user sees nothing.
    ''' </summary>
    Public Sub ResetLastOpenedCompanyForUser()
        If String.IsNullOrWhiteSpace(userKeyName) Then
            Exit Sub
        End If

        Try
            Using cn As New MySqlConnection(GetMariaConStringForNew())
                cn.Open()

                Dim sql As String =
                    "UPDATE tortatro.tortatro " &
                    "SET last_opened = NULL " &
                    "WHERE userKeyName = @u " &
                    "AND software = 'SPPR2026';"

                Using cm As New MySqlCommand(sql, cn)
                    cm.Parameters.AddWithValue("@u", userKeyName)
                    cm.ExecuteNonQuery()
                End Using

            End Using
        Catch ex As Exception
            Debug.WriteLine("No se pudo resetear last_opened: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Opens without VerifyToContinueOrNot, so contractors can be created when none exist yet.
    ''' </summary>
    Public Sub TrabajarConContratados()
        Contratados.MdiParent = Me
        Contratados.Show()
    End Sub

    Public Sub TrabajarConNominas()
        ' cu0 = 1 skips the payments check, because this screen is where the first payments are
        ' made; only at least one contractor is required.
        cu0 = 1
        If VerifyToContinueOrNot() Then
            Exit Sub
        Else
            Pagos.MdiParent = Me
            Pagos.Show()
        End If
    End Sub

    Public Sub ImprimirCksComprobantes()
        ' cu0 = 0 requires both contractors and existing payments; the screens below follow the
        ' same rule.
        cu0 = 0
        If VerifyToContinueOrNot() Then
            Exit Sub
        Else
            ImprimirCkComp.MdiParent = Me
            ImprimirCkComp.Show()
        End If
    End Sub

    Public Sub TrabajarConContribuciones()
        cu0 = 0
        If VerifyToContinueOrNot() Then
            Exit Sub
        Else
            Contribuciones.MdiParent = Me
            Contribuciones.Show()
        End If
    End Sub

    Public Sub TrabajarConInformes()
        cu0 = 0
        If VerifyToContinueOrNot() Then
            Exit Sub
        Else
            Informes.MdiParent = Me
            Informes.Show()
        End If
    End Sub

    Public Sub MostrarPagosTrabajados()
        cu0 = 0
        If VerifyToContinueOrNot() Then
            Exit Sub
        Else
            MostrandoPagos.MdiParent = Me
            MostrandoPagos.Show()
        End If
    End Sub

    Public Sub MostrarPagosPorContratado()
        cu0 = 0
        If VerifyToContinueOrNot() Then
            Exit Sub
        Else
            MostrarPagosCont.MdiParent = Me
            MostrarPagosCont.Show()
        End If
    End Sub


    Public Sub MostrarTotPagosFecha()
        cu0 = 0
        If VerifyToContinueOrNot() Then
            Exit Sub
        Else
            MostarTotPagosFec.MdiParent = Me
            MostarTotPagosFec.Show()
        End If
    End Sub

    Public Sub ExportarQuickbooks()
        cu0 = 0
        If VerifyToContinueOrNot() Then
            Exit Sub
        Else
            ExportQBWPT.MdiParent = Me
            ExportQBWPT.Show()
        End If
    End Sub

    Public Sub ReconstruirBaseDatos()
        cu0 = 0
        If VerifyToContinueOrNot() Then
            Exit Sub
        Else
            ' Maintenance opens modally instead of as an MDI child, but it goes through the same
            ' check.
            Mantenimiento.ShowDialog()
        End If
    End Sub

    Public Sub Formas480x()
        cu0 = 0
        If VerifyToContinueOrNot() Then
            Exit Sub
        Else
            Formas480.MdiParent = Me
            Formas480.Show()
        End If
    End Sub

    Private Sub PagoDirectoCmd()
        cu0 = 0
        If VerifyToContinueOrNot() Then
            Exit Sub
        Else
            PagoDirecto.MdiParent = Me
            PagoDirecto.Show()
        End If
    End Sub

    ''' <summary>
    ''' Opens without any check, even when there are no contractors or payments.
    ''' </summary>
    Public Sub MostrandoPagosParaBorrarlos()
        MostrandoPagosParaBorrar.MdiParent = Me
        MostrandoPagosParaBorrar.Show()
    End Sub

    ''' <summary>
    ''' Opens the specialist data dialog modally, with no check and without closing other windows.
    ''' </summary>
    Private Sub EntrarDatosEspecialista()
        DatosEsp.ShowDialog()
    End Sub

    ''' <summary>
    ''' Returns True to block the caller, after showing the reason. Active and inactive contractors
    ''' both count, so a company whose only contractor is inactive still passes the first test.
    ''' Payments are checked only when cu0 is 0. For example, with 3 contractors and cy1 = 0 after
    ''' the read, cu0 = 0 blocks with NoHayPagosCreados while cu0 = 1 continues.
    ''' </summary>
    Private Function VerifyToContinueOrNot() As Boolean

        Dim a As Long

        a = TotEmpActive + TotEmpInactive

        If a < 1 Then
            MsgId = "NoHayContratados"
            ErrMsgDialog.ShowDialog()
            VerifyToContinueOrNot = True
            Exit Function
        End If

        If cu0 = 0 Then
            ' Only cu0 = 0 callers run ReadFechaLastPagos; the value of cy1 right after it decides
            ' whether payments exist.
            ReadFechaLastPagos()

            If cy1 = 0 Then
                MsgId = "NoHayPagosCreados"
                ErrMsgDialog.ShowDialog()
                VerifyToContinueOrNot = True
                Exit Function
            End If
        End If

        VerifyToContinueOrNot = False

    End Function

End Class
