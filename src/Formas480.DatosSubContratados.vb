Imports MySqlConnector
Imports Gnostice.PDFOne
Imports Gnostice.PDFOne.PDFPrinter
Imports Ionic.Zip
Imports System.Linq

Partial Public Class Formas480
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prints the closing totals row of the listing after the column titles, starting at row cy2.
    ''' The print calls take no arguments, so each value goes through the shared cux (column), cuy
    ''' (row) and b (value) that are set just before the call. Each printed line moves cuy down by
    ''' cy1.
    ''' </summary>
    Private Sub F480PrintListado4806SPTotal22() 'Elemento por Elemento
        F480Ano2022PrintTitulosCuentas4806Sp()
        With Imprimir
            cuy = cy2
            cux = cu1
            b = "------------- FIN DEL LISTADO (Totales)"
            .PrintText()
            ' All four service totals print in order, whichever payee was listed last.
            cux = cu4 : b = TTSerIExen : .PrintAlignRight()
            cuy = cuy + cy1
            cux = cu4 : b = TTSerCExen : .PrintAlignRight()
            cuy = cuy + cy1
            cux = cu4 : b = TTSPrest : .PrintAlignRight()
            cuy = cuy + cy1
            cux = cu4 : b = TTSPrestC : .PrintAlignRight()
            cuy = cuy + cy1
            cux = cu4 : b = TTAportL48 : .PrintAlignRight()
            cuy = cuy + cy1
            cux = cu4 : b = TTGasRem1 : .PrintAlignRight()
            cuy = cuy + cy1
            cux = cu4 : b = TTResProvS : .PrintAlignRight()
            cuy = cuy + cy1
            ' cuy is reset here instead of advanced, so the cu6 column starts two rows below the
            ' title row. Example: with cy2 = 100 and cy1 = 12, TTSPrestR prints at 124 and
            ' TTSPrestCR at 136.
            cuy = cy2 + cy1 + cy1
            cux = cu6 : b = TTSPrestR : .PrintAlignRight()
            cuy = cuy + cy1
            cux = cu6 : b = TTSPrestCR : .PrintAlignRight()
        End With
    End Sub
    ''' <summary>
    ''' Prints the prepared return named by v1 through the Imprimir form's PDF control.
    ''' </summary>
    Public Sub FPrint4806B1ImprimirPDF()
        ' Lets pending window messages run before the print starts.
        Application.DoEvents()
        With Imprimir
            ' FileToOpen must hold the path before InitializePDFControl runs.
            FileToOpen = v1
            .InitializePDFControl()
            Imprimir.PrintNowEsp()
            ' The shared progress bar is set back to 0 after printing, ready for the next job.
            Imprimir.ProgressBar1.Value = 0
        End With
    End Sub
    ''' <summary>
    ''' Fills the shared valor1–valor15 fields, the name parts and ib from the contratados row whose
    ''' codigo equals CodigoEnUso. Nothing is reset first. If no row is found, the fields keep the
    ''' values from the previous call, and answer becomes 155.
    ''' </summary>
    Public Sub GetDatosSubContratados()
        Sql = "SELECT * FROM contratados WHERE codigo=@Codigo"
        Try
            Using cn As New MySqlConnection(Database.GetMariaConString)
                cn.Open()
                Using cmd As New MySqlCommand(Sql, cn)
                    ' CodigoEnUso must already hold the subcontractor code. It is bound as a
                    ' parameter, not joined into the SQL text.
                    cmd.Parameters.AddWithValue("@Codigo", CodigoEnUso)
                    Using reader As MySqlDataReader = cmd.ExecuteReader()
                        If reader.Read Then
                            Try
                                Nn = Trim(reader("cNombre").ToString)
                                Ni = Trim(reader("cInicial").ToString)
                                Np = Trim(reader("cApePat").ToString)
                                Nm = Trim(reader("cApeMat").ToString)
                                ' N1–N4 keep the trimmed name parts as read, before
                                ' parseNombrePropio gets them.
                                N1 = Nn
                                N2 = Ni
                                N3 = Np
                                N4 = Nm
                                parseNombrePropio(Nn, Ni, Np, Nm)
                                ' ib takes Nn as it stands after the parseNombrePropio call.
                                ib = Nn
                                ' Each address line is passed through ParseChar four times, once
                                ' for each of ".", "/", "\" and "#".
                                valor1 = reader("cDir1").ToString : valor1 = ParseChar(valor1, ".") : valor1 = ParseChar(valor1, "/") : valor1 = ParseChar(valor1, "\") : valor1 = ParseChar(valor1, "#")
                                valor2 = reader("cDir2").ToString : valor2 = ParseChar(valor2, ".") : valor2 = ParseChar(valor2, "/") : valor2 = ParseChar(valor2, "\") : valor2 = ParseChar(valor2, "#")
                                valor3 = reader("cCiud").ToString
                                valor4 = reader("cPais").ToString
                                b = reader("cZip").ToString
                                If b.Length > 5 Then c = ZipChange(b)
                                valor5 = b
                                valor6 = reader("cSegSoc").ToString
                                valor7 = reader("cTipoEnt").ToString
                                valor9 = ""
                                ' The column is checked by ordinal for DBNull before it is read. A
                                ' stored "0" is also turned into "", so "" stands for both no
                                ' value and zero.
                                Dim colIndex1 As Integer = reader.GetOrdinal("cMedL14")
                                If Not reader.IsDBNull(colIndex1) Then
                                    valor9 = reader("cMedL14").ToString
                                    If valor9 = "0" Then
                                        valor9 = ""
                                    End If
                                End If
                                valor10 = ""
                                Dim colIndex2 As Integer = reader.GetOrdinal("cSerSal")
                                If Not reader.IsDBNull(colIndex2) Then
                                    valor10 = reader("cSerSal").ToString
                                    If valor10 = "0" Then
                                        valor10 = ""
                                    End If
                                End If
                                valor11 = ""
                                Dim colIndex3 As Integer = reader.GetOrdinal("cRelevo")
                                If Not reader.IsDBNull(colIndex3) Then
                                    valor11 = reader("cRelevo").ToString
                                    If valor11 = "0" Then
                                        valor11 = ""
                                    End If
                                End If
                                valor12 = reader("cTipoEnt").ToString
                                valor13 = ""
                                valor15 = ""
                                ' The exemption code and valor15 are filled only when cExenCod is
                                ' not null. Unlike valor11, valor15 keeps a "0" from cRelevo.
                                Dim colIndex4 As Integer = reader.GetOrdinal("cExenCod")
                                If Not reader.IsDBNull(colIndex4) Then
                                    valor13 = reader("cExenCod").ToString
                                    valor15 = reader("cRelevo").ToString
                                End If
                                valor14 = ""
                                Dim colIndex5 As Integer = reader.GetOrdinal("cFechaIng")
                                If Not reader.IsDBNull(colIndex5) Then
                                    valor14 = reader("cFechaIng").ToString
                                End If
                            Catch
                                ' A failure partway through the row leaves the fields read so far
                                ' in place.
                                answer = 155
                            End Try
                        Else
                            answer = 155
                        End If
                    End Using
                End Using
            End Using
        Catch
            ' Failures to connect or run the query also set answer to 155, the same value used for
            ' a missing row.
            answer = 155
        End Try
    End Sub
End Class
