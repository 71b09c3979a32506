Option Explicit On

Imports System.ComponentModel
Imports System.IO
Imports MySqlConnector

''' <summary>
''' Converts a company's SDF file from the previous version into a MariaDB database and registers it
''' for the current tenant. The user first picks a file with ub3, which sets sdfPath and the label
''' lbFileFrom. ub2 then checks that the company is not already on the server and starts bgConv. On
''' the worker thread, ProcessConversion runs DBConvert and keeps the resulting database name in
''' newDbTechName. Back on the UI thread, RunWorkerCompleted registers that name, makes it the
''' company in use and shows Panel2, where ub4 closes the form with FlagM set from the checkbox.
''' </summary>
Public Class ConvertUtility

    ''' <summary>
    ''' Starts as the current company's path and is replaced whenever a file is picked in ub3; every
    ''' DBConvert here is built from it.
    ''' </summary>
    Dim sdfPath As String = Variables.Udir + "\" + Variables.UCom
    Dim mdbConnString As String = ""
    Dim nuevoArchivo As String

    Private WithEvents bgConv As BackgroundWorker

    ' Se guarda para poder mandarla a CambiaCompany
    Private newDbTechName As String

    Private LastConversionError As String = ""

    Private Sub ConvertUtility_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Carga Forma en tamano inicial
            Me.Top = 250
            Me.Height = 500
            Me.Width = 854
            Panel2.Location = Panel1.Location

            ' The designer sets Marquee, so the bar is reset here and only animates once ub2
            ' starts a conversion.
            ProgressBar1.Style = ProgressBarStyle.Blocks

            ' Configura BackgroundWorker
            bgConv = New BackgroundWorker()
            ' No progress or cancellation is reported; the marquee bar is the only sign of
            ' activity while the worker runs.
            bgConv.WorkerReportsProgress = False
            bgConv.WorkerSupportsCancellation = False
        Catch ex4 As Exception
            MessageBox.Show(ex4.ToString, "ConvertUtility Load Error")
        End Try
    End Sub

    Private Sub bgConv_DoWork(sender As Object, e As DoWorkEventArgs) Handles bgConv.DoWork
        ' Aqui ya sabemos que la compañia no existe en MMDB
        e.Result = ProcessConversion()
    End Sub

    ''' <summary>
    ''' Runs on the worker thread. newDbTechName is assigned only when the conversion succeeds, and
    ''' RunWorkerCompleted reads it afterwards on the UI thread.
    ''' </summary>
    Private Function ProcessConversion() As Boolean
        Dim conv As New DBConvert(sdfPath)

        Dim ok As Boolean = conv.ConvertSDFToMaria()

        If ok Then
            newDbTechName = conv.MariaDbName
        End If

        Return ok
    End Function

    Private Sub bgConv_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles bgConv.RunWorkerCompleted
        Cursor = Cursors.Default
        Panel1.Enabled = True
        Refresh()

        ' An exception thrown inside ProcessConversion arrives here as e.Error instead of crashing
        ' the worker.
        If e.Error IsNot Nothing Then
            MessageBox.Show("Error durante la conversión:" & vbCrLf & e.Error.Message, "SP27")
            Return
        End If

        ' Result viene de ProcessConversion()
        Dim ok As Boolean = (e.Result IsNot Nothing) AndAlso CBool(e.Result)

        If Not ok Then
            Variables.MsgId = "ConversionNoCompletada"
            ErrMsgDialog.ShowDialog()

            Me.Close()
            Return
        End If

        ' Registra la compañía convertida y la deja en uso
        Try
            ' Registration runs before CompanyInUse is set, so a failed insert or save jumps to
            ' the Catch and leaves the company in use unchanged.
            RegisterConvertedCompanyInDratavioCompanies()
            Variables.CompanyInUse = newDbTechName

            Panel2.Visible = True
            lbProcesando.Text = "-- Status --"
            Refresh()
        Catch exReg As Exception
            MessageBox.Show("La base se convirtió, pero no pudo registrarse:" & vbCrLf & exReg.Message,
                        "SP27")
        End Try
    End Sub

    ''' <summary>
    ''' Returns True if either the tenant already has a row for this database name or a schema with
    ''' that name already exists on the server. The name comes from a fresh DBConvert on sdfPath;
    ''' the local variable shadows the field, which is left untouched.
    ''' </summary>
    Private Function CompanyAlreadyExistsInMMDB() As Boolean
        Dim conv As New DBConvert(sdfPath)
        Dim newDbTechName As String = conv.MariaDbName

        Using MySqlConnector = New MySqlConnection(Database.GetMariaConStringForNew())
            MySqlConnector.Open()

            Dim sql As String =
            "SELECT COUNT(*) FROM sp_admin.sp_companies " &
            "WHERE tenant_key=@t AND db_name=@db"
            Using cmd As New MySqlCommand(sql, MySqlConnector)
                cmd.Parameters.AddWithValue("@t", LoginScreen.TenantActual)
                cmd.Parameters.AddWithValue("@db", newDbTechName)

                ' Returns early when the registry already has the row, so the schema query only
                ' runs for unregistered names.
                If Convert.ToInt32(cmd.ExecuteScalar()) > 0 Then Return True
            End Using

            ' Validación real en MariaDB: ¿existe la base?
            sql = "SELECT COUNT(*) FROM information_schema.SCHEMATA WHERE SCHEMA_NAME=@db"
            Using cmd2 As New MySqlCommand(sql, MySqlConnector)
                cmd2.Parameters.AddWithValue("@db", newDbTechName)
                Return Convert.ToInt32(cmd2.ExecuteScalar()) > 0
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Inserts an active row for the tenant, using the picked file name without its extension as
    ''' the display name. It then records the database through FilesDef.UpdatePreviaComp; a False
    ''' result becomes an exception for the caller's Catch, after the row has already been inserted.
    ''' </summary>
    Private Sub RegisterConvertedCompanyInDratavioCompanies()
        Using MySqlConnector = New MySqlConnection(Database.GetMariaConStringForNew())
            MySqlConnector.Open()
            Dim sql As String =
            "INSERT INTO sp_admin.sp_companies (tenant_key, db_name, display_name, active) " &
            "VALUES (@t, @db, @name, 1);"

            Using cmd As New MySqlCommand(sql, MySqlConnector)
                cmd.Parameters.AddWithValue("@t", LoginScreen.TenantActual)
                cmd.Parameters.AddWithValue("@db", newDbTechName)
                cmd.Parameters.AddWithValue("@name", lbFileFrom.Text.Trim)
                cmd.ExecuteNonQuery()
            End Using
        End Using

        If Not FilesDef.UpdatePreviaComp(newDbTechName) Then
            Throw New Exception("No se pudo guardar la última compañía convertida.")
        End If

    End Sub

    ''' <summary>
    ''' Closes the form without converting anything.
    ''' </summary>
    Private Sub ub1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ub1.Click

        FlagM = 0
        Close()

    End Sub

    ''' <summary>
    ''' The order matters: a file must be chosen, the existence check must pass (or "Sí"
    ''' deletes the old company), and only then is the busy state shown and the worker started.
    ''' </summary>
    Private Sub ub2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ub2.Click

        ' The label still shows its designer text until ub3 picks a file, so this check detects
        ' that no file has been chosen.
        If lbFileFrom.Text = "Viejo Formato" Then
            Variables.MsgId = "EscojaCompaniaAConvertir"
            ErrMsgDialog.ShowDialog()
            Exit Sub
        End If

        Try
            If CompanyAlreadyExistsInMMDB() Then
                Variables.MsgId = "ErrorArchivoExiste"
                ErrMsgDialog.ShowDialog()
                ' "Sí" (answer 0) borra la compañía anterior y la conversión la sustituye.
                If Variables.answer <> 0 Then Return
                BorrarCompaniaAntesConversion()
                If Variables.answer = 97 Then Return
            End If
        Catch exChk As Exception
            MessageBox.Show("No se pudo verificar la compañía:" & vbCrLf & exChk.Message, "SP27")
            Return
        End Try

        Panel1.Enabled = False
        lbProcesando.Text = "Procesando conversión, por favor espere..."
        ProgressBar1.Style = ProgressBarStyle.Marquee
        Cursor = Cursors.WaitCursor
        ' Repaints now so the status text and wait cursor are visible before the worker starts.
        Refresh()

        ' ACTIVAR BACKGROUND WORKER
        bgConv.RunWorkerAsync()

    End Sub

    Private Sub BorrarCompaniaAntesConversion()
        Try
            ' 1) Construir nombre de base igual que la conversión
            Dim justName As String = IO.Path.GetFileNameWithoutExtension(sdfPath)
            ' Builds the name the same way a conversion would, for example "Mi Compañía 2020"
            ' becomes "mi compañía 2020", each run of characters outside a-z and 0-9 becomes "_"
            ' giving "mi_compa_a_2020", and any "_" at either end is trimmed.
            Dim dbTechName As String =
            System.Text.RegularExpressions.Regex.Replace(
                justName.Trim().ToLower,
                "[^a-z0-9]+",
                "_"
            ).Trim("_"c)

            ' 2) Borrar base MariaDB 
            Dim connString As String = Database.GetMariaConStringForNew()

            Using conn As New MySqlConnection(connString)
                conn.Open()

                ' DROP DATABASE 
                Using cmdDropDb As New MySqlCommand("DROP DATABASE IF EXISTS `" & dbTechName & "`;", conn)
                    cmdDropDb.ExecuteNonQuery()
                End Using

                ' 3) Borrar registro en sp_companies (donde RegisterConvertedCompanyInDratavioCompanies lo inserta)
                Using cmdDelReg As New MySqlCommand("DELETE FROM sp_admin.sp_companies WHERE tenant_key=@t AND db_name=@db;", conn)
                    cmdDelReg.Parameters.AddWithValue("@t", LoginScreen.TenantActual)
                    cmdDelReg.Parameters.AddWithValue("@db", dbTechName)
                    cmdDelReg.ExecuteNonQuery()
                End Using

            End Using

        Catch exDel As Exception
            MessageBox.Show("No se pudo borrar la base anterior:" & vbCrLf & exDel.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Answer is set to 97 when the deletion fails.
            Answer = 97
        End Try
    End Sub

    ''' <summary>
    ''' Lets the user choose the SDF to convert. Cancelling the dialog leaves sdfPath and the label
    ''' unchanged.
    ''' </summary>
    Private Sub ub3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ub3.Click

        Using ofd As New OpenFileDialog()
            ofd.Filter = "SDF Files (*.sdf)|*.sdf"
            ofd.Title = "Seleccione una compañía a convertir"
            ofd.CheckFileExists = True
            ofd.CheckPathExists = True
            ofd.RestoreDirectory = True

            ' Última carpeta usada
            If Not String.IsNullOrEmpty(My.Settings.LastSdfFolder) AndAlso
           IO.Directory.Exists(My.Settings.LastSdfFolder) Then

                ofd.InitialDirectory = My.Settings.LastSdfFolder

            Else
                ' Mis Documentos del usuario
                ofd.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
            End If

            If ofd.ShowDialog() = DialogResult.OK Then
                sdfPath = ofd.FileName  ' Ruta del SDF real
                lbFileFrom.Text = IO.Path.GetFileNameWithoutExtension(sdfPath).Trim   ' Solo mostrar el nombre

                nuevoArchivo = IO.Path.ChangeExtension(sdfPath, ".sppr")

                ' Guardar última carpeta para próxima vez
                My.Settings.LastSdfFolder = IO.Path.GetDirectoryName(sdfPath)
                My.Settings.Save()
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Closes in both cases and sets FlagM to 1 when the user chose to open the converted company,
    ''' or 0 otherwise.
    ''' </summary>
    Private Sub ub4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ub4.Click
        If ck01.Checked Then
            FlagM = 1
            Close()
        Else
            Panel2.Visible = False
            Panel1.Visible = True
            FlagM = 0
            Refresh()
            Close()

        End If
    End Sub
End Class
