Imports MySqlConnector

''' <summary>
''' The recent-companies list of MainScreen. The database names are kept newest first, one a line,
''' in FilesDef.GetMruListPath() (mruList.sppr in the logged-in user's folder); the names shown
''' come from the tenant's active rows in sp_admin.sp_companies. A company is stored by the file
''' name of CompanyInUse without folder or extension, which is its database name.
''' </summary>
Public NotInheritable Class MRU_Manager

    Private Const MaxRecientes As Integer = 15

    Private Sub New()
    End Sub

    Private Shared Function NombreBD(company As String) As String
        Return IO.Path.GetFileNameWithoutExtension(If(company, "").Trim())
    End Function

    Private Shared Function LeerLista() As List(Of String)
        Dim ruta As String = FilesDef.GetMruListPath()
        Dim lista As New List(Of String)
        If IO.File.Exists(ruta) Then
            For Each linea In IO.File.ReadAllLines(ruta)
                Dim db As String = linea.Trim()
                If db <> "" AndAlso Not lista.Contains(db, StringComparer.OrdinalIgnoreCase) Then lista.Add(db)
            Next
        End If
        Return lista
    End Function

    Private Shared Sub GuardarLista(lista As List(Of String))
        IO.File.WriteAllLines(FilesDef.GetMruListPath(), lista.Take(MaxRecientes).ToArray())
    End Sub

    ''' <summary>Puts the company at the top of the list (once), keeping at most 15.</summary>
    Public Shared Sub RegistrarCompaniaReciente(company As String)
        Dim db As String = NombreBD(company)
        If db = "" Then Exit Sub
        Dim lista = LeerLista()
        lista.RemoveAll(Function(x) String.Equals(x, db, StringComparison.OrdinalIgnoreCase))
        lista.Insert(0, db)
        GuardarLista(lista)
    End Sub

    Public Shared Sub EliminarCompaniaReciente(company As String)
        Dim db As String = NombreBD(company)
        Dim lista = LeerLista()
        If lista.RemoveAll(Function(x) String.Equals(x, db, StringComparison.OrdinalIgnoreCase)) > 0 Then GuardarLista(lista)
    End Sub

    ''' <summary>
    ''' The user's recent companies, newest first, as rows of display_name and db_name. The company
    ''' in use and companies that are no longer active rows of the tenant are left out.
    ''' </summary>
    Public Shared Function ObtenerCompaniasRecientes(usuario As String, tenant As String, companyInUse As String) As DataTable
        Dim dt As New DataTable("CompaniasRecientes")
        dt.Columns.Add("display_name", GetType(String))
        dt.Columns.Add("db_name", GetType(String))
        Dim enUso As String = NombreBD(companyInUse)
        Dim lista = LeerLista().Where(Function(x) Not String.Equals(x, enUso, StringComparison.OrdinalIgnoreCase)).ToList()
        If lista.Count = 0 Then Return dt

        Dim nombres As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Using cn As New MySqlConnection(Database.GetMariaConStringSecurity())
            cn.Open()
            Dim marcas = lista.Select(Function(x, k) "@d" & k)
            Dim q As String = "SELECT db_name, display_name FROM sp_admin.sp_companies " &
                "WHERE tenant_key=@t AND active=1 AND db_name IN (" & String.Join(",", marcas) & ")"
            Using cmd As New MySqlCommand(q, cn)
                cmd.Parameters.AddWithValue("@t", tenant)
                For k As Integer = 0 To lista.Count - 1
                    cmd.Parameters.AddWithValue("@d" & k, lista(k))
                Next
                Using dr = cmd.ExecuteReader()
                    While dr.Read()
                        nombres(dr("db_name").ToString()) = dr("display_name").ToString()
                    End While
                End Using
            End Using
        End Using

        For Each db In lista
            If nombres.ContainsKey(db) Then dt.Rows.Add(nombres(db), db)
        Next
        Return dt
    End Function

End Class
