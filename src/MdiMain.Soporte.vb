Imports System.IO
Imports System.IO.Compression
Imports System.Net
Imports System.Net.Http
Imports System.Text.Json
Imports System.Diagnostics
Imports Microsoft.Win32

Partial Public Class MdiMain
    Inherits System.Windows.Forms.Form
    Implements System.Windows.Forms.IMessageFilter

    Public Delegate Sub InicioCompletoEventHandler()

    ' En MdiMain.vb
    Private Sub RemotePCInstall()
        ' Starts the remote-support executable if it was already extracted. Otherwise it downloads
        ' the archive into the ValreTro folder under roaming application data, extracts it there
        ' and starts it. Any exception ends in a critical message box.
        Try
            Dim tempDir As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "ValreTro")
            Dim zipPath As String = Path.Combine(tempDir, "RPC.zip")
            Dim exePath As String = Path.Combine(tempDir, "RemotePCAttended.exe")

            ' Si el EXE ya está ahí y tiene peso razonable, arrancarlo directo
            If File.Exists(exePath) Then
                Dim fi As New FileInfo(exePath)
                ' A file of 100000 bytes or less counts as incomplete, so it is downloaded again
                ' instead of started.
                If fi.Length > 100000 Then
                    Process.Start(exePath)
                    Try
                        ' Brings the first process with that name to the front; if none exists
                        ' yet, the empty Catch ignores the failure.
                        AppActivate(Process.GetProcessesByName("RemotePCAttended")(0).Id)
                    Catch
                    End Try
                    ' MsgId selects the text ErrMsgDialog shows, so it is set just before each
                    ' ShowDialog.
                    MsgId = "EnviarNumAyudaRemota"
                    ErrMsgDialog.ShowDialog()
                    Exit Sub
                End If
            End If

            ' Descargar y extraer
            If Not Directory.Exists(tempDir) Then Directory.CreateDirectory(tempDir)
            ' Old copies are deleted first because ExtractToDirectory throws when a file it would
            ' write already exists.
            If File.Exists(exePath) Then File.Delete(exePath)
            If File.Exists(zipPath) Then File.Delete(zipPath)

            Using client As New Net.WebClient()
                client.DownloadFile("https://www.soporte-remoto.example/DownloadDir/RPC.zip", zipPath)
            End Using

            ZipFile.ExtractToDirectory(zipPath, tempDir)

            Process.Start(exePath)
            ' The four-second pause gives the new process time to appear before it is looked up by
            ' name.
            Threading.Thread.Sleep(4000)
            Try
                AppActivate(Process.GetProcessesByName("RemotePCAttended")(0).Id)
            Catch
            End Try

            MsgId = "EnviarNumAyudaRemota"
            ErrMsgDialog.ShowDialog()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Public Sub BackupRestore()
        frmRestoreABS.Abrir()
    End Sub

    Public Sub ConfigurarCheques()
        ConfigCkComp.MdiParent = Me
        ConfigCkComp.Show()
        ConfigCkComp.BringToFront()
    End Sub

    ''' <summary>
    ''' When registered as a message filter, it stamps LastAppActivity on left, right and middle
    ''' button presses, wheel turns and key downs. Returning False passes every message on to its
    ''' target.
    ''' </summary>
    Public Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
        ' Clics de ratón, rueda y pulsaciones de teclado cuentan como actividad
        If m.Msg = &H201 OrElse m.Msg = &H204 OrElse m.Msg = &H207 OrElse m.Msg = &H20A OrElse m.Msg = &H100 OrElse m.Msg = &H104 Then
            LastAppActivity = DateTime.Now
        End If
        Return False
    End Function

    Private Sub bt1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt1.Click

        ' Subject, sender and body are checked in that order; the first empty field gets the
        ' message and the focus, and nothing is sent.
        If tb01.Text = String.Empty Then
            MsgId = "FaltaInfEnviarEscenario"
            ErrMsgDialog.ShowDialog()
            tb01.Focus()
            Exit Sub
        End If

        If tb02.Text = String.Empty Then
            MsgId = "FaltaInfEnviarEscenario"
            ErrMsgDialog.ShowDialog()
            tb02.Focus()
            Exit Sub
        End If


        If rich01.Text = String.Empty Then
            MsgId = "FaltaInfEnviarEscenario"
            ErrMsgDialog.ShowDialog()
            rich01.Focus()
            Exit Sub
        End If

        ' EnviarEscenario works from these shared fields, so they must be set before the call.
        f = tb02.Text ' FROM
        valor = tb01.Text  ' subject
        valor1 = Trim(rich01.Text) 'Cuerpo Msg


        Valor2 = "Revision: " + Revision
        ' Enviar
        Me.Cursor = Cursors.WaitCursor
        Call EnviarEscenario()
        Me.Cursor = Cursors.Default

        ' When EnviarEscenario leaves answer at 90, nothing is saved and Panel2 stays open.
        If answer = 90 Then Exit Sub

        Try
            ' A save failure only warns, since the message was already sent.
            Call GuardarEmailReporte()
        Catch ex As Exception
            DratavioErrorMsg.Show("El mensaje se envió, pero no se pudo guardar el email: " & ex.Message, MsgBoxStyle.Exclamation, "Atención")
        End Try

        Panel2.Visible = False

    End Sub


    Private Sub bt2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt2.Click
        ' Hides the panel without sending anything.
        Panel2.Visible = False
    End Sub


End Class
