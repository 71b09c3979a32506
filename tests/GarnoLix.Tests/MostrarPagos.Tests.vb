' Las vistas de pagos (jobs.md §5.8-5.12): Mostrar Pagos Trabajados, por Contratado, Totales por
' Fecha, y Borrar Múltiples Pagos y/o Alterar Fechas; sobre pagos hechos con la forma Pagos.
Imports PT = GarnoLix.Tests.PagosTests

Public Class MostrarPagosTests

    ''' <summary>C001 1000 + 200 de comisiones y C002 300 el 03/14/2025; C001 500 el 04/11/2025.</summary>
    Private Shared Function Datos() As String
        Dim db = PT.Datos("mpag")
        Dim f = PT.Abrir()
        PT.Fecha(f, New Date(2025, 3, 14))
        PT.Anadir(f, "C001", "1000", "200")
        PT.Anadir(f, "C002", "300")
        Clic(Campo(f, "ub9"))
        PT.Fecha(f, New Date(2025, 4, 11))
        PT.Anadir(f, "C001", "500")
        Clic(Campo(f, "ub9"))
        Return db
    End Function

    Private Shared Function Tabla(grid As Object) As String
        Dim t As DataTable = grid.DataSource
        Return String.Join(";", t.Rows.Cast(Of DataRow)().Select(Function(r) String.Join("|", r.ItemArray.Select(Function(x) x.ToString()))))
    End Function

    Private Shared Function Columnas(grid As Object) As String
        Dim t As DataTable = grid.DataSource
        Return String.Join("|", t.Columns.Cast(Of DataColumn)().Select(Function(x) x.ColumnName))
    End Function

    <Fact>
    Public Sub PagosTrabajados()
        Datos()
        Dim desde = Now
        Using c As New Contestador("Imprimir")
            Dim f = PT.Abrir("MostrarPagosTrabajados", "MostrandoPagos")
            Dim lb As ListBox = Campo(f, "ListBox1")
            Assert.Equal("04/11/2025;03/14/2025", String.Join(";", lb.Items.Cast(Of String)()))
            lb.SelectedItem = "03/14/2025"
            Llamar(f, "ListBox1_Click", lb, EventArgs.Empty)
            Dim g = Campo(f, "UltraGrid1")
            Assert.Equal(2, CType(g.DataSource, DataTable).Rows.Count)
            Clic(Campo(f, "ub02"))
            Dim t = PT.PdfNuevos(desde)
            Assert.Contains("C001", t)
            Assert.Contains("1,300.00", t)
        End Using
    End Sub

    <Fact>
    Public Sub PagosPorContratado()
        Datos()
        Dim desde = Now
        Using c As New Contestador("Imprimir")
            Dim f = PT.Abrir("MostrarPagosPorContratado", "MostrarPagosCont")
            Dim lb As ListBox = Campo(f, "ListBox1")
            lb.SelectedIndex = 0
            Llamar(f, "ListBox1_Click", lb, EventArgs.Empty)
            Dim g = Campo(f, "UltraGrid1")
            Clic(Campo(f, "ub2"))
            Dim t = PT.PdfNuevos(desde)
            Assert.Contains("INFORME DE PAGOS POR CONTRATADO", t)
            ' El contratado, del título de la banda que ShowPagos pone antes de volver a enlazar la tabla.
            Assert.Contains("PAGOS DE: C001", t)
            Assert.Contains("1,500.00", t)
        End Using
    End Sub

    <Fact>
    Public Sub TotalesPorFecha()
        Datos()
        Dim desde = Now
        Using c As New Contestador("Imprimir")
            Dim f = PT.Abrir("MostrarTotPagosFecha", "MostarTotPagosFec")
            Llamar(f, "Timer1_Tick", Campo(f, "Timer1"), EventArgs.Empty)
            Dim g = Campo(f, "ug1")
            Clic(Campo(f, "ub1"))
            Dim t = PT.PdfNuevos(desde)
            Assert.Contains("TOTALES POR FECHAS", t)
            Assert.Contains("1800.00", t)
        End Using
    End Sub

    <Fact>
    Public Sub TotalesPorFechaConColumnasAdicionales()
        Datos()
        ' C002: 100 de servicios y Regalías 1000 al 10 % en la tercera línea, el 04/11/2025.
        Dim p = PT.Abrir()
        PT.Fecha(p, New Date(2025, 4, 11))
        Clic(Campo(p, "ub4"))
        PT.Escoger(p, "C002")
        Campo(p, "tb01").Text = "100"
        Campo(p, "cbo03").SelectedIndex = 9 : Campo(p, "tbP04").Text = "10" : Campo(p, "tb04").Text = "1000"
        Clic(Campo(p, "ub7"))
        Clic(Campo(p, "ub9"))
        Dim f = PT.Abrir("MostrarTotPagosFecha", "MostarTotPagosFec")
        Llamar(f, "Timer1_Tick", Campo(f, "Timer1"), EventArgs.Empty)
        ' "Añadir Max 3 Col": Regalías y Salarios.
        Campo(f, "ck3").Checked = True
        Campo(f, "ck4").Checked = True
        Dim g = Campo(f, "ug1")
        Assert.Equal("Fecha Pago|Contr|T.Serv Prs|T.Comisión|T.Renta|T.Dividendos|T.Distri Soc|T.Otr Pagos|T.Red Bruto|T.Regalías|T.Sal/Jorn|T.Pagos|T.Retenido|Total Neto", Columnas(g))
        ' T.Retenido del 04/11 suma la retención de Regalías (90) a la de servicios (50).
        Assert.Equal("03/14/2025|2|1300.00|200.00|0.00|0.00|0.00|0.00|0.00|0.00|0.00|1500.00|50.00|1450.00;" &
                     "04/11/2025|2|600.00|0.00|0.00|0.00|0.00|0.00|0.00|1000.00|0.00|1600.00|140.00|1460.00;" &
                     "TOTAL|4.00|1900.00|200.00|0.00|0.00|0.00|0.00|0.00|1000.00|0.00|3100.00|190.00|2910.00", Tabla(g))
        g.Selected.Rows.Add(g.Rows(1))
        Llamar(f, "SelectActivo", g, EventArgs.Empty)
        Assert.Equal("Resumen|2|600.00|0.00|0.00|0.00|0.00|0.00|0.00|1000.00|0.00|1600.00|140.00|1460.00", Tabla(Campo(f, "ug2")))
        ' Tras otro informe (FormToPrint que dejó Pago Directo) sale un solo PDF, con T.Regalías en el lugar de T.Renta (en cero).
        Variables.FormToPrint = "PrintEmpPreNotes"
        Dim desde = Now
        Using c As New Contestador("Imprimir")
            Clic(Campo(f, "ub1"))
        End Using
        Assert.Single(IO.Directory.GetFiles(IO.Path.Combine(Variables.AppDir, "Impresos"), "*.pdf").Where(Function(x) IO.File.GetLastWriteTime(x) > desde))
        Dim t = PT.PdfNuevos(desde)
        Assert.Matches("T\.Comisión +T\.Regalías +T\.Dividendos", t)
        Assert.Matches("TOTALES: +1900\.00 +200\.00 +1000\.00 +0\.00", t)
        Campo(f, "ck3").Checked = False : Campo(f, "ck4").Checked = False : f.Close()
    End Sub

    <Fact>
    Public Sub BorrarMultiplesPagos()
        Dim db = Datos()
        ' Una segunda fecha en marzo: las dos restan de la misma fila de totales.
        Dim p = PT.Abrir()
        PT.Fecha(p, New Date(2025, 3, 28))
        PT.Anadir(p, "C002", "400", ley135:="300")
        Clic(Campo(p, "ub9"))
        ' Una columna de la fila de totales en NULL (como la deja una compañía convertida) cuenta como 0.
        Ejecutar($"UPDATE `{db}`.totales SET tSPreCorp=NULL WHERE tAnoMes='202503'")
        ' La ventana que dejó abierta otra prueba lista las fechas de entonces.
        DirectCast(Campo(MisFormas(), "MostrandoPagosParaBorrar"), Form).Close()
        Using c As New Contestador("Sí")
            Dim f = PT.Abrir("MostrandoPagosParaBorrarlos", "MostrandoPagosParaBorrar")
            Dim lb As ListBox = Campo(f, "ListBox1")
            lb.ClearSelected()
            lb.SelectedItems.Add("03/14/2025")
            lb.SelectedItems.Add("03/28/2025")
            Clic(Campo(f, "ub03"))
            Assert.Equal("20250411", String.Join(";", Valores($"SELECT DISTINCT pFechaSer FROM `{db}`.pagos")))
            Assert.Equal("0.00/0.00/0.00/0.00", PT.Totales(db, "202503"))
            Assert.Equal("0.00/0.00/0.00/0.00", PT.Categorias(db, "202503"))
            Assert.Equal("500.00/50.00/0.00/500.00", PT.Totales(db, "202504"))
        End Using
    End Sub

    <Fact>
    Public Sub AlterarFecha()
        Dim db = Datos()
        Using c As New Contestador()
            Dim f = PT.Abrir("MostrandoPagosParaBorrarlos", "MostrandoPagosParaBorrar")
            Dim lb As ListBox = Campo(f, "ListBox1")
            Dim r = lb.GetItemRectangle(lb.Items.IndexOf("04/11/2025"))
            ' La fecha que otra pantalla (Pagos) dejó en CurValue no es la que se restaura.
            Variables.CurValue = "02122026"
            Llamar(f, "ListBox1_MouseDown", lb, New MouseEventArgs(MouseButtons.Right, 1, r.X + 2, r.Y + 2, 0))
            Dim m As MaskedTextBox = Campo(f, "mFecIng")
            For Each malo In {"13452025", Today.AddDays(1).ToString("MMddyyyy")}
                m.Text = malo
                Llamar(f, "CheckFecha")
                Assert.Equal("", m.Text)
                Clic(Campo(f, "ub06"))
            Next
            m.Text = "04182025"
            Llamar(f, "CheckFecha")
            Clic(Campo(f, "ub06"))
            Assert.Equal("03142025/20250314;04182025/20250418", String.Join(";", Valores($"SELECT DISTINCT CONCAT(pFechaPag,'/',pFechaSer) FROM `{db}`.pagos ORDER BY 1")))
            Assert.Equal("500.00/50.00/0.00/500.00", PT.Totales(db, "202504"))
            ' A otro mes: los totales de cada mes quedan como las sumas de sus pagos.
            r = lb.GetItemRectangle(lb.Items.IndexOf("04/18/2025"))
            Llamar(f, "ListBox1_MouseDown", lb, New MouseEventArgs(MouseButtons.Right, 1, r.X + 2, r.Y + 2, 0))
            m.Text = "03312025"
            Llamar(f, "CheckFecha")
            Clic(Campo(f, "ub06"))
            Assert.Equal("1800.00/100.00/200.00/1800.00", PT.Totales(db, "202503"))
            Assert.Null(PT.Totales(db, "202504"))
        End Using
    End Sub

    ''' <summary>
    ''' Por Contratado escogido al escribir su código y Enter, luego los años: desde 2024, hasta 2024, y desde
    ''' 2025 (que lleva el "hasta" a 2025); cada cambio rehace el informe con el periodo escogido.
    ''' </summary>
    <Fact>
    Public Sub PagosPorContratadoCambiandoAnos()
        Datos()
        Dim p = PT.Abrir()
        PT.Fecha(p, New Date(2024, 6, 7))
        PT.Anadir(p, "C001", "700")
        Clic(Campo(p, "ub9"))
        FilesDef.Compdata.AnoComienza = 0 : FilesDef.Compdata.AnoTermina = 0
        Using c As New Contestador()
            Dim f = PT.Abrir("MostrarPagosPorContratado", "MostrarPagosCont")
            Dim tb As TextBox = Campo(f, "tbCodigoS")
            tb.Text = "C001"
            Llamar(f, "tbCodigoS_KeyDown", tb, New KeyEventArgs(Keys.Enter))
            Dim g = Campo(f, "UltraGrid1")
            Assert.Equal(2, CType(g.DataSource, DataTable).Rows.Count)
            Campo(f, "cb1").SelectedIndex = 1
            Assert.Equal(3, CType(g.DataSource, DataTable).Rows.Count)
            Campo(f, "cb2").SelectedIndex = 1
            Assert.Equal(1, CType(g.DataSource, DataTable).Rows.Count)
            Campo(f, "cb1").SelectedIndex = 0
            Assert.Equal("2025/2025", Campo(f, "cb1").SelectedItem & "/" & Campo(f, "cb2").SelectedItem)
            Assert.Equal(2, CType(g.DataSource, DataTable).Rows.Count)
        End Using
    End Sub
End Class
