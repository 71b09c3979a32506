' Cheques y comprobantes (jobs.md §10): ImprimirCkComp imprime cheques (números guardados en
' pagos.pNumeroCk) o comprobantes y los envía por email; ConfigCkComp guarda los diseños en ckconf
' y comprobanteconf. Por las formas que abre MdiMain.
Imports System.IO
Imports System.Text.RegularExpressions

''' <summary>
''' Each test builds its own company database from the template through Datos. It opens the forms
''' through MdiMain's launchers and checks results in the database and in the PDFs that printing
''' writes. Helpers are Friend Shared so other test classes can use Forma and RaizRepo.
''' </summary>
Public Class ChequesTests

    ''' <summary>Compañía con dos contratados y sus pagos del 03/15/2024 (pFechaPag MMddyyyy, pFechaSer yyyyMMdd).</summary>
    Friend Shared Function Datos(prefijo As String) As String
        ' Sesion runs first because Compania registers the new company under the session's tenant
        ' and makes it the company in use.
        Sesion()
        Dim db = Compania(prefijo)
        ' The columns are code, first name, paternal and maternal surname, email, gross, withheld,
        ' net and department. B002 has no maternal surname and no email, which the email test
        ' relies on.
        For Each c As String() In {New String() {"A001", "ANA", "RUIZ", "SOTO", "ana@example.com", "1250.50", "125.05", "1125.45", "VENTAS"},
                                   New String() {"B002", "BENITO", "PEREZ", "", "", "800.00", "80.00", "720.00", "ADMIN"}}
            ' Both contractors share cSegSoc 581204377, which the prints are expected to show as
            ' 581-20-4377.
            Ejecutar($"INSERT INTO `{db}`.contratados (codigo,cActivo,cNombre,cApePat,cApeMat,cEmail,cDepartamento,cDir1,cCiud,cPais,cZip,cSegSoc) VALUES (@c,1,@n,@p,@m,@e,@d,'CALLE LUNA 5','PONCE','PR','00731','581204377')",
                     "@c", c(0), "@n", c(1), "@p", c(2), "@m", c(3), "@e", c(4), "@d", c(8))
            ' @s fills pTServPres, pServPres and pPagSujRet. With pPorcRet 10, the withheld amount
            ' is 10% of gross: 1250.50 gives 125.05 and net 1125.45, and 800.00 gives 80.00 and
            ' 720.00.
            Ejecutar($"INSERT INTO `{db}`.pagos (codigo,pNombre,pApePat,pApeMat,pFechaPag,pFechaSer,pTServPres,pServPres,pServPresR,pPorcRet,pPagTotal,pPagSujRet,pDepartamento) VALUES (@c,@n,@p,@m,'03152024','20240315',@s,@s,@r,10,@t,@s,@d)",
                     "@c", c(0), "@n", c(1), "@p", c(2), "@m", c(3), "@s", c(5), "@r", c(6), "@t", c(7), "@d", c(8))
        Next
        ' Compdata is shared and the forms change it (rb2 sets ImpSort to 1), so fonts, last
        ' printed cheque, mode and sort are reset for each test.
        Compdata.CkFuentes = "Courier New" : Compdata.CkPitchs = "9" : Compdata.CkUltImp = ""
        Compdata.ComproFuentes = "Courier New" : Compdata.ComproPitchs = "9"
        Compdata.ImpCkOComp = False : Compdata.ImpSort = 0 : Compdata.ImpDebI = 0 : Compdata.EmailTodosQT = False
        Return db
    End Function

    ''' <summary>El diseño del cheque como lo deja "Configuración Default" + "Salvar" de ConfigCkComp.</summary>
    Friend Shared Sub DisenoCheque(db As String)
        ' Each row is top|left|field|where. ckDondeVa 0 holds the pos@ marker row, 1 the cheque
        ' body and 2 the first stub. The configuration tests also see 3 for the second stub.
        For Each r In {"1|0|pos@|0", "20|440|Num Ck|1", "50|420|Fecha Ck|1", "95|60|Nombre Subcontratado- - - - - -|1", "95|430|100,000.cn|1",
                       "125|30|Cantidad Alfabética|1", "35|20|Nombre Subcontratado- - - - - -|2", "55|300|Num Ck|2", "75|300|Seg Soc Subcontratado|2", "100|20|Total de Pagos----$100,000.00|2"}
            Dim p = r.Split("|"c)
            Ejecutar($"INSERT INTO `{db}`.ckconf (ckTPos,ckLPos,ckNomCampo,ckDondeVa) VALUES (@t,@l,@n,@d)", "@t", p(0), "@l", p(1), "@n", p(2), "@d", p(3))
        Next
    End Sub

    Friend Shared Function Forma(nombre As String) As Form
        ' My.Forms creates a form's default instance the first time its property is read. The
        ' instance a launcher opened is therefore fetched by name through reflection.
        Dim forms = MisFormas()
        Return Campo(forms, nombre)
    End Function

    ''' <summary>ImprimirCkComp por el lanzador de MdiMain (contratados y pagos requeridos), ya activada.</summary>
    Friend Shared Function Abrir() As Form
        ' The launcher requires contractors and payments to be loaded, so they are read before it
        ' is invoked.
        Database.ReadContratado()
        Dim mdi As New MdiMain()
        ' The launcher is private and is called by reflection. Its MdiMain is never shown.
        Llamar(mdi, "ImprimirCksComprobantes")
        Application.DoEvents()
        Dim f = Forma("ImprimirCkComp")
        ' Activated is only raised for shown forms, so the handler is called directly to run the
        ' loading it does.
        Llamar(f, "ImprimirCkComp_Activated", f, EventArgs.Empty)
        Return f
    End Function

    ''' <summary>Los PDF que Imprimir deja en AppDir\Impresos desde "desde", su texto junto.</summary>
    Friend Shared Function Pdf(patron As String, desde As Date) As String
        ' Only PDFs written at or after desde are read, in file-name order, so files from earlier
        ' tests in the same folder are ignored.
        Dim dir = Path.Combine(Variables.AppDir, "Impresos")
        Dim t = ""
        For Each a In Directory.GetFiles(dir, patron).Where(Function(x) File.GetLastWriteTime(x) >= desde).OrderBy(Function(x) x)
            Dim p = Process.Start(New ProcessStartInfo("pdftotext", $"-layout ""{a}"" -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            ' Reading all output before WaitForExit keeps pdftotext from blocking on a full pipe.
            ' pdftotext ends each page with a form feed, which the receipt test counts.
            t &= p.StandardOutput.ReadToEnd() : p.WaitForExit()
        Next
        Return t
    End Function

    ''' <summary>El clic en un botón de la forma (no mostrada: su MdiMain no se muestra en la prueba).</summary>
    Friend Shared Sub Pulsar(f As Form, boton As String)
        ' PerformClick would not fire on a button of a hidden form, so the handler is called by
        ' name. This relies on the control_Click naming.
        Llamar(f, boton & "_Click", Campo(f, boton), EventArgs.Empty)
    End Sub

    Friend Shared Function Lista(f As Form, nombre As String) As String
        ' An empty list gives "".
        Return String.Join("|", DirectCast(Campo(f, nombre), ListBox).Items.Cast(Of Object))
    End Function

    ''' <summary>
    ''' With both contractors chosen by ub4 and starting number 1001, the test expects A001 to get
    ''' 1001 and B002 1002. The next number shown must be 1003 and the last printed 1002.
    ''' </summary>
    <Fact>
    Public Sub ImprimirChequesGuardaLosNumeros()
        Dim db = Datos("ck")
        DisenoCheque(db)
        Dim f = Abrir()
        Assert.Equal("ANA RUIZ SOTO|BENITO PEREZ", Lista(f, "ListBox2"))
        Pulsar(f, "ub4")
        Campo(f, "mNumCk").Text = "1001"
        ' Going back one second lets a PDF written within the same clock second still pass the
        ' filter in Pdf.
        Dim desde = Now.AddSeconds(-1)
        ' "Imprimir" answers the print dialog instead of its first button by name.
        Using c As New Contestador("Imprimir")
            Pulsar(f, "ub1")
        End Using
        Assert.Equal("A001:1001|B002:1002", String.Join("|", Valores($"SELECT CONCAT(codigo,':',pNumeroCk) FROM `{db}`.pagos ORDER BY codigo")))
        Assert.Equal("1003", Campo(f, "mNumCk").Text)
        Assert.Equal("1002", Campo(f, "tbUCk").Text)
        Assert.Equal("1002", Compdata.CkUltImp)
        Dim t = Pdf("PrintCkLive_*.pdf", desde)
        Assert.Contains("ANA RUIZ SOTO", t)
        Assert.Contains("581-20-4377", t)
        Assert.Contains("1,125.45", t)
        ' The amount in words is compared in upper case. 720 is B002's net.
        Assert.Contains("SETECIENTOS VEINTE", t.ToUpper())
        ' B002's cheque number and name may appear in either order in the extracted layout.
        Assert.Matches("1002[\s\S]*BENITO PEREZ|BENITO PEREZ[\s\S]*1002", t)
        f.Close()
    End Sub

    <Fact>
    Public Sub ImprimirRechazaSinPrimerContratadoOSinNumeroDeCheque()
        Dim db = Datos("ck")
        DisenoCheque(db)
        Dim f = Abrir()
        Using c As New Contestador()
            Pulsar(f, "ub1")
            Assert.Contains("Falta marcar el 1er contratado", c.Todo)
            DirectCast(Campo(f, "ListBox2"), ListBox).SelectedIndex = 1
            ' Setting SelectedIndex does not raise Click, so the handler that records the first
            ' contractor is invoked by hand.
            Llamar(f, "ListBox2_Click", Campo(f, "ListBox2"), EventArgs.Empty)
            Campo(f, "mNumCk").Text = ""
            Pulsar(f, "ub1")
            Assert.Contains("Falta el número de cheque", c.Todo)
            ' Exactly two messages, one per refused click, show that neither attempt went on to a
            ' print dialog.
            Assert.Equal(2, c.Textos.Count)
        End Using
        Assert.Equal("1", Campo(f, "lbCant").Text)
        ' Neither refusal saved a cheque number.
        Assert.Equal("0", Valor($"SELECT COUNT(*) FROM `{db}`.pagos WHERE pNumeroCk<>''"))
        f.Close()
    End Sub

    <Fact>
    Public Sub OrdenPorDepartamentoYBusquedaPorCodigo()
        Datos("ck")
        Dim f = Abrir()
        Assert.Equal("ANA RUIZ SOTO|BENITO PEREZ", Lista(f, "ListBox2"))
        ' The radio button is checked before its handler runs because the handler reads the
        ' current choice. Department order puts ADMIN (BENITO) before VENTAS (ANA).
        DirectCast(Campo(f, "rb2"), RadioButton).Checked = True
        Pulsar(f, "rb2")
        Assert.Equal("BENITO PEREZ|ANA RUIZ SOTO", Lista(f, "ListBox2"))
        Assert.Equal(1, CInt(Compdata.ImpSort))
        ' Por proyecto: los pagos sin proyecto quedan fuera.
        DirectCast(Campo(f, "rb3"), RadioButton).Checked = True
        ' Neither seeded payment has a project, so ordering by project empties the list.
        Pulsar(f, "rb3")
        Assert.Equal("", Lista(f, "ListBox2"))
        DirectCast(Campo(f, "rb1"), RadioButton).Checked = True
        Pulsar(f, "rb1")
        ' La búsqueda por código escoge el contratado como primero y último.
        Campo(f, "tbCodigoS").Text = "B0"
        ' The KeyUp handler is called directly after the text is set. The prefix "B0" selects B002
        ' as both first and last contractor, so lbCant becomes 1.
        Llamar(f, "tbCodigoS_KeyUp", Campo(f, "tbCodigoS"), New KeyEventArgs(Keys.D0))
        Assert.Equal("BENITO PEREZ", DirectCast(Campo(f, "ListBox3"), ListBox).SelectedItem)
        Assert.Equal("1", Campo(f, "lbCant").Text)
        Campo(f, "tbCodigoS").Text = "Z9"
        ' "Z9" matches no code and leaves the previous selection in place.
        Llamar(f, "tbCodigoS_KeyUp", Campo(f, "tbCodigoS"), New KeyEventArgs(Keys.D9))
        Assert.Equal("BENITO PEREZ", DirectCast(Campo(f, "ListBox3"), ListBox).SelectedItem)
        f.Close()
    End Sub

    ''' <summary>El comprobante como lo deja ConfigCkComp (campos de DefComprobante.sppr + "Salvar").</summary>
    Friend Shared Sub DisenoComprobante(db As String)
        ' Each row is top|left|field. comprobanteconf has no column saying where on the page a
        ' field goes.
        For Each r In {"10|20|Compañía", "30|20|Nombre", "30|400|Num. Ck", "50|20|Total de Pagos", "70|20|Porciento Retener", "70|400|Pago Neto", "90|20|Categoría"}
            Dim p = r.Split("|"c)
            Ejecutar($"INSERT INTO `{db}`.comprobanteconf (comTPos,comLPos,comNomCampo) VALUES (@t,@l,@n)", "@t", p(0), "@l", p(1), "@n", p(2))
        Next
    End Sub

    <Fact>
    Public Sub ImprimirComprobantesTresPorPagina()
        Dim db = Datos("co")
        DisenoComprobante(db)
        ' Dos pagos más en la misma fecha: cuatro comprobantes, dos páginas.
        Ejecutar($"INSERT INTO `{db}`.pagos (codigo,pNombre,pApePat,pFechaPag,pFechaSer,pTServPres,pPagTotal,pCategoria) VALUES ('A001','ANA','RUIZ','03152024','20240315',100,100,'CAT-X'),('B002','BENITO','PEREZ','03152024','20240315',200,200,'CAT-Y')")
        ' Cada comprobante lleva el seguro social de su contratado.
        Ejecutar($"UPDATE `{db}`.contratados SET cSegSoc='582345678' WHERE codigo='B002'")
        ' An extra field proves that each receipt prints its own contractor's social security
        ' number, not the first contractor's.
        Ejecutar($"INSERT INTO `{db}`.comprobanteconf (comTPos,comLPos,comNomCampo) VALUES (110,20,'Seg Soc Subcontratado')")
        Dim f = Abrir()
        ' ub3 switches the form to receipts, which sets ImpCkOComp and retitles Label10.
        Pulsar(f, "ub3")
        Assert.True(Compdata.ImpCkOComp)
        Assert.Equal("Imprimir Comprobantes", Campo(f, "Label10").Text)
        Pulsar(f, "ub4")
        Dim desde = Now.AddSeconds(-1)
        Using c As New Contestador("Imprimir")
            Pulsar(f, "ub1")
        End Using
        Dim t = Pdf("PrintComprobanteLive_*.pdf", desde)
        Assert.Contains("Nombre: ANA RUIZ SOTO", t)
        Assert.Contains("Pago Neto: 1,125.45", t)
        Assert.Contains("Pago Neto: 720.00", t)
        Assert.Contains("Porc Retenido: 10% --- 125.05", t)
        Assert.Contains("Categoría: CAT-Y", t)
        ' Four receipts at three per page make two pages, so two form feeds. Each contractor has
        ' two payments and therefore two receipts with its number.
        Assert.Equal(2, Regex.Matches(t, "Seguro Social: 581-20-4377").Count)
        Assert.Equal(2, Regex.Matches(t, "Seguro Social: 582-34-5678").Count)
        Assert.Equal(2, Regex.Matches(t, "\f").Count)
        Assert.Equal(4, Regex.Matches(t, "Nombre: ").Count)
        ' Printing receipts must not store cheque numbers.
        Assert.Equal("0", Valor($"SELECT COUNT(*) FROM `{db}`.pagos WHERE pNumeroCk<>''"))
        f.Close()
    End Sub

    <Fact>
    Public Sub ComprobantePagAntesDedYDividendos()
        Dim db = Datos("cp")
        DisenoComprobante(db)
        ' Three more fields are added below the design. Only A001 gets dividend amounts.
        Ejecutar($"INSERT INTO `{db}`.comprobanteconf (comTPos,comLPos,comNomCampo) VALUES (110,20,'Pag antes Ded'),(130,20,'Div bajo ley 14-2017'),(150,20,'Div Sujetos al 15%')")
        Ejecutar($"UPDATE `{db}`.pagos SET pDivLey1417=300,pDiviSuj15p=40 WHERE codigo='A001'")
        Dim f = Abrir()
        Pulsar(f, "ub3")
        Pulsar(f, "ub4")
        Dim desde = Now.AddSeconds(-1)
        Using c As New Contestador("Imprimir")
            Pulsar(f, "ub1")
        End Using
        Dim t = Pdf("PrintComprobanteLive_*.pdf", desde)
        ' "Pag antes Ded" is expected to print the gross pTServPres: 1,250.50 for ANA and 800.00
        ' for BENITO.
        Assert.Contains("Pag antes Ded: 1,250.50", t)
        Assert.Contains("Pag antes Ded: 800.00", t)
        Assert.Contains("Div bajo ley 14-2017: 300.00", t)
        Assert.Contains("Div Sujetos al 15%: 40.00", t)
        f.Close()
    End Sub

    <Fact>
    Public Sub EnviarComprobantesPorEmail()
        ' This starts the local stub servers the send goes through. Their delivered messages land
        ' as files in the folder counted below.
        Process.Start("bash", Path.Combine(RaizRepo(), "stubs/Servers/iniciar.sh")).WaitForExit()
        Dim db = Datos("em")
        DisenoComprobante(db)
        Dim correo = "/tmp/correo-smtp"
        ' Messages are counted before sending, so later checks only see mail this test produced.
        Dim antes = If(Directory.Exists(correo), Directory.GetFiles(correo).Length, 0)
        Dim f = Abrir()
        Pulsar(f, "ub3")
        Using c As New Contestador()
            ' Sin escoger contratados: se rechaza.
            Pulsar(f, "ub5")
            ' MsgId names the message the form showed. Exactly one text shows nothing else was
            ' asked.
            Assert.Equal("DebeEscogerEEmail", Variables.MsgId)
            Assert.Equal(1, c.Textos.Count)
            Pulsar(f, "ub4")
            Pulsar(f, "ub5")
            Campo(f, "tbEmailFrom").Text = "nomina@example.com"
            ' B002 no tiene email y ck1 no está marcado: no se envía nada.
            Pulsar(f, "ub6")
            Assert.Contains("B002 no tiene dirección de Email", c.Todo)
            Assert.Equal(antes, If(Directory.Exists(correo), Directory.GetFiles(correo).Length, 0))
            DirectCast(Campo(f, "ck1"), CheckBox).Checked = True
            ' With ck1 checked, the missing address no longer blocks the batch, and only A001's
            ' receipt is sent.
            Pulsar(f, "ub6")
            Assert.Contains("1 Comprobante(s) enviado(s)", c.Todo)
        End Using
        ' The newest message is taken as the last file by name.
        Dim eml = File.ReadAllText(Directory.GetFiles(correo).OrderBy(Function(x) x).Last())
        Assert.Contains("ana@example.com", eml)
        Assert.Contains("Email de Pagos", eml)
        Assert.Contains("Comprobante_A001.pdf", eml)
        ' The attached PDF is also left under AppDir. Concatenating "DalveTo" works because Sesion
        ' makes AppDir end with a separator.
        Assert.True(File.Exists(Path.Combine(Variables.AppDir & "DalveTo", "Comprobante_A001.pdf")))
        f.Close()
    End Sub

    ''' <summary>
    ''' Walks up from the test binaries to the first folder that contains stubs/Servers. If none is
    ''' found, it falls back to a fixed path.
    ''' </summary>
    Friend Shared Function RaizRepo() As String
        Dim d = New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        Do Until d Is Nothing OrElse Directory.Exists(Path.Combine(d.FullName, "stubs", "Servers"))
            d = d.Parent
        Loop
        Return If(d Is Nothing, "/work/main", d.FullName)
    End Function

    ''' <summary>ConfigCkComp por el lanzador de MdiMain, con su Load y Shown.</summary>
    Friend Shared Function AbrirConfig() As Form
        ' cuy escoge la pantalla inicial (0 cheques, 1 comprobantes), como lo deja ImprimirCkComp.ub2.
        Variables.cuy = 0
        ' cuy, set just above, chooses the cheque screen. Load and Shown are then called in that
        ' order by hand because the form is never shown.
        Dim mdi As New MdiMain()
        Llamar(mdi, "ConfigurarCheques")
        Application.DoEvents()
        Dim f = Forma("ConfigCkComp")
        Llamar(f, "ConfigCkComp_Load", f, EventArgs.Empty)
        Llamar(f, "ConfigCkComp_Shown", f, EventArgs.Empty)
        Return f
    End Function

    Friend Shared Function Etiquetas(f As Form, arreglo As String) As String
        ' Reads a Label array field and turns each non-empty label into "text@left,top" joined by
        ' '|'. Empty slots and Nothing are skipped, so two layouts can be compared as strings.
        Return String.Join("|", DirectCast(Campo(f, arreglo), Label()).Where(Function(l) l IsNot Nothing AndAlso l.Text <> "").Select(Function(l) l.Text.Trim() & "@" & l.Left & "," & l.Top))
    End Function

    ''' <summary>Arrastra un campo de la lista y lo suelta en el panel en (x, y).</summary>
    Friend Shared Sub Soltar(f As Form, panel As String, texto As String, x As Integer, y As Integer)
        ' DragEventArgs carries screen coordinates, so the panel-relative point is converted
        ' first.
        Dim p = DirectCast(Campo(f, panel), Control).PointToScreen(New Point(x, y))
        Dim e As New DragEventArgs(New DataObject(DataFormats.Text, texto), 0, p.X, p.Y, DragDropEffects.Copy, DragDropEffects.Copy)
        ' DragOver runs before DragDrop with the same arguments, as in a real drag, so the drop
        ' sees the accepted effect.
        Llamar(f, panel & "_DragOver", Campo(f, panel), e)
        Llamar(f, panel & "_DragDrop", Campo(f, panel), e)
    End Sub

    ''' <summary>
    ''' Covers saving, preview, clearing and restoring the user default, first for cheques and then
    ''' for receipts.
    ''' </summary>
    <Fact>
    Public Sub ConfigurarChequesYComprobantesSeGuardaYSeLee()
        Dim db = Datos("cf")
        Dim f = AbrirConfig()
        Dim ckDef = Path.Combine(Variables.AppDir, "CkDefault.sppr")
        ' The file is deleted first, so its presence after saving with cb1 checked proves that
        ' saving wrote it.
        If File.Exists(ckDef) Then File.Delete(ckDef)
        ' ub1 loads the default cheque layout that DisenoCheque reproduces.
        Pulsar(f, "ub1")
        Soltar(f, "PanelCk", "Seg Soc Subcontratado", 300, 150)
        DirectCast(Campo(f, "cb1"), CheckBox).Checked = True
        Using c As New Contestador()
            Pulsar(f, "ub5")
            Assert.Contains("Su configuracion de cheques fue salvada", c.Todo)
        End Using
        ' pos@ is kept as the marker row with top 1.
        Assert.Equal("pos@:1", Valor($"SELECT CONCAT(ckNomCampo,':',ckTPos) FROM `{db}`.ckconf WHERE ckDondeVa=0"))
        Assert.Equal("1,2,3", Valor($"SELECT GROUP_CONCAT(ckDondeVa ORDER BY ckDondeVa) FROM `{db}`.ckconf WHERE ckNomCampo='Num Ck'"))
        ' The drop at (300,150) on the cheque is stored as top 150, left 300 and ckDondeVa 1.
        Assert.Equal("150,300,1", Valor($"SELECT CONCAT(ckTPos,',',ckLPos,',',ckDondeVa) FROM `{db}`.ckconf WHERE ckNomCampo='Seg Soc Subcontratado'"))
        Assert.True(File.Exists(ckDef))
        Dim desde = Now.AddSeconds(-1)
        Using c As New Contestador("Vista previa")
            Pulsar(f, "ub3")
        End Using
        Dim t = Pdf("PrintPruebaCk_*.pdf", desde)
        Assert.Contains("Seg Soc Subcontratado", t)
        Assert.Contains("Cantidad Alfabética", t)
        ' "Limpiar Pantalla" borra y guarda; "Configuración Default Usuario" trae lo salvado en CkDefault.sppr.
        Dim cheque = Etiquetas(f, "lbNuev")
        ' ub2 clears and saves at once, so only pos@ and empty names remain in ckconf.
        Pulsar(f, "ub2")
        Assert.Equal("", Etiquetas(f, "lbNuev"))
        Assert.Equal("0", Valor($"SELECT COUNT(*) FROM `{db}`.ckconf WHERE ckNomCampo<>'' AND ckNomCampo<>'pos@'"))
        Using c As New Contestador("Si")
            Pulsar(f, "ub4")
        End Using
        ' "Si" to ub4 restores the layout from CkDefault.sppr, which must match the snapshot taken
        ' before clearing.
        Assert.Equal(cheque, Etiquetas(f, "lbNuev"))
        ' Comprobantes: default, guardar (y ComproDefault.sppr), prueba.
        Llamar(f, "ub8_Click", Campo(f, "ub8"), EventArgs.Empty)
        ' After switching to receipts, ub8 offers the way back to cheques.
        Assert.Equal("Configurar Cheques", Campo(f, "ub8").Text)
        Pulsar(f, "ub11")
        ' Lo soltado tras el default se añade: Compañía queda.
        Soltar(f, "PanelCompr", "Seg Soc Subcontratado", 300, 200)
        ' The field dropped after the default is added rather than replacing it, so Compañía
        ' stays.
        DirectCast(Campo(f, "cb2"), CheckBox).Checked = True
        Using c As New Contestador()
            Pulsar(f, "ub15")
            Assert.Contains("Su configuracion de comprobantes fue salvada", c.Todo)
        End Using
        ' The saved rows must match the non-empty labels on screen one for one.
        Assert.Equal(Etiquetas(f, "lbCom").Split("|"c).Length.ToString(), Valor($"SELECT COUNT(*) FROM `{db}`.comprobanteconf"))
        Assert.Equal("1", Valor($"SELECT COUNT(*) FROM `{db}`.comprobanteconf WHERE comNomCampo='Nombre'"))
        ' Compañía and the dropped field each appear once, so nothing is duplicated.
        Assert.Equal("1,1", Valor($"SELECT CONCAT(SUM(comNomCampo='Compañía'),',',SUM(comNomCampo='Seg Soc Subcontratado')) FROM `{db}`.comprobanteconf"))
        Assert.True(File.Exists(Path.Combine(Variables.AppDir, "ComproDefault.sppr")))
        desde = Now.AddSeconds(-1)
        Using c As New Contestador("Vista previa")
            Pulsar(f, "ub13")
        End Using
        ' The preview fills fields with sample data, not the company's payments.
        Assert.Contains("Nombre: Juan Del Pueblo", Pdf("PrintPruebaCompro_*.pdf", desde))
        ' Lo mismo tras "Configuración Default Usuario" de comprobantes.
        Using c As New Contestador("Si")
            Pulsar(f, "ub12")
        End Using
        ' Dropping after "Configuración Default Usuario" must also keep Compañía on screen.
        Soltar(f, "PanelCompr", "Departamento", 300, 220)
        Assert.Contains("Compañía@", Etiquetas(f, "lbCom"))
        f.Close()
    End Sub

    ''' <summary>
    ''' Cada campo de las dos listas (cheques y comprobantes) se oprime y se arrastra con su cursor; cada
    ''' arrastre termina con el botón soltado que la prueba deja antes en la cola.
    ''' </summary>
    <Fact>
    Public Sub CadaCampoDeLasListasSeOprimeYSeArrastra()
        Datos("cf")
        Dim f = AbrirConfig()
        ' XplatUI is an internal type of the Windows Forms assembly in use. It is passed as a
        ' Type, so Llamar invokes its static PostMessage without an instance.
        Dim xplat = GetType(Control).Assembly.GetType("System.Windows.Forms.XplatUI")
        For Each caja In {"ListBox1", "ListBox2"}
            If caja = "ListBox2" Then
                ' Comprobantes, Cheques y Comprobantes otra vez: cada lista tiene cada campo una vez.
                For k = 1 To 3 : Llamar(f, "ub8_Click", Campo(f, "ub8"), EventArgs.Empty) : Next
                ' After three toggles the form is back on receipts. 129 cheque fields and 95
                ' receipt fields show that toggling never adds a field twice.
                Assert.Equal("129,95", Lista(f, "ListBox1").Split("|"c).Length & "," & Lista(f, "ListBox2").Split("|"c).Length)
            End If
            Dim lb As ListBox = Campo(f, caja)
            Assert.True(lb.Items.Count > 40)
            For i = 0 To lb.Items.Count - 1
                lb.SelectedIndex = i
                ' The message is posted, not sent, so it waits in the list box's queue and is
                ' pumped by the drag that MouseDown starts.
                Llamar(xplat, "PostMessage", lb.Handle, &H202, IntPtr.Zero, IntPtr.Zero)
                ' The handlers are named with "Listbox", so the control name is adjusted.
                Llamar(f, caja.Replace("ListBox", "Listbox") & "_MouseDown", lb, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
            Next
        Next
        f.Close()
    End Sub

    <Fact>
    Public Sub TalonarioDosCopiaAlUnoYReglasDeSalvar()
        Dim db = Datos("cf")
        Dim f = AbrirConfig()
        Using c As New Contestador()
            ' Nada cargado: no se guarda.
            Pulsar(f, "ub5")
            ' With nothing loaded, saving is refused and ckconf stays empty.
            Assert.Contains("No hay nada en pantalla para salvar", c.Todo)
            Assert.Equal("0", Valor($"SELECT COUNT(*) FROM `{db}`.ckconf"))
            Pulsar(f, "ub1")
            ' Talonario 1 con un campo más; "Sí" del Talonario 2 lo copia.
            Pulsar(f, "rb2")
            ' The field is dropped on the first stub at x 40, y 120, so the stubs differ until ub9
            ' copies one onto the other.
            Soltar(f, "PanelTal1", "Departamento--------", 40, 120)
            Pulsar(f, "rb3")
            Assert.NotEqual(Etiquetas(f, "lbTal1"), Etiquetas(f, "lbTal2"))
            ' ub9 asks before copying. With no button queued, Contestador picks the first visible
            ' button by name.
            Pulsar(f, "ub9")
            Assert.Equal(Etiquetas(f, "lbTal1"), Etiquetas(f, "lbTal2"))
            Pulsar(f, "ub5")
        End Using
        ' After saving, both stubs hold the same fields at the same positions.
        Assert.Equal(Valor($"SELECT GROUP_CONCAT(CONCAT(ckNomCampo,ckTPos,ckLPos) ORDER BY ckTPos,ckLPos) FROM `{db}`.ckconf WHERE ckDondeVa=2"),
                     Valor($"SELECT GROUP_CONCAT(CONCAT(ckNomCampo,ckTPos,ckLPos) ORDER BY ckTPos,ckLPos) FROM `{db}`.ckconf WHERE ckDondeVa=3"))
        ' The copied field is stored on the second stub as top 120, left 40.
        Assert.Equal("120,40", Valor($"SELECT CONCAT(ckTPos,',',ckLPos) FROM `{db}`.ckconf WHERE ckDondeVa=3 AND ckNomCampo='Departamento--------'"))
        ' "No" a traer el default del usuario deja la pantalla como estaba.
        Dim antes = Etiquetas(f, "lbNuev")
        ' ub2 clears the screen. The comparison below only applies when a user default exists for
        ' ub4 to offer.
        Pulsar(f, "ub2")
        Using c As New Contestador("No")
            Pulsar(f, "ub4")
        End Using
        If File.Exists(Path.Combine(Variables.AppDir, "CkDefault.sppr")) Then Assert.Equal("", Etiquetas(f, "lbNuev"))
        ' antes must be non-empty, otherwise the clear would prove nothing.
        Assert.NotEqual("", antes)
        f.Close()
    End Sub

    ''' <summary>Un arrastre que empieza y acaba en el panel del cheque no deja etiqueta vacía: lo soltado después se salva.</summary>
    <Fact>
    Public Sub ArrastreEnElPanelNoCortaLoSalvado()
        ' The empty drop stands for a drag that starts and ends inside the panel. The field
        ' dropped after it must still reach ckconf.
        Dim db = Datos("cf")
        Dim f = AbrirConfig()
        Using c As New Contestador()
            Pulsar(f, "ub1")
            Soltar(f, "PanelCk", "", 200, 100)
            Soltar(f, "PanelCk", "Seg Soc Subcontratado", 300, 150)
            Pulsar(f, "ub5")
        End Using
        Assert.Equal("150,300,1", Valor($"SELECT CONCAT(ckTPos,',',ckLPos,',',ckDondeVa) FROM `{db}`.ckconf WHERE ckNomCampo='Seg Soc Subcontratado'"))
        f.Close()
    End Sub

    ''' <summary>
    ''' Un INSERT que falla al salvar (el servidor lo rechaza, como una conexión que se cae) deja el
    ''' diseño salvado antes, de cheques y de comprobantes.
    ''' </summary>
    <Fact>
    Public Sub SalvarQueFallaDejaElDisenoAnterior()
        Dim db = Datos("cf")
        For Each t In {"ckconf|ckNomCampo", "comprobanteconf|comNomCampo"}
            Dim p = t.Split("|"c)
            ' Inserting the dropped field into either design table raises an error, as a lost
            ' connection would, partway through a save.
            Ejecutar($"CREATE TRIGGER `{db}`.falla_{p(0)} BEFORE INSERT ON `{db}`.{p(0)} FOR EACH ROW IF NEW.{p(1)}='Seg Soc Subcontratado' THEN SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT='Conexion perdida'; END IF")
        Next
        Dim f = AbrirConfig()
        ' Counts a table's rows, as Valor's string.
        Dim Filas = Function(tabla As String) Valor($"SELECT COUNT(*) FROM `{db}`.{tabla}")
        Using c As New Contestador()
            Pulsar(f, "ub1")
            ' The first save has no failing field, so its row count is the baseline.
            Pulsar(f, "ub5")
            Dim cheque = Filas("ckconf")
            Assert.NotEqual("0", cheque)
            Soltar(f, "PanelCk", "Seg Soc Subcontratado", 300, 150)
            Pulsar(f, "ub5")
            ' The count is unchanged after the failed save. The earlier rows survive, so the save
            ' does not leave the table half rewritten.
            Assert.Equal(cheque, Filas("ckconf"))
            Llamar(f, "ub8_Click", Campo(f, "ub8"), EventArgs.Empty)
            Pulsar(f, "ub11")
            Pulsar(f, "ub15")
            Dim comprobante = Filas("comprobanteconf")
            Assert.NotEqual("0", comprobante)
            Soltar(f, "PanelCompr", "Seg Soc Subcontratado", 300, 200)
            Pulsar(f, "ub15")
            ' The receipt design behaves the same way as the cheque design.
            Assert.Equal(comprobante, Filas("comprobanteconf"))
        End Using
        f.Close()
    End Sub

    <Fact>
    Public Sub TalonarioCambiadoTrasSalvarSeMuestraYSeSalva()
        Dim db = Datos("cf")
        ' La instancia que abre el lanzador, mostrada (sin su MdiMain): los paneles ocultos se leen como en pantalla.
        Variables.cuy = 0
        ' Uses the shown default instance so that label visibility on hidden panels reads as it
        ' would on screen.
        Dim f = Forma("ConfigCkComp")
        f.Show()
        Application.DoEvents()
        Dim Pos = Function(dondeVa As Integer) Valor($"SELECT CONCAT(ckTPos,',',ckLPos) FROM `{db}`.ckconf WHERE ckDondeVa={dondeVa} AND ckNomCampo='Departamento--------'")
        Using c As New Contestador()
            Pulsar(f, "ub1")
            Pulsar(f, "ub5")
            ' Después del primer "Salvar", un campo soltado en el Talonario 1 se salva.
            Pulsar(f, "rb2")
            Soltar(f, "PanelTal1", "Departamento--------", 40, 120)
            ' A drop on the first stub after the first save must count as something to save.
            Pulsar(f, "ub5")
            Assert.DoesNotContain("No hay nada en pantalla", c.Todo)
        End Using
        Assert.Equal("120,40", Pos(2))
        ' The field exists on stub 1 only, so the stub 2 query finds no row and Valor returns
        ' Nothing.
        Assert.Null(Pos(3))
        ' "Sí" copia el Talonario 1 al 2: se ve en el Talonario 2 y "Salvar" lo guarda.
        Pulsar(f, "rb3")
        Pulsar(f, "ub9")
        ' Visible is meaningful only because the form was shown. The copy must make the label
        ' appear on the second stub.
        Assert.True(DirectCast(Campo(f, "lbTal2"), Label()).First(Function(l) l.Text = "Departamento--------").Visible)
        Using c As New Contestador()
            Pulsar(f, "ub5")
            Assert.Contains("Su configuracion de cheques fue salvada", c.Todo)
        End Using
        ' The second save stores the copied field on the second stub as top 120, left 40.
        Assert.Equal("120,40", Pos(3))
        f.Close()
    End Sub
End Class
