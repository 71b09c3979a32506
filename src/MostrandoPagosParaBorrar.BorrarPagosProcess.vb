Imports MySqlConnector

Partial Public Class MostrandoPagosParaBorrar
    Inherits System.Windows.Forms.Form

    Private Sub BorrarPagosProcess(ByVal conn As MySqlConnection, ByVal tran As MySqlTransaction)
        Variables.valor8 = DratavioFunctions.FechaCorrec(Variables.b, 1)
        ' FB is characters 5–8 of that date value followed by characters 1–2.
        FB = Mid(Variables.valor8, 5, 4) + Mid(Variables.valor8, 1, 2)

        ' ---- Paso 1: acumular en RAM sumando los pagos por tipo ---------------
        Dim claveGen As String = "&TOTAL"
        ' Keys that differ only in case share one entry, so a department and a project with the
        ' same name add into one sum.
        Dim acum As New Dictionary(Of String, Decimal())(StringComparer.OrdinalIgnoreCase)

        Database.sql = "SELECT * FROM pagos WHERE pFechaPag=@fecha"
        Using comTmp As New MySqlCommand(Database.sql, conn, tran)
            comTmp.Parameters.AddWithValue("@fecha", Variables.valor8)
            Using lector As MySqlDataReader = comTmp.ExecuteReader()
                While lector.Read()
                    Dim ClaveD As String = Trim(lector("pDepartamento").ToString())
                    Dim ClaveP As String = Trim(lector("pProyecto").ToString())
                    Dim ClaveC As String = Trim(lector("pCategoria").ToString())

                    ' Every row adds into "&TOTAL", and blank keys are skipped.
                    AcumularPagoEnTipo(acum, claveGen, lector)
                    If ClaveD <> "" Then AcumularPagoEnTipo(acum, ClaveD, lector)
                    If ClaveP <> "" Then AcumularPagoEnTipo(acum, ClaveP, lector)
                    If ClaveC <> "" Then AcumularPagoEnTipo(acum, ClaveC, lector)
                    Application.DoEvents()
                End While
            End Using
        End Using

        ' ---- Paso 2: restar el acumulado total a cada tipo (con guarda) -------
        For Each kv As KeyValuePair(Of String, Decimal()) In acum
            Dim acu As Decimal() = kv.Value
            rv = kv.Key ' la fila de totales (tTipo) que RestarPagoATotales resta
            ' TotTmp is resized to this key's array length and holds the sums as strings.
            ReDim Variables.TotTmp(acu.Length - 1)
            For ia As Integer = 0 To acu.Length - 1
                Variables.TotTmp(ia) = acu(ia).ToString(Globalization.CultureInfo.InvariantCulture)
            Next
            RestarPagoATotales(conn, tran)
            ' An answer of 97 returns without deleting, and the subtractions already made stay in
            ' the transaction.
            If Variables.answer = 97 Then Return
        Next

        ' ---- Paso 3: borrar TODOS los pagos de esta fecha ---------------------
        Database.sql = "DELETE FROM pagos WHERE pFechaPag=@fecha"
        Using comBorra As New MySqlCommand(Database.sql, conn, tran)
            comBorra.Parameters.AddWithValue("@fecha", Variables.valor8)
            comBorra.ExecuteNonQuery()
        End Using
    End Sub


End Class
