' Stand-in for SQL Server Compact 4.0 (System.Data.SqlServerCe): the members DBConvert calls, reading the
' .sdf file as an SQLite database through Microsoft.Data.Sqlite. Column types keep SQL Server Compact's
' names as declared in the file (nvarchar(50), int IDENTITY(1,1), numeric(18,2), datetime, bit ...).
Imports System.Data.Common
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Microsoft.Data.Sqlite

Namespace System.Data.SqlServerCe

    Public Class SqlCeConnection
        Implements IDisposable

        Friend ReadOnly Sqlite As SqliteConnection
        Public ReadOnly Property ConnectionString As String

        ' "Data Source=<path>;" as SQL Server Compact takes it; a missing file is an error.
        Public Sub New(connectionString As String)
            Me.ConnectionString = connectionString
            Dim cs As New DbConnectionStringBuilder With {.ConnectionString = connectionString}
            Dim b As New SqliteConnectionStringBuilder With {.DataSource = CStr(cs("Data Source")), .Mode = SqliteOpenMode.ReadWrite, .Pooling = False}
            Sqlite = New SqliteConnection(b.ToString())
        End Sub

        Public Sub Open()
            Sqlite.Open()
        End Sub

        Public Sub Close()
            Sqlite.Close()
        End Sub

        ' Only the "Tables" collection: TABLE_NAME and TABLE_TYPE ("TABLE" or "VIEW").
        Public Function GetSchema(collectionName As String) As DataTable
            If Not String.Equals(collectionName, "Tables", StringComparison.OrdinalIgnoreCase) Then
                Throw New NotSupportedException("GetSchema: " & collectionName)
            End If
            Dim t As New DataTable("Tables")
            For Each c In {"TABLE_CATALOG", "TABLE_SCHEMA", "TABLE_NAME", "TABLE_TYPE"}
                t.Columns.Add(c, GetType(String))
            Next
            Using cm As New SqliteCommand("SELECT name, type FROM sqlite_master WHERE type IN ('table','view') AND name NOT LIKE 'sqlite_%' ORDER BY name;", Sqlite)
                Using rd = cm.ExecuteReader()
                    While rd.Read()
                        t.Rows.Add(DBNull.Value, DBNull.Value, rd.GetString(0), rd.GetString(1).ToUpperInvariant())
                    End While
                End Using
            End Using
            Return t
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Sqlite.Dispose()
        End Sub
    End Class

    Public Class SqlCeParameterCollection
        Private ReadOnly Lista As SqliteParameterCollection

        Friend Sub New(lista As SqliteParameterCollection)
            Me.Lista = lista
        End Sub

        Public Function AddWithValue(parameterName As String, value As Object) As SqliteParameter
            Return Lista.AddWithValue(parameterName, If(value, DBNull.Value))
        End Function
    End Class

    Public Class SqlCeCommand
        Implements IDisposable

        Private ReadOnly Cmd As SqliteCommand
        Public ReadOnly Property Parameters As SqlCeParameterCollection

        Public Sub New(commandText As String, connection As SqlCeConnection)
            Cmd = New SqliteCommand(commandText, connection.Sqlite)
            Parameters = New SqlCeParameterCollection(Cmd.Parameters)
        End Sub

        ' A query of INFORMATION_SCHEMA.COLUMNS (WHERE TABLE_NAME = @x) is answered from SQLite's
        ' pragma table_info; anything else runs on the file, with each column typed by its declared type.
        Public Function ExecuteReader() As SqlCeDataReader
            Dim m = Regex.Match(Cmd.CommandText, "INFORMATION_SCHEMA\.COLUMNS\s+WHERE\s+TABLE_NAME\s*=\s*(@\w+)", RegexOptions.IgnoreCase)
            ' Only the parameter named in TABLE_NAME = @x is used. Any other condition or column
            ' list in the query is ignored, and every column of that table comes back, whereas SQL
            ' Server Compact evaluates the whole query.
            If m.Success Then Return New SqlCeDataReader(Columnas(CStr(Cmd.Parameters(m.Groups(1).Value).Value)))
            ' Every row is read and converted before the reader is returned, so the SQLite reader
            ' is already closed by then, and a value that fails to convert throws from
            ' ExecuteReader rather than from Read. SQL Server Compact's reader moves forward
            ' through the rows as Read is called.
            Dim t As New DataTable()
            Using rd = Cmd.ExecuteReader()
                For i = 0 To rd.FieldCount - 1
                    t.Columns.Add(rd.GetName(i), Tipo(rd.GetDataTypeName(i)).Net)
                Next
                While rd.Read()
                    Dim fila = t.NewRow()
                    For i = 0 To rd.FieldCount - 1
                        fila(i) = Convertir(rd.GetValue(i), t.Columns(i).DataType)
                    Next
                    t.Rows.Add(fila)
                End While
            End Using
            Return New SqlCeDataReader(t)
        End Function

        Private Function Columnas(tabla As String) As DataTable
            Dim t As New DataTable("COLUMNS")
            t.Columns.Add("TABLE_NAME", GetType(String))
            t.Columns.Add("COLUMN_NAME", GetType(String))
            t.Columns.Add("ORDINAL_POSITION", GetType(Integer))
            t.Columns.Add("COLUMN_DEFAULT", GetType(String))
            t.Columns.Add("IS_NULLABLE", GetType(String))
            t.Columns.Add("DATA_TYPE", GetType(String))
            t.Columns.Add("CHARACTER_MAXIMUM_LENGTH", GetType(Integer))
            t.Columns.Add("NUMERIC_PRECISION", GetType(Short))
            t.Columns.Add("NUMERIC_SCALE", GetType(Short))
            t.Columns.Add("AUTOINC_SEED", GetType(Long))
            t.Columns.Add("AUTOINC_INCREMENT", GetType(Long))
            Using cm As New SqliteCommand("SELECT cid, name, type, ""notnull"", dflt_value, pk FROM pragma_table_info(@t) ORDER BY cid;", Cmd.Connection)
                cm.Parameters.AddWithValue("@t", tabla)
                Using rd = cm.ExecuteReader()
                    While rd.Read()
                        Dim ti = Tipo(rd.GetString(2))
                        Dim pk = rd.GetInt64(5) > 0
                        ' INTEGER PRIMARY KEY is SQLite's own auto-numbered key.
                        Dim ident = ti.Identidad OrElse (pk AndAlso String.Equals(rd.GetString(2).Trim(), "integer", StringComparison.OrdinalIgnoreCase))
                        Dim esTexto = ti.Net Is GetType(String)
                        ' AUTOINC_INCREMENT is 1 for every identity column, whatever step its
                        ' IDENTITY(seed, step) declares; SQL Server Compact reports the declared
                        ' step.
                        t.Rows.Add(tabla, rd.GetString(1), rd.GetInt64(0) + 1, If(rd.IsDBNull(4), DBNull.Value, rd.GetValue(4)),
                                   If(rd.GetInt64(3) = 0 AndAlso Not pk, "YES", "NO"), ti.Nombre,
                                   If(esTexto AndAlso ti.Largo.HasValue, CObj(ti.Largo.Value), DBNull.Value),
                                   If(Not esTexto AndAlso ti.Largo.HasValue, CObj(ti.Largo.Value), DBNull.Value),
                                   If(Not esTexto AndAlso ti.Escala.HasValue, CObj(ti.Escala.Value), DBNull.Value),
                                   If(ident, CObj(ti.Semilla), DBNull.Value), If(ident, CObj(1L), DBNull.Value))
                    End While
                End Using
            End Using
            Return t
        End Function

        Friend Class TipoCe
            Public Nombre As String
            Public Net As Type
            Public Largo As Integer?
            Public Escala As Integer?
            Public Identidad As Boolean
            Public Semilla As Long = 1
        End Class

        ' "nvarchar(100)" gives nvarchar, String, 100; "int IDENTITY(5,1)" gives int, Integer, identity seed 5;
        ' SQLite's own names (integer, text, real, blob, none) read as int, ntext, float, image, ntext.
        Friend Shared Function Tipo(declarado As String) As TipoCe
            Dim ti As New TipoCe
            Dim m = Regex.Match(If(declarado, ""), "^\s*(\w*)\s*(?:\(\s*(\d+)\s*(?:,\s*(\d+)\s*)?\))?", RegexOptions.IgnoreCase)
            ti.Nombre = m.Groups(1).Value.ToLowerInvariant()
            If m.Groups(2).Success Then ti.Largo = CInt(m.Groups(2).Value)
            If m.Groups(3).Success Then ti.Escala = CInt(m.Groups(3).Value)
            Dim ident = Regex.Match(If(declarado, ""), "IDENTITY\s*(?:\(\s*(-?\d+))?", RegexOptions.IgnoreCase)
            ti.Identidad = ident.Success
            If ident.Groups(1).Success Then ti.Semilla = CLng(ident.Groups(1).Value)
            Select Case ti.Nombre
                Case "integer" : ti.Nombre = "int"
                Case "text", "" : ti.Nombre = "ntext"
                Case "blob" : ti.Nombre = "image"
                Case "double" : ti.Nombre = "float"
            End Select
            Select Case ti.Nombre
                Case "int" : ti.Net = GetType(Integer)
                Case "bigint" : ti.Net = GetType(Long)
                Case "smallint" : ti.Net = GetType(Short)
                Case "tinyint" : ti.Net = GetType(Byte)
                Case "bit" : ti.Net = GetType(Boolean)
                Case "datetime", "smalldatetime" : ti.Net = GetType(Date)
                Case "float" : ti.Net = GetType(Double)
                Case "real" : ti.Net = GetType(Single)
                Case "numeric", "decimal", "money", "smallmoney" : ti.Net = GetType(Decimal)
                Case "uniqueidentifier" : ti.Net = GetType(Guid)
                Case "image", "varbinary", "binary", "rowversion" : ti.Net = GetType(Byte())
                Case Else : ti.Net = GetType(String)
            End Select
            Return ti
        End Function

        Private Shared Function Convertir(v As Object, t As Type) As Object
            If v Is Nothing OrElse IsDBNull(v) Then Return DBNull.Value
            If t Is GetType(Date) AndAlso TypeOf v Is String Then Return Date.Parse(CStr(v), CultureInfo.InvariantCulture)
            If t Is GetType(Boolean) AndAlso TypeOf v Is String Then Return CStr(v) = "1" OrElse Boolean.Parse(CStr(v))
            If t Is GetType(Guid) Then Return If(TypeOf v Is Byte(), New Guid(CType(v, Byte())), New Guid(CStr(v)))
            If t Is GetType(Byte()) Then Return If(TypeOf v Is Byte(), v, Text.Encoding.UTF8.GetBytes(CStr(v)))
            If t Is GetType(String) AndAlso TypeOf v Is Double Then Return CDbl(v).ToString("R", CultureInfo.InvariantCulture)
            Return Convert.ChangeType(v, t, CultureInfo.InvariantCulture)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Cmd.Dispose()
        End Sub
    End Class

    Public Class SqlCeDataReader
        Implements IDisposable

        Private ReadOnly Lector As DataTableReader

        Friend Sub New(t As DataTable)
            Lector = t.CreateDataReader()
        End Sub

        Public Function Read() As Boolean
            Return Lector.Read()
        End Function

        Default Public ReadOnly Property Item(name As String) As Object
            Get
                Return Lector(name)
            End Get
        End Property

        Default Public ReadOnly Property Item(ordinal As Integer) As Object
            Get
                Return Lector(ordinal)
            End Get
        End Property

        Public ReadOnly Property FieldCount As Integer
            Get
                Return Lector.FieldCount
            End Get
        End Property

        Public Function GetSchemaTable() As DataTable
            Return Lector.GetSchemaTable()
        End Function

        Public Function GetValue(ordinal As Integer) As Object
            Return Lector.GetValue(ordinal)
        End Function

        Public Function IsDBNull(ordinal As Integer) As Boolean
            Return Lector.IsDBNull(ordinal)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Lector.Dispose()
        End Sub
    End Class

End Namespace
