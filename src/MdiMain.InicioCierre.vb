Imports System.IO

Imports SPPREFATVP

Partial Public Class MdiMain
    Inherits System.Windows.Forms.Form
    Implements IMessageFilter

    Protected WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Private WithEvents MenuStrip As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Private WithEvents _FrmMain_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Private WithEvents _FrmMain_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Private WithEvents _FrmMain_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Private WithEvents _FrmMain_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Private WithEvents UltraToolbarsManager1 As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager

    ''' <summary>
    ''' Runs after Load has set FlagStart. It fills the shared path values first, then reads company
    ''' defaults, then chooses a startup path. Every path ends by clearing FlagStart, switching
    ''' Timer3 off, switching Timer5 on and raising InicioCompleto.
    ''' </summary>
    Private Sub MdiMain_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' ---- Maximizar y traer al frente ----
        WindowState = FormWindowState.Maximized
        Activate()
        BringToFront()
        ' Centers Panel2 in the client area with integer division. For example, a client width of
        ' 1200 and a panel width of 400 give Left = (1200 - 400) \ 2 = 400.
        Panel2.Left = (ClientSize.Width - Panel2.Width) \ 2
        Panel2.Top = (ClientSize.Height - Panel2.Height) \ 2

        Variables.AnoInUse = "2027"
        Variables.AppDir = AppDomain.CurrentDomain.BaseDirectory
        Variables.WDir = Environment.GetEnvironmentVariable("windir")
        ' No separator is added because AppDomain.BaseDirectory normally ends with a backslash, so
        ' "C:\App\" becomes "C:\App\Patches".
        Variables.PatchDir = Variables.AppDir & "Patches"
        Variables.PatchFile = "sppr2027update.exe"

        FilesDef.ReadCompanyDefaults()
        ToolStripFileInUse.Text = ""
        ToolStripRevision.Text = "Revisión: " & Variables.Revision
        UltraPanel1.Visible = False  ' oculta el boton de info

        ' Applies only when no company is open and the logged-in user and tenant both match these
        ' literals, compared without regard to case. In that case the company picker is skipped
        ' and the usual forms open anyway.
        If String.IsNullOrWhiteSpace(Variables.CompanyInUse) AndAlso
           String.Equals(LoginScreen.UsuarioActual, "UsrPrueba", StringComparison.OrdinalIgnoreCase) AndAlso
           String.Equals(LoginScreen.TenantActual, "sp_license_170", StringComparison.OrdinalIgnoreCase) Then


            ' BeginInvoke queues SetUpOpeningForms on the message loop, so the flag, timer and
            ' event steps below finish before the forms are built. Those steps repeat the shared
            ' ending because the Return skips it.
            Me.BeginInvoke(New System.Windows.Forms.MethodInvoker(AddressOf SetUpOpeningForms))

            Variables.FlagStart = False
            Timer3.Enabled = False
            Timer5.Enabled = True
            RaiseEvent InicioCompleto()

            Return
        End If

        ' Verificar si hay una empresa abierta
        If String.IsNullOrWhiteSpace(Variables.CompanyInUse) Then
            ' A whitespace-only company name is also normalized to an empty string here, and
            ' CompOn is cleared, so later code sees a consistent no-company state.
            Me.Text = "No hay Compañía Abierta"
            Variables.CompanyInUse = ""
            Variables.CompOn = False
            ToolStripFileInUse.Text = "Compañía en uso: NINGUNA"

            ' Abrir selector/creador de compañías
            Dim c = New CrearEditarComp()
            ' Lo convertimos en un formulario hijo

            c.MdiParent = Me
            ' Opened as a maximized MDI child of this window, so the picker fills the main window
            ' instead of floating as a separate top-level form.
            c.WindowState = FormWindowState.Maximized
            c.Show()

        Else
            ' Llamar a la subrutina para abrir los formularios habituales
            SetUpOpeningForms()
        End If
        ' Shared ending for both branches. FlagStart goes back to False after Load set it True.
        Variables.FlagStart = False
        Timer3.Enabled = False
        Timer5.Enabled = True
        RaiseEvent InicioCompleto()
    End Sub


    ''' <summary>
    ''' Saves company data before touching the database, so the save happens even if the session
    ''' cleanup fails. Any database error is swallowed so the window can still close. The MySQL
    ''' pools are cleared only after the connection has been disposed.
    ''' </summary>
    Private Sub MDIMain_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        FilesDef.CompdataXmlSaveNormal()

        ' Limpiar sesión al cerrar (por si se cerró con la X)
        Try
            If Not String.IsNullOrWhiteSpace(Database.SessionUser) Then
                Using con As New MySqlConnector.MySqlConnection(Database.GetMariaConStringSecurity())
                    con.Open()
                    ' Parameterized update that marks the session user as logged out. It matches
                    ' the session tenant and the trimmed username.
                    Dim sql As String = "UPDATE dratavio_users SET is_logged=0 WHERE tenant_key=@t AND username=@u;"
                    Using cmd As New MySqlConnector.MySqlCommand(sql, con)
                        cmd.Parameters.AddWithValue("@t", Database.SessionTenant)
                        cmd.Parameters.AddWithValue("@u", Database.SessionUser.Trim())
                        cmd.ExecuteNonQuery()
                    End Using
                End Using
            End If
        Catch
        End Try
        FilesDef.LimpiarPoolsMySQL()

    End Sub

    ''' <summary>
    ''' Each step has its own Try, so a failure while closing child forms does not stop the
    ''' temporary folder from being deleted. ExitThread then ends the message loop on this thread.
    ''' </summary>
    Private Sub MDIMain_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        ' Cerrar todas las ventanas abiertas del MDI
        Try
            CloseAllForms() ' Llama a la subrutina para cerrar formularios
        Catch ex As Exception
        End Try
        ' Limpiar carpeta AIMprFOLDER antes de salir
        Try
            Dim folder = FilesDef.GetDratavioPrFolder()
            ' Deletes the folder recursively, including all files and subfolders. The existence
            ' check skips the delete when the folder was never created.
            If Directory.Exists(folder) Then Directory.Delete(folder, True)
        Catch : End Try
        Application.ExitThread()
    End Sub

    Public Sub MDIMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Limpiar pools MySQL de ejecuciones anteriores
        FilesDef.LimpiarPoolsMySQL()

        ' Registers this form as a message filter for the application thread, so its
        ' PreFilterMessage implementation sees messages before they are dispatched.
        Application.AddMessageFilter(Me)
        Timer9.Start()
        Timer4.Start()

        ' Stays True from here until the end of the Shown handler, marking the startup window
        ' between Load and Shown.
        Variables.FlagStart = True
        Me.SendToBack()
    End Sub

End Class
