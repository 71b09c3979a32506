Imports System.IO
Imports System.Globalization
Imports MySqlConnector

''' <summary>
''' Backup y restauración de la data de las compañías (MdiMain.BackupRestore → Abrir). FlagM = 1
''' hace backup: lista las compañías del usuario (la que está en uso ya marcada) y escribe cada una
''' escogida a un archivo de texto SQL en CarpetaBackup. FlagM = 2 restaura: lista los backups de
''' esa carpeta, pregunta antes de sustituir y reemplaza la base de datos de la compañía con el
''' contenido del archivo; también borra los backups escogidos.
''' </summary>
Public Class frmRestoreABS

    Private Const Encabezado As String = "-- GarnoLix backup: "
    Private Const FilasPorInsert As Integer = 100

    ''' <summary>Carpeta de los backups; si está vacía se usa "Backups" en la carpeta del usuario.</summary>
    Public Property CarpetaBackup As String

    ' Elemento de la lista: Valor es la base de datos (backup) o la ruta del archivo (restore)
    Private Class Elemento
        Public Valor As String
        Public Texto As String
        Public Overrides Function ToString() As String
            Return Texto
        End Function
    End Class

    ''' <summary>Abre la forma en el modo que dice Variables.FlagM (1 backup, 2 restore).</summary>
    Public Sub Abrir()
        Me.ShowDialog()
    End Sub

    ' La instancia por defecto se vuelve a mostrar en cada Abrir: la lista se recarga cada vez
    Private Sub frmRestoreABS_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        If Me.Visible Then CargarLista()
    End Sub

    Private ReadOnly Property EsBackup As Boolean
        Get
            Return Variables.FlagM = 1
        End Get
    End Property

    Private Function Carpeta() As String
        If String.IsNullOrWhiteSpace(CarpetaBackup) Then
            CarpetaBackup = Path.Combine(FilesDef.GetUserConfigFolder(), "Backups")
        End If
        Directory.CreateDirectory(CarpetaBackup)
        Return CarpetaBackup
    End Function

    Public Sub CargarLista()
        Dim titulo As String = If(EsBackup, "Hacer Backup", "Restaurar Backup")
        Label1.Text = titulo
        btnProcesar.Text = titulo
        btnBorrarBackups.Visible = Not EsBackup
        clbLista.Items.Clear()

        Try
            lbCarpeta.Text = "Carpeta: " & Carpeta()
            If EsBackup Then
                For Each r As DataRow In OpenCustomer.CompaniasDelUsuario(True, False).Rows
                    Dim db As String = r("db_name").ToString()
                    Dim i As Integer = clbLista.Items.Add(New Elemento With {.Valor = db, .Texto = r("display_name").ToString() & "  (" & db & ")"})
                    If db.Equals(If(Variables.CompanyInUse, "").Trim(), StringComparison.OrdinalIgnoreCase) Then clbLista.SetItemChecked(i, True)
                Next
            Else
                For Each f In Directory.GetFiles(Carpeta(), "*.sql").OrderByDescending(Function(x) File.GetLastWriteTimeUtc(x))
                    clbLista.Items.Add(New Elemento With {.Valor = f, .Texto = Path.GetFileName(f)})
                Next
            End If
        Catch ex As Exception
            lbCarpeta.Text = ex.Message
        End Try
    End Sub

    Private Function Escogidos() As List(Of Elemento)
        Return clbLista.CheckedItems.Cast(Of Elemento)().ToList()
    End Function

    Private Sub btnProcesar_Click(sender As Object, e As EventArgs) Handles btnProcesar.Click
        Dim lista = Escogidos()
        If lista.Count = 0 Then
            Mensaje("EscogerunaCompania")
            Exit Sub
        End If

        If EsBackup Then
            Try
                Me.Cursor = Cursors.WaitCursor
                For Each el In lista
                    Dim archivo As String = Path.Combine(Carpeta(), el.Valor & "_" & DateTime.Now.ToString("yyyyMMdd_HHmmss") & ".sql")
                    HacerBackup(el.Valor, archivo)
                Next
                Me.Cursor = Cursors.Default
                Mensaje("BackCompletado")
            Catch
                Me.Cursor = Cursors.Default
                Mensaje("BackError")
            End Try
            Exit Sub
        End If

        For Each el In lista
            If Not File.Exists(el.Valor) Then
                Mensaje("NoFileBackup")
                CargarLista()
                Exit Sub
            End If
        Next

        ' bt0 "Si" devuelve 0: continuar con la restauración
        Mensaje("SeguroContinuarRestore")
        If Variables.answer <> 0 Then Exit Sub

        Try
            Me.Cursor = Cursors.WaitCursor
            Dim permitidas = OpenCustomer.CompaniasDelUsuario(True, False).Rows.Cast(Of DataRow)().
                Select(Function(r) r("db_name").ToString().ToLowerInvariant()).ToList()
            For Each el In lista
                Dim db As String = RestaurarBackup(el.Valor, permitidas)
                ' Si se restauró la compañía en uso se vuelven a leer sus datos
                If db.Equals(If(Variables.CompanyInUse, "").Trim(), StringComparison.OrdinalIgnoreCase) Then
                    Database.ReadDatosSys()
                    Database.ReadContratado()
                End If
            Next
            Me.Cursor = Cursors.Default
            Mensaje("RestoreCompletado")
        Catch
            Me.Cursor = Cursors.Default
            Mensaje("BackError")
        End Try
    End Sub

    Private Sub btnBorrarBackups_Click(sender As Object, e As EventArgs) Handles btnBorrarBackups.Click
        Dim lista = Escogidos()
        If lista.Count = 0 Then
            Mensaje("EscogerunaCompania")
            Exit Sub
        End If

        ' bt1 "Continúar" devuelve 1: borrar
        Mensaje("BorrarBackups")
        If Variables.answer <> 1 Then Exit Sub

        Try
            For Each el In lista
                File.Delete(el.Valor)
            Next
        Catch
            Mensaje("ErrorBorrarBackup")
        End Try
        CargarLista()
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub Mensaje(id As String)
        Variables.MsgId = id
        ErrMsgDialog.ShowDialog()
    End Sub

    ''' <summary>
    ''' Escribe la base de datos db como texto SQL, una sentencia por línea: DROP/CREATE TABLE de cada
    ''' tabla y sus filas en INSERT de hasta FilasPorInsert filas.
    ''' </summary>
    Friend Shared Sub HacerBackup(db As String, archivo As String)
        Dim dbId As String = db.Replace("`", "``")
        Dim tmp As String = archivo & ".tmp"
        Using cn As New MySqlConnection(Database.GetMariaConStringForNew())
            cn.Open()
            Dim tablas As New List(Of String)
            Using cmd As New MySqlCommand("SELECT TABLE_NAME FROM information_schema.TABLES WHERE TABLE_SCHEMA=@db AND TABLE_TYPE='BASE TABLE';", cn)
                cmd.Parameters.AddWithValue("@db", db)
                Using r = cmd.ExecuteReader()
                    While r.Read()
                        tablas.Add(r.GetString(0))
                    End While
                End Using
            End Using
            If tablas.Count = 0 Then Throw New Exception("La base de datos no tiene tablas: " & db)

            Using sw As New StreamWriter(tmp, False, New System.Text.UTF8Encoding(False))
                sw.WriteLine(Encabezado & db)
                sw.WriteLine("-- " & DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture))
                sw.WriteLine("SET FOREIGN_KEY_CHECKS=0;")
                For Each t In tablas
                    Dim tId As String = "`" & t.Replace("`", "``") & "`"
                    Using cmd As New MySqlCommand("SHOW CREATE TABLE `" & dbId & "`." & tId & ";", cn)
                        Using r = cmd.ExecuteReader()
                            r.Read()
                            sw.WriteLine("DROP TABLE IF EXISTS " & tId & ";")
                            sw.WriteLine(r.GetString(1).Replace(vbCr, " ").Replace(vbLf, " ") & ";")
                        End Using
                    End Using

                    Using cmd As New MySqlCommand("SELECT * FROM `" & dbId & "`." & tId & ";", cn)
                        Using r = cmd.ExecuteReader()
                            Dim n As Integer = 0
                            Dim sb As New System.Text.StringBuilder()
                            While r.Read()
                                sb.Append(If(n = 0, "INSERT INTO " & tId & " VALUES (", ",("))
                                For i As Integer = 0 To r.FieldCount - 1
                                    If i > 0 Then sb.Append(","c)
                                    sb.Append(Literal(r.GetValue(i)))
                                Next
                                sb.Append(")"c)
                                n += 1
                                If n = FilasPorInsert Then
                                    sw.WriteLine(sb.ToString() & ";")
                                    sb.Clear()
                                    n = 0
                                End If
                            End While
                            If n > 0 Then sw.WriteLine(sb.ToString() & ";")
                        End Using
                    End Using
                Next
                sw.WriteLine("SET FOREIGN_KEY_CHECKS=1;")
            End Using
        End Using
        If File.Exists(archivo) Then File.Delete(archivo)
        File.Move(tmp, archivo)
    End Sub

    ''' <summary>
    ''' Sustituye la base de datos nombrada en el encabezado del archivo por su contenido y devuelve
    ''' su nombre. Sólo restaura compañías que el usuario puede abrir (permitidas, en minúscula).
    ''' </summary>
    Friend Shared Function RestaurarBackup(archivo As String, permitidas As List(Of String)) As String
        Dim lineas As String() = File.ReadAllLines(archivo, System.Text.Encoding.UTF8)
        If lineas.Length = 0 OrElse Not lineas(0).StartsWith(Encabezado) Then
            Throw New Exception("No es un archivo de backup: " & archivo)
        End If
        Dim db As String = lineas(0).Substring(Encabezado.Length).Trim()
        If Not permitidas.Contains(db.ToLowerInvariant()) Then
            Throw New Exception("La compañía del backup no es de este usuario: " & db)
        End If
        Dim dbId As String = db.Replace("`", "``")

        Using cn As New MySqlConnection(Database.GetMariaConStringForNew())
            cn.Open()
            For Each sql In {"DROP DATABASE IF EXISTS `" & dbId & "`;",
                             "CREATE DATABASE `" & dbId & "` CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;"}
                Using cmd As New MySqlCommand(sql, cn)
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Using

        ' Las sentencias del archivo no llevan el nombre de la base: se corren en una conexión a ella
        Dim csb As New MySqlConnectionStringBuilder(Database.GetMariaConStringForNew()) With {.Database = db}
        Using cn As New MySqlConnection(csb.ConnectionString)
            cn.Open()
            For Each linea In lineas
                If linea.Trim() = "" OrElse linea.StartsWith("--") Then Continue For
                Using cmd As New MySqlCommand(linea, cn)
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Using
        Return db
    End Function

    ''' <summary>Valor de una columna escrito como literal de SQL.</summary>
    Private Shared Function Literal(v As Object) As String
        If v Is Nothing OrElse IsDBNull(v) Then Return "NULL"
        If TypeOf v Is Boolean Then Return If(CBool(v), "1", "0")
        If TypeOf v Is Byte() Then
            Dim b = DirectCast(v, Byte())
            If b.Length = 0 Then Return "''"
            Return "0x" & BitConverter.ToString(b).Replace("-", "")
        End If
        If TypeOf v Is DateTime Then Return "'" & CDate(v).ToString("yyyy-MM-dd HH:mm:ss.ffffff", CultureInfo.InvariantCulture) & "'"
        If TypeOf v Is TimeSpan Then
            Dim ts = DirectCast(v, TimeSpan)
            Dim signo As String = If(ts < TimeSpan.Zero, "-", "")
            ts = ts.Duration()
            Return "'" & signo & Math.Floor(ts.TotalHours).ToString(CultureInfo.InvariantCulture) & ts.ToString("\:mm\:ss\.ffffff", CultureInfo.InvariantCulture) & "'"
        End If
        If TypeOf v Is Double OrElse TypeOf v Is Single Then Return DirectCast(v, IFormattable).ToString("R", CultureInfo.InvariantCulture)
        Dim tc As TypeCode = Type.GetTypeCode(v.GetType())
        If tc >= TypeCode.SByte AndAlso tc <= TypeCode.Decimal Then Return Convert.ToString(v, CultureInfo.InvariantCulture)
        Dim s As String = Convert.ToString(v, CultureInfo.InvariantCulture)
        s = s.Replace("\", "\\").Replace("'", "\'").Replace(vbCr, "\r").Replace(vbLf, "\n").Replace(ChrW(0), "\0").Replace(ChrW(26), "\Z")
        Return "'" & s & "'"
    End Function

End Class
