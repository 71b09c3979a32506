' Las informativas 480: Formas480 (480.6A/B/C/SP: buscar, lista a exportar, Excel, listados) y
' Otras480x (480.7A en inthipotecarios), con las pantallas que abre el programa (sus instancias por
' defecto) sobre una compañía de prueba con contratados y pagos de 2025.
Imports System.IO
Imports ClosedXML.Excel

''' <summary>
''' Exercises the 480 information-return screen against a throwaway company database. The
''' constructor creates the database and seeds contractors, payments and one stored serial and
''' confirmation record. It then loads them into the program's shared state and shows the default
''' form instance. Each test picks a form type and year through Buscar, moves codes into the export
''' grid ug9 with Anadir or the select-all and clear buttons, then exports or prints. The results
''' are checked as workbook cells read with ClosedXML or as PDF text from pdftotext. Contestador
''' scopes answer the dialogs, and Dispose closes the form, deletes export folders and drops the
''' database.
''' </summary>
Public Class Formas480Tests
    Implements IDisposable

    ''' <summary>
    ''' Per-test database name returned by Compania; every SQL statement in the tests interpolates
    ''' it, and Dispose drops it.
    ''' </summary>
    Private ReadOnly Db As String
    ''' <summary>
    ''' The default form instance the program itself opens, so the tests drive the same object and
    ''' shared globals the real screen uses.
    ''' </summary>
    Private ReadOnly F As Formas480

    ''' <summary>
    ''' Rows are inserted before ReadDatosSys and ReadContratado so the cached company and
    ''' contractor data include them, and the form is shown only after the globals it reads are set.
    ''' </summary>
    Public Sub New()
        Sesion()
        Db = Compania("f480")
        Dim contratados = New String()() {
            New String() {"C001", "JUAN", "PEREZ", "RIVERA", "CALLE LUNA #12", "SAN JUAN", "PR", "009012345", "584123456", "1", "15012020"},
            New String() {"C002", "ACME SERVICES CORP", "", "", "AVE PONCE 100", "SAN JUAN", "PR", "00907", "660987654", "2", "01022021"},
            New String() {"C003", "MARIA", "", "", "CALLE SOL 5", "", "PR", "00901", "584223344", "1", "01132022"},
            New String() {"C004", "LUIS", "ORTIZ", "", "CALLE MAR 3", "PONCE", "PR", "00717", "584556677", "1", "01012019"}}
        ' Every seeded contractor gets cActivo 0; the parameters are bound positionally from each
        ' row array.
        For Each c As String() In contratados
            Ejecutar($"INSERT INTO `{Db}`.contratados (codigo,cActivo,cNombre,cApePat,cApeMat,cDir1,cCiud,cPais,cZip,cSegSoc,cTipoEnt,cFechaIng) VALUES (@c,0,@n,@p,@m,@d,@ci,@pa,@z,@s,@t,@f)",
                     "@c", c(0), "@n", c(1), "@p", c(2), "@m", c(3), "@d", c(4), "@ci", c(5), "@pa", c(6), "@z", c(7), "@s", c(8), "@t", c(9), "@f", c(10))
        Next
        ' Servicios prestados de C001 (dos pagos), C002 (corporación) y C003; C004 sólo tiene renta
        ' (480.6A); C999 cobró pero no está en contratados; un pago de 2026 pone ese año en la lista.
        Dim pagos = New Object()() {
            New Object() {"C001", "20250115", 1000D, 100D, 0D, 0D, 0D}, New Object() {"C001", "20250615", 500.5D, 50.05D, 0D, 0D, 0D},
            New Object() {"C002", "20250301", 0D, 0D, 2000D, 200D, 0D}, New Object() {"C003", "20250401", 300D, 30D, 0D, 0D, 0D},
            New Object() {"C004", "20250501", 0D, 0D, 0D, 0D, 800D}, New Object() {"C999", "20250501", 50D, 5D, 0D, 0D, 0D},
            New Object() {"C001", "20260110", 10D, 1D, 0D, 0D, 0D}}
        ' Columns are code, service date, individual services paid and withheld, corporate
        ' services paid and withheld, and rent. C001's two payments in the test year sum to 1000 +
        ' 500.50 = 1500.50 paid and 100 + 50.05 = 150.05 withheld; its payment in the following
        ' year stays out of those sums.
        For Each p As Object() In pagos
            Ejecutar($"INSERT INTO `{Db}`.pagos (codigo,pFechaSer,pTServPres,pServPresR,pSPresCorp,pSPresCorpR,pRenta) VALUES (@c,@f,@a,@b,@d,@e,@r)",
                     "@c", p(0), "@f", p(1), "@a", p(2), "@b", p(3), "@d", p(4), "@e", p(5), "@r", p(6))
        Next
        ' Stored serial 5 for C001 in the tested year and type; the search test expects the next
        ' serial to be this value plus one.
        Ejecutar($"INSERT INTO `{Db}`.conotrosdetalles (codigo,dAno,dTipo,dNumeroSerie,dNumConfRadElec) VALUES ('C001','2025','NumSer4806SP','5','B9876543210')")
        Database.ReadDatosSys()
        Database.ReadContratado()
        ' Font, pitch, empty default year and non-demo mode are shared globals the form reads;
        ' resetting them keeps values left by another test from leaking in.
        Compdata.CkFuentes = "Courier New"
        Compdata.CkPitchs = "8"
        Variables.AnoInUseDef = ""
        SessionIsDemo = False
        F = GarnoLix.My.MyProject.Forms.Formas480
        F.Show()
        ' DoEvents lets the form's load-time handlers finish before any test touches its controls.
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        F.Close()
        ' The company's subfolder is removed under both export roots so tests that assert the
        ' folder does not exist start without it.
        For Each d As String In {"Dratavio-SPPR-Export", "LorneRel-Export"}
            Dim r = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), d, FilesDef.UC(0))
            If Directory.Exists(r) Then Directory.Delete(r, True)
        Next
        ' The database and its row in sp_admin.sp_companies are removed together so the company
        ' registry keeps no entry for a dropped database.
        Ejecutar($"DROP DATABASE `{Db}`")
        Ejecutar("DELETE FROM sp_admin.sp_companies WHERE db_name=@d", "@d", Db)
    End Sub

    ''' <summary>La carpeta donde las exportaciones 480 dejan los libros de la compañía de prueba.</summary>
    Private Function Exportados() As String
        ' Callers append the year folder and the file name to this path.
        Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "Dratavio-SPPR-Export", FilesDef.UC(0))
    End Function

    ''' <summary>
    ''' Joins the first-cell value of each row in display order with commas; an empty grid yields an
    ''' empty string, which the tests use to assert a cleared list.
    ''' </summary>
    Private Function Grid(g As Infragistics.Win.UltraWinGrid.UltraGrid) As String
        Return String.Join(",", Enumerable.Range(0, g.Rows.Count).Select(Function(i) CStr(g.Rows(i).Cells(0).Value)))
    End Function

    ' El año y el tipo de forma escogidos: la búsqueda corre desde la lista de años (como al escogerlo).
    Private Sub Buscar(ano As Integer, radio As RadioButton)
        ' The radio goes first because selecting the year runs the search with whatever form type
        ' is checked; DoEvents lets that handler finish.
        radio.Checked = True
        F.ComboBox1.SelectedItem = ano
        Application.DoEvents()
    End Sub

    Private Sub Anadir(codigo As String)
        ' Makes the row whose first cell equals the code the active row of ug8 (First throws if
        ' the code is absent), then runs the private click handler, which decides whether the row
        ' is copied to ug9.
        F.ug8.ActiveRow = Enumerable.Range(0, F.ug8.Rows.Count).Select(Function(i) F.ug8.Rows(i)).First(Function(r) CStr(r.Cells(0).Value) = codigo)
        Llamar(F, "ug8_Click", F.ug8, EventArgs.Empty)
    End Sub

    Private Function Pdf(prefijo As String) As String
        Dim d = Path.Combine(Variables.AppDir, "Impresos")
        ' The newest matching PDF by write time is taken, since several prints can leave files
        ' with the same prefix.
        Dim archivo = Directory.GetFiles(d, prefijo & "_*.pdf").OrderBy(Function(x) File.GetLastWriteTime(x)).Last()
        Dim p = Process.Start(New ProcessStartInfo("pdftotext", $"-layout ""{archivo}"" -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' Output is read to the end before waiting, so a child that fills the redirected pipe
        ' cannot block the wait.
        Dim t = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        ' Deleting the PDF lets a later call in the same test pick up only the next print.
        File.Delete(archivo)
        Return t
    End Function

    <Fact>
    Public Sub BuscarEsteAnoListaLosContratadosConPagosYElNumeroDeConfirmacion()
        ' After the search, ug8 holds the four contractors with payments that year; C999 has
        ' payments but no contractor row, so it never appears.
        Buscar(2025, F.rbL4)
        Clic(F.ub29)
        Assert.Equal("C001,C002,C003,C004", Grid(F.ug8))
        Assert.Equal("4", F.tbNumLIzq19.Text)
        Assert.Equal("B9876543210", F.tbNumConf19.Text)
        ' Stored serial 5 plus one, zero-padded to nine digits.
        Assert.Equal("000000006", Variables.b)       ' el próximo número de serie
    End Sub

    <Fact>
    Public Sub LosAnosDespuesDe2025SeRechazan()
        Buscar(2025, F.rbL4)
        Using c As New Contestador()
            ' The next year is offered because of the seeded later payment, but choosing it leaves
            ' the previous year's list in place.
            F.ComboBox1.SelectedItem = 2026
            Application.DoEvents()
            Assert.Contains("2026", String.Join(" ", From o In F.ComboBox1.Items Select CStr(o)))
            Assert.Equal("C001,C002,C003,C004", Grid(F.ug8))  ' la lista sigue siendo la de 2025
            Clic(F.ub29)
            ' Two messages are shown in this scope: one on choosing the later year and one on the
            ' search click.
            Assert.Equal(2, c.Textos.Count)
        End Using
    End Sub

    <Fact>
    Public Sub AnadirQuitarTodosYLimpiarLaListaParaExportar()
        Buscar(2025, F.rbL4)
        ' Adding C001 a second time leaves a single row, and the count box follows ug9.
        Anadir("C001") : Anadir("C002") : Anadir("C001")
        Assert.Equal("C001,C002", Grid(F.ug9))
        Assert.Equal("2", F.tbNumLDer19.Text)
        ' C004 has only rent, so the click handler leaves it out of this form.
        Anadir("C004")                                  ' sin servicios prestados en 2025
        Assert.Equal("C001,C002", Grid(F.ug9))
        ' Select-all adds every eligible contractor, so C003 joins while C004 stays out; the clear
        ' button then empties ug9.
        Clic(Campo(F, "ub45"))
        Assert.Equal("C001,C002,C003", Grid(F.ug9))
        Clic(Campo(F, "ub46"))
        Assert.Equal("", Grid(F.ug9))
    End Sub

    <Fact>
    Public Sub UnIndividuoSinApellidoDaUnAvisoYVaciaLaLista()
        Buscar(2025, F.rbL4)
        Anadir("C001")
        ' C003 is entity type 1 with no surname: adding it shows the warning panel and empties the
        ' whole list, including C001.
        Anadir("C003")
        Assert.Equal("Verificar que el tipo de entidad es Individuo pero falta Apellido de C003", CStr(F.ListBox4.Items(0)))
        Assert.True(F.Panel4.Visible)
        Assert.Equal("", Grid(F.ug9))
        ' El listado de errores sale como PDF.
        Using New Contestador("Imprimir")
            Clic(Campo(F, "ub31"))
        End Using
        Assert.Contains("falta Apellido de C003", Pdf("F480ListadoErrores"))
    End Sub

    <Fact>
    Public Sub ExportarEscribeLa4806SPDesdeLaPlantillaYPreguntaAntesDeSustituir()
        Buscar(2025, F.rbL4)
        Anadir("C001") : Anadir("C002")
        Using c As New Contestador()
            Clic(F.ub43)
            Assert.Contains("Exportación terminada", c.Todo)
        End Using
        ' The name combines form type, company folder value and a two-digit year, under a folder
        ' named for the full year.
        Dim archivo = Path.Combine(Exportados(), "2025", "F4806SP-" & FilesDef.UC(0) & "-25.xlsx")
        Using libro As New XLWorkbook(archivo)
            ' Detail rows start at row 16 in list order, one per contractor, so with two exported,
            ' row 18 stays empty.
            Dim h = libro.Worksheet(3)
            Assert.Equal("584123456", h.Cell("B16").GetString())
            Assert.Equal("Número de Seguro Social", h.Cell("C16").GetString())
            Assert.Equal("JUAN|PEREZ|RIVERA", h.Cell("E16").GetString() & "|" & h.Cell("G16").GetString() & "|" & h.Cell("H16").GetString())
            ' The '#' in the stored address is dropped on export.
            Assert.Equal("CALLE LUNA 12", h.Cell("K16").GetString())
            ' The stored nine-digit zip is written as five digits, a hyphen and four digits.
            Assert.Equal("00901-2345", h.Cell("Q16").GetString())
            Assert.Equal(1500.5, h.Cell("Y16").GetDouble())
            Assert.Equal(150.05, h.Cell("Z16").GetDouble())
            ' The corporation's name goes whole into column D, while the individual's name was
            ' split across E, G and H.
            Assert.Equal("ACME SERVICES CORP", h.Cell("D17").GetString())
            Assert.Equal(2000.0, h.Cell("AA17").GetDouble())
            Assert.Equal(200.0, h.Cell("AB17").GetDouble())
            Assert.True(h.Cell("B18").IsEmpty())
            Assert.Equal("cia@example.com", libro.Worksheet(2).Cell("I17").GetString())
        End Using
        ' Otra vez: "No" deja el archivo; "Sí" lo escribe de nuevo.
        File.SetLastWriteTime(archivo, New Date(2020, 1, 1))
        Using c As New Contestador("No")
            Clic(F.ub43)
            Assert.Contains("ya existe en el folder", c.Todo)
        End Using
        Assert.Equal(New Date(2020, 1, 1), File.GetLastWriteTime(archivo))
        Using New Contestador("Sí", "OK")
            Clic(F.ub43)
        End Using
        Assert.True(File.GetLastWriteTime(archivo) > Now.AddMinutes(-1))
    End Sub

    <Fact>
    Public Sub ExportarReportaLosDatosQueFaltanOElModoDemoYNoEscribe()
        Buscar(2025, F.rbL4)
        ' Blank address, country and zip plus an entry date the export rejects each produce their
        ' own message, in the asserted order, and no export folder is created.
        Ejecutar($"UPDATE `{Db}`.contratados SET cDir1='', cPais='', cZip='', cFechaIng='01132020' WHERE codigo='C001'")
        Anadir("C001")
        Clic(F.ub43)
        Assert.Equal({"Complete la Dirección línea 1 de C001", "Complete el País de C001", "Complete la zona postal de C001",
                      "Fecha de ingreso incorrecta en C001"}, F.ListBox4.Items.Cast(Of String)().ToArray())
        Dim carpeta = Exportados()
        Assert.False(Directory.Exists(carpeta))
        Clic(Campo(F, "ub32"))
        ' C001 is repaired and added again so the demo check below runs with valid data.
        Ejecutar($"UPDATE `{Db}`.contratados SET cDir1='CALLE 1', cPais='PR', cZip='00901', cFechaIng='01012020' WHERE codigo='C001'")
        Anadir("C001")
        ' In demo mode the export shows one message and writes nothing; the flag is reset
        ' immediately after.
        SessionIsDemo = True
        Using c As New Contestador()
            Clic(F.ub43)
            Assert.Single(c.Textos)
        End Using
        SessionIsDemo = False
        Assert.False(Directory.Exists(carpeta))
        ' With the list cleared, export shows a single message and still writes nothing.
        Clic(Campo(F, "ub46"))
        Using c As New Contestador()
            Clic(F.ub43)                                ' lista vacía
            Assert.Single(c.Textos)
        End Using
        Assert.False(Directory.Exists(carpeta))
    End Sub

    <Fact>
    Public Sub ImprimirListadoPideElNumeroDeConfirmacionYSaleEnPdf()
        Buscar(2025, F.rbL4)
        Anadir("C001") : Anadir("C002")
        ' Each value is rejected with a message naming the confirmation number: empty, letter plus
        ' nine digits, and eleven digits; the accepted value below is a letter plus ten digits.
        For Each malo As String In {"", "A123456789", "11234567890"}
            F.tbNumConf19.Text = malo
            Using c As New Contestador()
                Clic(Campo(F, "ub44"))
                Assert.Contains("número de Confirmación de Radicación Electrónica", c.Todo)
            End Using
        Next
        F.tbNumConf19.Text = "A1234567890"
        Using New Contestador("Imprimir")
            Clic(Campo(F, "ub44"))
        End Using
        Dim t = Pdf("F4806PrintListado22")
        Assert.Contains("Listado de Formas 480.6SP radicadas electrónicamente", t)
        Assert.Contains("JUAN PEREZ RIVERA", t)
        Assert.Contains("ACME SERVICES CORP", t)
        Assert.Contains("1500.50", t)
        Assert.Contains("2000.00", t)
        ' Only text after the end marker is searched, so this matches the totals block, where
        ' corporate services equal C002's 2000.00.
        Assert.Matches("Serv Prest Corp \.+ +2000\.00", t.Substring(t.IndexOf("FIN DEL LISTADO")))
        Assert.Contains("Número Conf. Electrónica: A1234567890", t)
        ' Con unos cientos de proveedores en la lista el listado sale también.
        Ejecutar($"INSERT INTO `{Db}`.contratados (codigo,cActivo,cNombre,cTipoEnt) SELECT CONCAT('D',seq),0,CONCAT('PROVEEDOR ',seq),'2' FROM `{Db}`.seq_100_to_399")
        Ejecutar($"INSERT INTO `{Db}`.pagos (codigo,pFechaSer,pSPresCorp) SELECT CONCAT('D',seq),'20250301',10 FROM `{Db}`.seq_100_to_399")
        ' The contractor cache is reloaded, then searching and selecting all puts the 300
        ' providers into ug9.
        Database.ReadContratado() : Clic(F.ub29) : Clic(Campo(F, "ub45"))
        F.tbNumConf19.Text = "A1234567890"
        ' Two scopes are open because this larger listing shows an extra notice besides the print
        ' dialog.
        Using a As New Contestador("Imprimir"), b As New Contestador("Imprimir")   ' el otro cierra un aviso del listado
            Clic(Campo(F, "ub44"))
        End Using
        ' The last provider present shows the listing ran through the whole list.
        Assert.Contains("PROVEEDOR 399", Pdf("F4806PrintListado22"))
    End Sub

    <Fact>
    Public Sub LosTotalesDelListadoConExentoQuedanEnSuLineaYNoSeSumanAlRepetir()
        ' C001 (individuo) tiene código de exención y sale último; lo exento de C001 se cuenta una vez. La
        ' corporación C002 cobra también servicios prestados: cada total es la suma de su línea en los bloques.
        Ejecutar($"UPDATE `{Db}`.contratados SET cExenCod='B' WHERE codigo='C001'")
        Ejecutar($"INSERT INTO `{Db}`.pagos (codigo,pFechaSer,pAportL48) VALUES ('C001','20250701',48)")
        Ejecutar($"INSERT INTO `{Db}`.pagos (codigo,pFechaSer,pTServPres,pServPresR) VALUES ('C002','20250702',4000,350)")
        Buscar(2025, F.rbL4)
        Anadir("C002") : Anadir("C001")
        Dim t = ""
        ' The listing is printed twice and only the second PDF is kept, so totals that accumulated
        ' between prints would show here.
        For vez = 1 To 2
            Using New Contestador("Imprimir")
                Clic(Campo(F, "ub44"))
            End Using
            t = Pdf("F4806PrintListado22")
        Next
        ' Lines after the end marker, split on LF with empty lines dropped; the indexes below
        ' point at fixed total lines.
        Dim totales = t.Substring(t.IndexOf("FIN DEL LISTADO")).Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
        ' C001 carries exemption code B, so its 1500.50 is counted once as exempt.
        Assert.Matches("Serv Prest Ind Exentos\.* +1500\.50", totales(0))
        ' 4000.00 is C002's non-exempt individual services; withheld is C001's 150.05 plus C002's
        ' 350 = 500.05.
        Assert.Matches("Serv Prest Ind \.+ +4000\.00 +Ret\. Serv Prest Ind \.+ +500\.05", totales(2))
        Assert.Matches("Serv Prest Corp \.+ +2000\.00 +Ret\. Serv Prest Corp \.+ +200\.00", totales(3))
        Assert.Matches("Aportación +Ley 48-2013\.* +48\.00", totales(4))
        ' A zero total prints without decimals; \b keeps 0 from matching the start of a longer
        ' number.
        Assert.Matches("Pago Proveedores Salud\.* +0\b", totales(6))
    End Sub

    <Fact>
    Public Sub LaInformacionDeSuriSeMuestraYSeCierra()
        Using c As New Contestador()
            Clic(F.ub42)
            Assert.Contains("CAMBIO PARA ESTE AÑO EN LAS 480x", c.Todo)
            Assert.Contains("https://suri.hacienda.pr.gov/_/", c.Todo)
        End Using
        ' After the message closes, the form is enabled again and the message form is hidden.
        Assert.True(F.Enabled AndAlso Not GarnoLix.My.MyProject.Forms.MensajesEsp.Visible)
    End Sub

    <Fact>
    Public Sub EscogerTodosYExportarLa4806ACuentanLasComisiones()
        ' C005 sólo cobró comisiones en 2025: la lista (clic) lo acepta, "Escoger Todos" y la exportación también.
        Ejecutar($"INSERT INTO `{Db}`.contratados (codigo,cActivo,cNombre,cApePat,cApeMat,cDir1,cCiud,cPais,cZip,cSegSoc,cTipoEnt,cFechaIng) VALUES ('C005',0,'ROSA','VEGA','','CALLE MAR 4','PONCE','PR','00717','584998877','1','01012019')")
        Ejecutar($"INSERT INTO `{Db}`.pagos (codigo,pFechaSer,pComision) VALUES ('C005','20250601',300)")
        Database.ReadContratado()
        ' On this form, select-all yields C004 (rent) and C005 (commissions only); C001 to C003
        ' have only service payments and are left out.
        Buscar(2025, F.rbL1)
        Clic(F.ub29)
        Clic(Campo(F, "ub45"))
        Assert.Equal("C004,C005", Grid(F.ug9))
        Using c As New Contestador()
            Clic(F.ub43)
            Assert.Contains("Exportación terminada", c.Todo)
        End Using
        Dim archivo = Path.Combine(Exportados(), "2025", "F4806A-" & FilesDef.UC(0) & "-25.xlsx")
        Using libro As New XLWorkbook(archivo)
            ' Rows follow list order, C004 at 16 and C005 at 17.
            Assert.Equal("584556677", libro.Worksheet(3).Cell("B16").GetString())
            Assert.Equal("584998877", libro.Worksheet(3).Cell("B17").GetString())
        End Using
    End Sub

    <Fact>
    Public Sub La4806ALlevaLosOtrosInteresesDelContratado()
        ' C004 sin su renta: se escoge sólo por sus Otros Intereses.
        Ejecutar($"UPDATE `{Db}`.pagos SET pRenta=0, pOtrosInter=75 WHERE codigo='C004'")
        Buscar(2025, F.rbL1)
        Anadir("C004")
        Using New Contestador()
            Clic(F.ub43)
        End Using
        Using libro As New XLWorkbook(Path.Combine(Exportados(), "2025", "F4806A-" & FilesDef.UC(0) & "-25.xlsx"))
            Assert.Equal(75.0, libro.Worksheet(3).Cell("W16").GetDouble())
        End Using
        ' Y el listado de la 480.6A lo incluye.
        F.tbNumConf19.Text = "A1234567890"
        Using New Contestador("Imprimir")
            Clic(Campo(F, "ub44"))
        End Using
        Assert.Contains("LUIS ORTIZ", Pdf("F4806PrintListado22"))
    End Sub

    <Fact>
    Public Sub La4806CLlevaOtrosPagosYLosPagosNoSujetosEnSusColumnas()
        ' C004 (renta) cobra también otros pagos y pagos no sujetos a retención (a y b).
        Ejecutar($"UPDATE `{Db}`.pagos SET pOtrosPagos=120, pNoSujaReta=300, pNoSujaRetb=400 WHERE codigo='C004'")
        Buscar(2025, F.rbL3)
        Anadir("C004")
        Using New Contestador()
            Clic(F.ub43)
        End Using
        Using libro As New XLWorkbook(Path.Combine(Exportados(), "2025", "F4806C-" & FilesDef.UC(0) & "-25.xlsx"))
            Dim h = libro.Worksheet(3)
            ' Other payments go to AU and the two not-subject amounts to AW and AX.
            Assert.Equal(120.0, h.Cell("AU16").GetDouble())
            Assert.Equal(300.0, h.Cell("AW16").GetDouble())
            Assert.Equal(400.0, h.Cell("AX16").GetDouble())
            Assert.Equal("Y", h.Cell("AY16").GetString())
        End Using
        ' Y la de 2022, con su propia plantilla.
        Ejecutar($"INSERT INTO `{Db}`.pagos (codigo,pFechaSer,pRenta,pNoSujaReta,pNoSujaRetb) VALUES ('C004','20220501',800,300,400)")
        Using New Contestador()                            ' la lista de años, como al abrir la pantalla (2026 da aviso)
            Llamar(F, "GetLaFechaMasReciente")
        End Using
        Buscar(2022, F.rbL3)
        Anadir("C004")
        Using New Contestador()
            Clic(F.ub43)
        End Using
        Using libro As New XLWorkbook(Path.Combine(Exportados(), "2022", "F4806C-" & FilesDef.UC(0) & "-22.xlsx"))
            Dim h = libro.Worksheet(3)
            Assert.Equal("300|400|Y", h.Cell("AW16").GetString() & "|" & h.Cell("AX16").GetString() & "|" & h.Cell("AY16").GetString())
        End Using
    End Sub

    <Fact>
    Public Sub LosTotalesDelListado4806CQuedanEnSuLinea()
        Ejecutar($"UPDATE `{Db}`.pagos SET pOtrosPagos=120 WHERE codigo='C004'")
        Buscar(2025, F.rbL3)
        Anadir("C004")
        F.tbNumConf19.Text = "A1234567890"
        Using New Contestador("Imprimir")
            Clic(Campo(F, "ub44"))
        End Using
        Dim t = Pdf("F4806PrintListado22")
        ' The 120 of other payments shows in the totals block under payments subject to
        ' withholding.
        Assert.Matches("Pagos Suj a Retención\.* +120\.00", t.Substring(t.IndexOf("FIN DEL LISTADO")))
    End Sub

    <Fact>
    Public Sub BorrarElNumeroDeSerieDeUnCodigoDejaElDeLosOtros()
        Ejecutar($"INSERT INTO `{Db}`.conotrosdetalles (codigo,dAno,dTipo,dNumeroSerie) VALUES ('C002','2025','NumSer4806SP','6')")
        ' The delete reads Flag, AnoInUse and the private CodigoEnUso field, so all three are set
        ' before the call; only C002's serial row may go.
        Variables.Flag = 4 : Variables.AnoInUse = "2025"
        GetType(Formas480).GetField("CodigoEnUso", System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance).SetValue(F, "C002")
        Llamar(F, "NumSerie480Delete")
        Assert.Equal({"C001"}, Valores($"SELECT codigo FROM `{Db}`.conotrosdetalles"))
    End Sub

    <Fact>
    Public Sub ElFiltroDeNumerosQuitaLaLetraYLosOtrosFiltrosSiguen()
        ' Una caja con SetNumber: la letra tecleada al final sale; luego el número de confirmación
        ' sigue filtrado.
        Dim t As New TextBox()
        F.Controls.Add(t)
        ' SetNumber runs on every change; inserting each character at the end mimics typing, so
        ' the trailing letter is removed.
        AddHandler t.TextChanged, Sub(s, e) Llamar(F, "SetNumber", s, e)
        For Each ch As Char In "12a"
            t.SelectionStart = t.TextLength
            t.SelectedText = ch
        Next
        Assert.Equal("12", t.Text)
        ' The confirmation box's own filter keeps the letter and digits but drops the hyphen.
        F.tbNumConf19.Text = "A12-"
        Assert.Equal("A12", F.tbNumConf19.Text)
        ' SetChars2: un carácter prohibido en medio sale él solo.
        Dim u As New TextBox With {.Text = "A#B"}
        ' SetChars2 is called directly, with no event wiring, and removes only the forbidden
        ' middle character.
        Llamar(F, "SetChars2", u, EventArgs.Empty)
        Assert.Equal("AB", u.Text)
    End Sub
End Class

''' <summary>
''' Tests the 480.7A screen that stores one row per mortgage entry in inthipotecarios, using two
''' contractors whose name equals their code.
''' </summary>
Public Class Otras480xTests
    Implements IDisposable

    Private ReadOnly Db As String
    Private ReadOnly F As Otras480x
    ''' <summary>
    ''' The screen defaults to the current year, so expected rows use it.
    ''' </summary>
    Private ReadOnly Ano As String = CStr(Today.Year)

    Public Sub New()
        Sesion()
        Db = Compania("o480")
        For Each c As String In {"C001", "C002"}
            Ejecutar($"INSERT INTO `{Db}`.contratados (codigo,cActivo,cNombre) VALUES (@c,0,@c)", "@c", c)
        Next
        Database.ReadContratado()
        Variables.AnoInUseDef = ""
        F = GarnoLix.My.MyProject.Forms.Otras480x
        F.Show()
        Application.DoEvents()
        ' Activated is called by hand to run the setup the screen does on activation.
        Llamar(F, "Otras480x_Activated", F, EventArgs.Empty)   ' sin gestor de ventanas no llega la activación
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        F.Close()
        ' One test turns demo mode on, so Dispose clears it for the next test.
        Variables.Demo = ""
        Ejecutar($"DROP DATABASE `{Db}`")
        Ejecutar("DELETE FROM sp_admin.sp_companies WHERE db_name=@d", "@d", Db)
    End Sub

    Private Function Filas() As List(Of String)
        ' CONCAT_WS skips NULLs, so expected strings with empty trailing fields rely on those
        ' columns holding empty strings, not NULL.
        Return Valores($"SELECT CONCAT_WS('|',hID,codigo,hAno,hIntPagDeu,hBalPrin,hSegSocCo,hNombreCo,hOrigDupEnm,hFechaEnm,hNumControlOrig,hRazonCambio) FROM `{Db}`.inthipotecarios ORDER BY hID")
    End Function

    ' Escoge el código de la lista como el doble clic del usuario.
    Private Sub Escoger(codigo As String)
        F.lbCodigos7A.SelectedItem = codigo
        ' The double-click handler loads the chosen code into the current mode, whether new, edit
        ' or delete.
        Llamar(F, "lbCodigos7A_MouseDoubleClick", F.lbCodigos7A, New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))
    End Sub

    ' Tecleado al final de la caja, como lo filtra SetNumbers (que enciende "Registrar").
    Private Sub Teclear(t As TextBox, texto As String)
        ' The box is cleared, then each character is inserted at the end so the SetNumbers filter
        ' runs once per keystroke.
        t.Text = ""
        For Each ch As Char In texto
            t.SelectionStart = t.TextLength
            t.SelectedText = ch
        Next
    End Sub

    Private Sub Nueva(codigo As String, intereses As String, balance As String)
        ' New mode, then code, interest in tbA01 and principal balance in tbA06; an empty balance
        ' is stored as 0.00.
        Clic(F.ub3)
        Escoger(codigo)
        Teclear(F.tbA01, intereses)
        Teclear(F.tbA06, balance)
    End Sub

    <Fact>
    Public Sub AnadirEditarYBorrarUna4807A()
        Assert.Equal(Ano, F.ComboBox1.Text)
        Nueva("C001", "1250.75", "95000")
        F.tbA09.Text = "584123456" : F.tbA10.Text = "PEDRO SOTO"
        Clic(F.ub1)
        Nueva("C002", "300", "")
        F.rbT2.Checked = True
        Clic(F.ub1)
        ' "95000" is stored as 95000.00; the second row has no co-debtor, and choosing rbT2 stores
        ' 2 in hOrigDupEnm.
        Assert.Equal({$"1|C001|{Ano}|1250.75|95000.00|584123456|PEDRO SOTO|1|||", $"2|C002|{Ano}|300.00|0.00|||2|||"}, Filas())
        ' Editar la primera, sólo los intereses: el balance leído en su caja se registra igual.
        Clic(F.ub4)
        Escoger("C001")
        Assert.Equal("1250.75", F.tbA01.Text)
        Teclear(F.tbA01, "1310.5")
        Clic(F.ub1)
        Assert.Equal($"1|C001|{Ano}|1310.50|95000.00|584123456|PEDRO SOTO|1|||", Filas()(0))
        ' Borrar la segunda.
        Clic(F.ub5)
        Escoger("C002")
        Assert.True(F.Panel4.Visible)
        Clic(F.ub8)
        Assert.Equal({$"1|C001|{Ano}|1310.50|95000.00|584123456|PEDRO SOTO|1|||"}, Filas())
    End Sub

    <Fact>
    Public Sub UnaLeidaSeRegistraAunqueLaPantallaSeActiveOtraVez()
        Nueva("C001", "100", "")
        Clic(F.ub1)
        Clic(F.ub4)
        Escoger("C001")
        ' Activating again after the read must not drop the loaded row, so saving updates row 1
        ' instead of adding one.
        Llamar(F, "Otras480x_Activated", F, EventArgs.Empty)   ' vuelve a activarse, como tras un diálogo
        F.tbA09.Text = "584123456" : F.tbA10.Text = "PEDRO SOTO"
        Clic(F.ub1)
        Assert.Equal({$"1|C001|{Ano}|100.00|0.00|584123456|PEDRO SOTO|1|||"}, Filas())
    End Sub

    <Fact>
    Public Sub RegistrarPideElParNombreSeguroSocialLosDatosDeLaEnmendadaYRespetaElDemo()
        Nueva("C001", "100", "")
        F.tbA10.Text = "PEDRO SOTO"
        ' A name without a social security number, and the reverse, are each rejected with a
        ' co-debtor message.
        Using c As New Contestador()
            Clic(F.ub1)
            F.tbA10.Text = "" : F.tbA09.Text = "584123456"
            Clic(F.ub1)
            Assert.Equal(2, c.Textos.Count)
            Assert.All(c.Textos, Sub(t) Assert.Contains("co-deudor", t))
        End Using
        F.tbA09.Text = ""
        ' The amended type needs an amendment date, a reason and a nine-digit original control
        ' number; each missing piece blocks saving.
        Clic(F.rbT3)
        F.mFecEnm.Text = "15012026" : F.tbNumOrig.Text = "12345678"
        Using c As New Contestador()
            Clic(F.ub1)                                  ' falta la razón y el número tiene 8
            F.tbRazon.Text = "CORRECCION"
            Clic(F.ub1)
            Assert.Equal(2, c.Textos.Count)
        End Using
        Assert.Empty(Filas())
        ' In demo mode with SiWpd off, saving shows one message and stores nothing.
        Variables.Demo = "Si" : Variables.SiWpd = False
        Using c As New Contestador()
            Clic(F.ub1)
            Assert.Single(c.Textos)
        End Using
        Assert.Empty(Filas())
        Variables.Demo = ""
        F.tbNumOrig.Text = "123456789"
        Clic(F.ub1)
        ' With nine digits and a reason, the amended row is stored as type 3 with its date, number
        ' and reason.
        Assert.Equal({$"1|C001|{Ano}|100.00|0.00|||3|15012026|123456789|CORRECCION"}, Filas())
    End Sub
End Class
