Imports MySqlConnector
Imports System.Data.SqlServerCe
Imports System.IO
Imports System.Text.RegularExpressions

''' <summary>
''' Used by constructing it with the path of a .sdf file and then calling ConvertSDFToMaria. Each
''' step opens and closes its own connections, so no connection is shared between methods; the only
''' shared state is sdfPath and dbName, fixed in the constructor.
''' </summary>
Public Class DBConvert

    ' =============================================================================================
    '  Convierte una base .sdf (compact) en una base MariaDB independiente por compañía
    ' =============================================================================================

    Public Property MariaServer As String   = My.Settings.ServidorDB
    ''' <summary>
    ''' Within this class, MariaServer and MariaUser are read only when writing the .sppr note.
    ''' Connections are built from Database.GetMariaConStringForNew() instead.
    ''' </summary>
    Public Property MariaUser As String     = "Administrator"
    Public Property MariaPassword As String = "<MARIADB_PASSWORD>"
    Public Property MariaPort As Integer    = 3306

    ''' <summary>
    ''' Both fields are set once by the constructor and never change afterwards. dbName is already
    ''' lowercased and limited to a-z, 0-9 and underscores.
    ''' </summary>
    Private sdfPath As String
    Private dbName As String

    Public ReadOnly Property MariaDbName As String
        Get
            Return dbName
        End Get
    End Property

    Public Sub New(sdfFile As String)
        sdfPath = sdfFile
        Dim fileBase As String = Path.GetFileNameWithoutExtension(sdfFile)
        ' The name is lowercased before the regex, so capitals survive as letters. Each run of
        ' other characters becomes one underscore, and edge underscores are trimmed. For example,
        ' "Mi Empresa-01.sdf" gives "mi_empresa_01".
        Dim cleaned As String = Regex.Replace(fileBase.Trim().ToLowerInvariant(), "[^a-z0-9]+", "_").Trim("_"c)
        ' A name made only of symbols or spaces, such as "---", is cleaned down to an empty string
        ' and rejected here.
        If String.IsNullOrWhiteSpace(cleaned) Then
            Throw New Exception("Nombre de compañía inválido.")
        End If
        dbName = cleaned
    End Sub



    ' -----------------------------------------------------------------------------------------
    '  Conexión a MariaDB
    ' -----------------------------------------------------------------------------------------
    Private Function BuildMariaConnectionString(Optional databaseName As String = "") As String
        ' Every connection starts from the same base string. An empty databaseName keeps whatever
        ' database that string already names, which is how CreateMariaDatabase connects before its
        ' target database exists.
        Dim builder As New MySqlConnectionStringBuilder(Database.GetMariaConStringForNew())
        If Not String.IsNullOrWhiteSpace(databaseName) Then
            builder.Database = databaseName
        End If
        Return builder.ConnectionString
    End Function

    Private Function OpenSdfConnection() As SqlCeConnection
        ' A missing file is reported here, as the first thing any step that reads the .sdf does.
        If String.IsNullOrEmpty(sdfPath) OrElse Not File.Exists(sdfPath) Then
            Throw New FileNotFoundException("No se encontró el archivo SDF.", sdfPath)
        End If
        Dim csb As String = "Data Source=" & sdfPath & ";"
        Dim cn As New SqlCeConnection(csb)
        cn.Open()
        Return cn
    End Function

    Private Function OpenMariaConnection(Optional databaseName As String = "") As MySqlConnection
        Dim cn As New MySqlConnection(BuildMariaConnectionString(databaseName))
        cn.Open()
        Return cn
    End Function

    Private Sub CreateMariaDatabase()
        Using cn = OpenMariaConnection("")
            ' There is no IF NOT EXISTS, so if a database with this name already exists the
            ' statement fails. The whole conversion then stops before any table is touched.
            Using cm As New MySqlCommand($"CREATE DATABASE `{EscapeName(dbName)}` CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;", cn)
                cm.CommandTimeout = 300
                cm.ExecuteNonQuery()
            End Using
        End Using
    End Sub



    Public Function GetSdfTables() As List(Of String)
        Dim tables As New List(Of String)()
        Using sdf = OpenSdfConnection()
            ' Only rows whose TABLE_TYPE equals "TABLE", ignoring case, are kept as tables to
            ' convert.
            Dim schemaTable As DataTable = sdf.GetSchema("Tables")

            For Each row As DataRow In schemaTable.Rows
                If (row("TABLE_TYPE").ToString().ToUpper() = "TABLE") Then
                    tables.Add(row("TABLE_NAME").ToString())
                End If
            Next
            Return tables
        End Using
    End Function

    ' =============================================================================================
    '  Conversión SDF a MariaDB (simplificada pero robusta)
    ' =============================================================================================

    Private Class ColumnInfo
        Public Property Name As String
        Public Property DataType As String
        Public Property IsNullable As Boolean
        ''' <summary>
        ''' The three nullable sizes stay Nothing when the .sdf schema reports DBNull.
        ''' MapSqlCeTypeToMaria then falls back to its own defaults.
        ''' </summary>
        Public Property MaxLength As Integer?
        Public Property NumericPrecision As Integer?
        Public Property NumericScale As Integer?
        ''' <summary>
        ''' A column counts as identity whenever its AUTOINC_SEED is not null.
        ''' </summary>
        Public Property IsIdentity As Boolean
    End Class


    ''' <summary>
    ''' Runs in a fixed order: list the tables, create the database, then recreate and fill each
    ''' table. The first failing table throws, wrapped with its name. Tables finished before it stay
    ''' in the server database, and no .sppr note is written. It returns True or throws; it never
    ''' returns False.
    ''' </summary>
    Public Function ConvertSDFToMaria() As Boolean

        Dim tables = GetSdfTables()
        If tables.Count = 0 Then Throw New Exception("El archivo SDF no contiene tablas para convertir.")

        CreateMariaDatabase()
        For Each t In tables
            Try
                CreateTableInMaria(t)
                CopyTableData(t)
            Catch ex As Exception
                ' Si falla alguna tabla, dejamos lo convertido y reportamos; la DB parcial se conserva
                Throw New Exception($"Error convirtiendo la tabla '{t}' de la base '{dbName}'. La base parcial se conservará para revisión.", ex)
            End Try
        Next

        ' The note sits beside the source file with only the extension changed; for example,
        ' "C:\datos\acme.sdf" gives "C:\datos\acme.sppr".
        Dim spprPath As String = Path.ChangeExtension(sdfPath, ".sppr")
        CreateSpprFile(spprPath, True)

        Return True
    End Function

    ''' <summary>
    ''' Any error while writing the note is only printed to the debug output. A conversion that
    ''' already succeeded is therefore never turned into a failure by this step.
    ''' </summary>
    Private Sub CreateSpprFile(spprPath As String, ok As Boolean)
        Try
            Dim dir = Path.GetDirectoryName(spprPath)
            If Not Directory.Exists(dir) Then Directory.CreateDirectory(dir)

            ' Passing False for append overwrites any earlier note for the same file.
            Using sw As New StreamWriter(spprPath, False, System.Text.Encoding.UTF8)
                sw.WriteLine("SPPR Conversion File")
                sw.WriteLine("=========================================")
                sw.WriteLine("Nombre del archivo: " & Path.GetFileName(spprPath))
                sw.WriteLine("Fecha de creación: " & DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss"))
                sw.WriteLine("Servidor MariaDB: " & MariaServer)
                sw.WriteLine("Usuario MariaDB: " & MariaUser)
                sw.WriteLine("Base de datos creada: " & dbName)
                sw.WriteLine("Estado: " & If(ok, "Conversión completada correctamente.", "Error en la conversión"))
                sw.WriteLine("=========================================")
                sw.WriteLine("Archivo generado automáticamente por ConvertUtility / DBConvert")
            End Using
        Catch ex As Exception
            ' No detenemos el proceso si falla crear el spprFile (es meta info). Lo logeamos.
            Debug.Print("No se pudo crear el archivo .sppr: " & ex.Message)
        End Try
    End Sub

    Private Sub CreateTableInMaria(tableName As String)
        ' The server-side table name is the lowercased .sdf name. FlushBatch lowercases it the
        ' same way so that its inserts hit this table.
        Dim mariaTable As String = tableName.ToLowerInvariant()
        Dim cols As New List(Of ColumnInfo)()
        Dim pkColumn As String = Nothing

        ' Obtener la metadata de la tabla SDF
        Using sdf = OpenSdfConnection()
            ' The table name is passed as a parameter, and ORDER BY ORDINAL_POSITION keeps the
            ' columns in their .sdf order.
            Dim q As String = "SELECT COLUMN_NAME, DATA_TYPE, IS_NULLABLE, CHARACTER_MAXIMUM_LENGTH, NUMERIC_PRECISION, NUMERIC_SCALE, AUTOINC_SEED " &
                          "FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = @t ORDER BY ORDINAL_POSITION;"
            Using cm As New SqlCeCommand(q, sdf)
                cm.Parameters.AddWithValue("@t", tableName)
                Using rd = cm.ExecuteReader()
                    While rd.Read()
                        Dim ci As New ColumnInfo
                        ci.Name = rd("COLUMN_NAME").ToString()
                        ci.DataType = rd("DATA_TYPE").ToString()
                        ci.IsNullable = (rd("IS_NULLABLE").ToString().ToUpper() = "YES")
                        If Not IsDBNull(rd("CHARACTER_MAXIMUM_LENGTH")) Then ci.MaxLength = Convert.ToInt32(rd("CHARACTER_MAXIMUM_LENGTH"))
                        If Not IsDBNull(rd("NUMERIC_PRECISION")) Then ci.NumericPrecision = Convert.ToInt32(rd("NUMERIC_PRECISION"))
                        If Not IsDBNull(rd("NUMERIC_SCALE")) Then ci.NumericScale = Convert.ToInt32(rd("NUMERIC_SCALE"))
                        ci.IsIdentity = Not IsDBNull(rd("AUTOINC_SEED"))
                        ' Only the first identity column becomes the primary key. Tables without
                        ' any identity column get no primary key at all.
                        If ci.IsIdentity AndAlso pkColumn Is Nothing Then pkColumn = ci.Name
                        cols.Add(ci)
                    End While
                End Using
            End Using
        End Using

        ' If the schema returns no columns, nothing is dropped or created on the server.
        If cols.Count = 0 Then Return

        ' Creacion de la tabla en MariaDB
        Dim sb As New System.Text.StringBuilder()
        sb.AppendLine($"CREATE TABLE `{EscapeName(mariaTable)}` (")

        For i As Integer = 0 To cols.Count - 1
            Dim col = cols(i)
            Dim colDef As New System.Text.StringBuilder()
            colDef.Append($"  `{EscapeName(col.Name)}` ")

            Dim mariaType = MapSqlCeTypeToMaria(col)
            ' Ajuste puntual: clave foránea que difiere entre SDF e histórico
            If mariaTable = "contratados" AndAlso col.Name.ToLowerInvariant() = "crelevo" Then
                mariaType = "varchar(11)"
            End If
            colDef.Append(mariaType)

            ' Todas las columnas no nulas en SDF se crean NOT NULL en MariaDB.
            If Not col.IsNullable Then colDef.Append(" NOT NULL")

            If col.IsIdentity Then
                colDef.Append(" AUTO_INCREMENT")
            Else
                ' DEFAULT '' para cadenas y DEFAULT 0 para numéricos.
                Dim mt As String = mariaType.ToLowerInvariant()
                ' Defaults are chosen from the mapped type text. varchar(n), longtext and char(36)
                ' get ''; int, tinyint(1), decimal(38,10) and double get 0. datetime and longblob
                ' get no default.
                If mt.StartsWith("varchar") OrElse mt.Contains("text") OrElse mt.StartsWith("char(") Then
                    colDef.Append(" DEFAULT ''")
                ElseIf mt.StartsWith("int") OrElse mt.StartsWith("bigint") OrElse
                       mt.StartsWith("smallint") OrElse mt.StartsWith("tinyint") OrElse
                       mt.StartsWith("decimal") OrElse mt.StartsWith("double") Then
                    colDef.Append(" DEFAULT 0")
                End If
            End If

            ' A comma follows every column except the last. The last one also gets a comma when a
            ' PRIMARY KEY line comes after it. With three columns and no key, only the first two
            ' get commas.
            If i < cols.Count - 1 OrElse Not String.IsNullOrEmpty(pkColumn) Then colDef.Append(",")
            sb.AppendLine(colDef.ToString())
        Next

        If Not String.IsNullOrEmpty(pkColumn) Then
            sb.AppendLine($"  PRIMARY KEY (`{EscapeName(pkColumn)}`)")
        End If

        sb.AppendLine(") ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;")

        ' Dropping first makes a rerun into an existing database replace the table instead of
        ' failing on CREATE.
        Using mariaConn = OpenMariaConnection(dbName)

            ' 1) Borrar la tabla si ya existe
            Using drop As New MySqlCommand($"DROP TABLE IF EXISTS `{EscapeName(mariaTable)}`;", mariaConn)
                drop.CommandTimeout = 300
                drop.ExecuteNonQuery()
            End Using

            ' 2) Crear tabla
            Using cm As New MySqlCommand(sb.ToString(), mariaConn)
                cm.CommandTimeout = 300
                cm.ExecuteNonQuery()
            End Using

        End Using

        ' 3) Ajuste PERMANENTE de compatibilidad: MODIFY (no DROP+ADD) en totales.tAnoMes
        If mariaTable = "totales" Then
            ' This runs after the table is created and before any data is copied, so rows are
            ' inserted into the CHAR(6) column. If the .sdf table has no tAnoMes column, this
            ' ALTER throws and the table counts as failed.
            Using mariaConn = OpenMariaConnection(dbName)
                Using cm As New MySqlCommand(
                            $"ALTER TABLE `{EscapeName(mariaTable)}` MODIFY `tAnoMes` CHAR(6) NOT NULL;", mariaConn)
                    cm.CommandTimeout = 300
                    cm.ExecuteNonQuery()
                End Using
            End Using
        End If

    End Sub

    ''' <summary>
    ''' All rows of one table go through a single transaction. If a batch throws, the transaction is
    ''' disposed without Commit and rolls back, so that table ends up empty rather than half filled.
    ''' </summary>
    Private Sub CopyTableData(tableName As String)

        ' Abrir conexión SDF
        Using sdf = OpenSdfConnection()
            Using mariaConn = OpenMariaConnection(dbName)
                Using tx = mariaConn.BeginTransaction()
                    ' Lectura de datos desde SDF
                    Dim selectCmd As String = "SELECT * FROM [" & tableName.Replace("]", "]]") & "];"

                    Using selectCmdObj As New SqlCeCommand(selectCmd, sdf)
                        Using reader As SqlCeDataReader = selectCmdObj.ExecuteReader()
                            ' Recuperar esquema
                            Dim schemaTable As DataTable = reader.GetSchemaTable()

                            ' Construir nombres de columna y tipos (para conversiones)
                            Dim colNames As New List(Of String)()
                            ' The .NET type of each column is kept so that NULL values can be
                            ' replaced by type in the read loop.
                            Dim colTypes As New List(Of Type)()
                            For Each r As DataRow In schemaTable.Rows
                                colNames.Add(r("ColumnName").ToString())
                                colTypes.Add(CType(r("DataType"), Type))
                            Next

                            ' Variables para batching
                            Dim batchSize As Integer = 500
                            ' Each entry is one row's parameter list, such as "(@p0,@p1)".
                            ' FlushBatch joins these entries into a multi-row VALUES clause.
                            Dim valuesList As New List(Of String)()
                            ' The counter is never reset, so parameter names keep rising across
                            ' batches. With 10 columns, the first 500 rows use @p0 to @p4999 and
                            ' the next batch starts at @p5000.
                            Dim paramCounter As Integer = 0

                            ' One command, bound to the transaction, is reused for every batch.
                            ' FlushBatch empties its parameters after each insert.
                            Dim batchCmd As New MySqlCommand("", mariaConn, tx)
                            ' configurar timeout para comandos largos
                            batchCmd.CommandTimeout = 300
                            While reader.Read()
                                Dim rowParams As New List(Of String)()

                                ' Crear parámetros por fila y añadir al batchCmd
                                For j As Integer = 0 To colNames.Count - 1
                                    Dim pName As String = "@p" & paramCounter.ToString()
                                    rowParams.Add(pName)

                                    Dim val As Object
                                    ' NULL becomes "" for strings and 0 for booleans, and stays
                                    ' NULL for dates, binary and GUID columns. Every other type
                                    ' gets 0.
                                    If reader.IsDBNull(j) Then
                                        ' si el valor en SDF es NULL, asignar un valor adecuado para MariaDB
                                        Dim t As Type = colTypes(j)
                                        If t Is GetType(String) Then
                                            val = ""   ' OK para varchar/text/char
                                        ElseIf t Is GetType(Boolean) Then
                                            val = 0    ' mapea bit -> tinyint(1)
                                        ElseIf t Is GetType(Date) OrElse t Is GetType(Byte()) OrElse t Is GetType(Guid) Then
                                            val = DBNull.Value
                                        Else
                                            val = 0    ' numericos
                                        End If
                                    Else
                                        val = reader.GetValue(j)
                                    End If

                                    batchCmd.Parameters.AddWithValue(pName, val)
                                    paramCounter += 1
                                Next

                                ' Agregar la fila al lote
                                valuesList.Add("(" & String.Join(",", rowParams) & ")")

                                ' Si llegamos al tamaño del lote, ejecutamos inserción
                                If valuesList.Count >= batchSize Then
                                    ' values are cleared here, while the matching parameters are
                                    ' cleared inside FlushBatch. Both must happen together, or the
                                    ' next batch would carry leftover rows.
                                    FlushBatch(tableName, colNames, valuesList, batchCmd)
                                    valuesList.Clear()
                                End If
                            End While

                            ' Insertar lo que quedó pendiente
                            If valuesList.Count > 0 Then
                                ' For example, 1203 rows are written as batches of 500, 500 and
                                ' then 203 here.
                                FlushBatch(tableName, colNames, valuesList, batchCmd)
                            End If

                            ' Commit de la transacción
                            tx.Commit()
                        End Using
                    End Using
                End Using
            End Using
        End Using
    End Sub

    Private Sub FlushBatch(tableName As String, colNames As List(Of String), values As List(Of String), cmd As MySqlCommand)
        If colNames Is Nothing OrElse colNames.Count = 0 Then
            Throw New Exception("FlushBatch llamado sin columnas para la tabla " & tableName)
        End If

        Dim sb As New System.Text.StringBuilder()
        ' Column names come from the reader schema in .sdf order, which is the same order the
        ' parameters were added for each row.
        sb.Append("INSERT INTO `").Append(EscapeName(tableName.ToLowerInvariant())).Append("` (")
        For i As Integer = 0 To colNames.Count - 1
            sb.Append("`").Append(EscapeName(colNames(i))).Append("`")
            If i < colNames.Count - 1 Then sb.Append(",")
        Next
        sb.Append(") VALUES ")
        ' A two-column, two-row batch produces VALUES (@p0,@p1),(@p2,@p3).
        sb.Append(String.Join(",", values))
        sb.Append(";")

        cmd.CommandText = sb.ToString()
        cmd.ExecuteNonQuery()
        ' limpiar parámetros y command text para el siguiente batch
        cmd.Parameters.Clear()
        ' The text is reset so the next call builds its statement from scratch on the same
        ' command.
        cmd.CommandText = ""
    End Sub

    Private Function MapSqlCeTypeToMaria(c As ColumnInfo) As String
        Dim sdfType As String = c.DataType.ToLowerInvariant()

        Select Case sdfType
            ' ---------- STRINGS ----------
            Case "nvarchar", "nchar", "varchar", "char"
                Dim len As Integer = 255
                ' A missing, zero or negative length, or one above 65535, falls back to 255. For
                ' example, nvarchar(100) becomes varchar(100), while a length of 70000 becomes
                ' varchar(255).
                If c.MaxLength.HasValue AndAlso c.MaxLength.Value > 0 AndAlso c.MaxLength.Value <= 65535 Then
                    len = c.MaxLength.Value
                End If
                Return "varchar(" & len.ToString() & ")"

            Case "ntext", "text"
                Return "longtext"

                ' ---------- NUMÉRICOS ----------
            Case "int"
                Return "int"
            Case "bigint"
                Return "bigint"
            Case "smallint"
                Return "smallint"
            Case "tinyint"
                Return "tinyint"
            Case "bit"
                Return "tinyint(1)"

            Case "datetime", "smalldatetime"
                Return "datetime"

            Case "float", "real"
                Return "double"
            Case "numeric", "decimal", "money", "smallmoney"
                ' Every exact numeric type, money included, gets the same fixed decimal(38,10),
                ' whatever its .sdf precision and scale.
                Return "decimal(38,10)"

            Case "uniqueidentifier"
                Return "char(36)"

            Case "image", "varbinary", "binary"
                Return "longblob"

            Case Else
                ' Any .sdf type not listed above is created as longtext, which later receives
                ' DEFAULT ''.
                Return "longtext"
        End Select
    End Function




    ' ------------------------- Escape de identificadores -------------------------
    Private Function EscapeName(name As String) As String
        If name Is Nothing Then Return ""
        ' Backticks are doubled so the name stays inside its quotes; for example, a`b becomes
        ' a``b. A null name becomes an empty string.
        Return name.Replace("`", "``")
    End Function

End Class
