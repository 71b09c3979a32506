Partial Module PrintForms

    ' Helper functions para extraer valores de DataRow y MySqlDataReader
    Private Function DBText(ByVal row As System.Data.DataRow, ByVal campo As String) As String
        ' A missing row or a null field both give empty text, so callers can print the result
        ' without checking it first.
        If row Is Nothing OrElse row.IsNull(campo) Then Return ""
        Return row(campo).ToString()
    End Function

    ''' <summary>
    ''' Val reads only the leading number of the text, so "12.5 kg" gives 12.5, and empty or
    ''' non-numeric text gives 0.
    ''' </summary>
    Private Function DBNum(ByVal row As System.Data.DataRow, ByVal campo As String) As Double
        Return Val(DBText(row, campo))
    End Function

    Private Function DBText(ByVal reader As MySqlConnector.MySqlDataReader, ByVal campo As String) As String
        ' The column position is looked up by name once and then used for both the null test and
        ' the read.
        Dim ordinal As Integer = reader.GetOrdinal(campo)
        If reader.IsDBNull(ordinal) Then Return ""
        Return reader.GetValue(ordinal).ToString()
    End Function

    Private Function DBNum(ByVal reader As MySqlConnector.MySqlDataReader, ByVal campo As String) As Double
        Return Val(DBText(reader, campo))
    End Function

    Private Function SafeText(ByVal valor As Object) As String
        ' Nothing and DBNull are both treated as empty text.
        If valor Is Nothing OrElse Convert.IsDBNull(valor) Then Return ""
        Return valor.ToString()
    End Function

End Module
