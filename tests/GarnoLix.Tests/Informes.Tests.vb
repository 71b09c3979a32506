' Informes (jobs.md §8): cada informe que la cinta escoge con FlagM sobre los pagos de prueba, la
' suma de las filas escogidas e Imprimir (PDF apaisado).
Public Class InformesTests

    ''' <summary>Abre Informes como lo hace la cinta: FlagM escoge el informe y Timer1 lo muestra.</summary>
    Private Shared Function Informe(flag As Integer) As Form
        ContribucionesTests.Datos("inf")
        Variables.FlagM = flag
        Dim f = ContribucionesTests.Abrir("Informes")
        Dim t = Date.Now
        Do While CType(Campo(f, "Timer1"), Timer).Enabled AndAlso (Date.Now - t).TotalSeconds < 5
            Application.DoEvents()
        Loop
        Return f
    End Function

    ''' <summary>Columnas visibles y filas del grid, cada fila "a|b|c".</summary>
    Private Shared Function Volcar(ug As Object) As List(Of String)
        Dim cols As New List(Of String)
        For Each x As Object In ug.DisplayLayout.Bands(0).Columns
            If Not x.Hidden Then cols.Add(CStr(x.Key))
        Next
        Dim l As New List(Of String) From {String.Join("|", cols)}
        For Each r As Object In ug.Rows
            l.Add(String.Join("|", cols.Select(Function(k) Convert.ToString(r.Cells(k).Value))))
        Next
        Return l
    End Function

    ' Cada informe de la cinta (FlagM), una fila que su grid debe tener, su rutina de Imprimir y una
    ' línea que el PDF debe tener (los totales de los tres pagos: 3500 brutos, 350 retenidos, 3130 netos);
    ' en el PDF ninguna palabra se monta en otra, y las celdas vecinas dadas salen como palabras aparte.
    <Theory>
    <InlineData(0, "MARIA LOPEZ RIVERA|01/20/2025|ADMIN|P2|B|102|1770.00|200.00", "PrintInformeChequesPagos_", "3130")>
    <InlineData(1, "JUAN DEL PUEBLO|01/15/2025|VENTAS|50.00||0.00||0.00||0.00||930.00", "PrintInformePagosAdicGrid_", "50.00")>
    <InlineData(2, "MARIA LOPEZ RIVERA|01/20/2025|ADMIN|30||0||0||0||1770", "PrintInformeDedFijaGrid_", "70.00")>
    <InlineData(3, "MARIA LOPEZ RIVERA|01/20/2025|P2|30||0||0||0||1770", "PrintInformeDedFijaGrid_", "70.00")>
    <InlineData(4, "JUAN DEL PUEBLO|01/15/2025|P1|50.00||0.00||0.00||0.00||930.00", "PrintInformePagosAdicGrid_", "930.00")>
    <InlineData(5, "01/20/2025|1|2000.00|0.00|0.00|0.00|0.00|0.00|0.00|2000.00|200.00|1770.00", "PrintInformeTotalesPorFechas_", "3500.00")>
    <InlineData(6, "C002|MARIA LOPEZ RIVERA|ADMIN|P2|B|581-11-1111|01/02/2024|12.50|0.00|0.00|1,000.00", "PrintInformeDatosPorContratados_", "MARIA LOPEZ RIVERA", "581-11-1111 01/02/2024 12.50")>
    <InlineData(7, "C002|MARIA LOPEZ RIVERA|ADMIN|P2|01/20/2025|20|0|0|20|1770", "PrintInformeHorasPorContratados_", "35", "01/20/2025 20 1770")>
    Public Sub InformeDeLaCintaEImprimir(flag As Integer, fila As String, rutina As String, enPdf As String, Optional aparte As String = "")
        Dim f = Informe(flag)
        Try
            Dim l = Volcar(Campo(f, "ug1"))
            Assert.True(l.Contains(fila), String.Join(vbLf, l))
            Dim pdf = ContribucionesTests.ImprimirPdf(Campo(f, "ub1"))
            Assert.StartsWith(rutina, pdf)
            Assert.Contains(enPdf, pdf)
            Dim archivo = IO.Path.Combine(Variables.AppDir, "Impresos", pdf.Split(CChar(vbLf))(0))
            Assert.Empty(ContribucionesTests.Encimadas(archivo))
            Dim palabras = ContribucionesTests.Palabras(archivo).Select(Function(x) x.Texto).ToList()
            For Each p In aparte.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
                Assert.Contains(p, palabras)
            Next
        Finally
            f.Close()
        End Try
    End Sub

    ' La columna adicional Otros Intereses (casilla 16) lleva su suma al pie como las demás.
    <Fact>
    Public Sub ColumnaAdicionalOtrosInteresesConSumaAlPie()
        Dim f = Informe(5)
        Try
            Ejecutar($"UPDATE `{Variables.CompanyInUse}`.pagos SET pOtrosInter=250 WHERE pNumeroCk='102'")
            CType(Campo(f, "ck16"), CheckBox).Checked = True
            Dim sumas As New List(Of String)
            For Each s As Object In Campo(f, "ug1").DisplayLayout.Bands(0).Summaries
                sumas.Add(s.SourceColumn.Key & "=" & s.SummaryText)
            Next
            Assert.Contains("T.Otr Inter=250.00", sumas)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub FilasEscogidasSeSuman()
        Dim f = Informe(5)
        Try
            Dim ug = Campo(f, "ug1")
            ug.Selected.Rows.Add(ug.Rows(0))
            ug.Selected.Rows.Add(ug.Rows(1))
            Llamar(f, "SelectActivo", ug, EventArgs.Empty)
            Dim l = Volcar(Campo(f, "ug2"))
            Assert.StartsWith("Resumen|2|2500.00|0.00|0.00|0.00|0.00|0.00|0.00|2500.00|250.00|2200.00|", l(1))
        Finally
            f.Close()
        End Try
    End Sub
End Class
