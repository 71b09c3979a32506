' Correr Interface con Quickbooks (jobs.md §11): la forma ExportQBWPT que abre MdiMain.ExportarQuickbooks
' escribe un cheque por pago en la compañía de QuickBooks (la del stand-in InQB, un XML en
' $GARNOLIX_QB_COMPANY), crea las cuentas de retención que falten y anota la fecha en otrainfo.
Imports System.IO
Imports System.Xml.Linq

Public Class QuickBooksTests

    ''' <summary>La compañía de QuickBooks: nombre, cuenta de banco, "Servicios Prestados" y los suplidores dados.</summary>
    Friend Shared Function CompaniaQB(nombre As String, ParamArray suplidores() As String) As String
        Dim archivo = Path.Combine(Path.GetTempPath(), "qb_" & Guid.NewGuid().ToString("N").Substring(0, 8) & ".xml")
        Dim raiz = New XElement("QBXML", New XElement("CompanyRet", New XElement("CompanyName", nombre)),
            New XElement("AccountRet", New XElement("ListID", "1"), New XElement("Name", "Banco Popular"), New XElement("AccountType", "Bank")),
            New XElement("AccountRet", New XElement("ListID", "2"), New XElement("Name", "Servicios Prestados"), New XElement("AccountType", "Expense")),
            suplidores.Select(Function(s) New XElement("VendorRet", New XElement("Name", s))))
        raiz.Save(archivo)
        Environment.SetEnvironmentVariable("GARNOLIX_QB_COMPANY", archivo)
        Return archivo
    End Function

    Friend Shared Function Abrir() As Form
        Database.ReadContratado()
        Dim mdi As New MdiMain()
        Llamar(mdi, "ExportarQuickbooks")
        Application.DoEvents()
        Dim f = ChequesTests.Forma("ExportQBWPT")
        Llamar(f, "ExportQBWPT_Load", f, EventArgs.Empty)
        Llamar(f, "ExportQBWPT_Activated", f, EventArgs.Empty)
        Return f
    End Function

    ''' <summary>Clic en la fecha de pagos y escoge la cuenta de banco que QuickBooks ofrece.</summary>
    Friend Shared Sub Escoger(f As Form, Optional cuenta As Boolean = True)
        Dim lb As ListBox = Campo(f, "ListBox1")
        lb.SelectedIndex = 0
        Llamar(f, "ListBox1_Click", lb, EventArgs.Empty)
        If cuenta Then DirectCast(Campo(f, "ComboBox1"), ComboBox).SelectedIndex = 0
    End Sub

    Friend Shared Function Cheques(archivo As String) As String
        Return String.Join("|", XDocument.Load(archivo).Root.Elements("CheckRet").Select(Function(c) c.Element("PayeeEntityRef").Value & ":" & c.Element("RefNumber").Value & ":" & c.Element("Amount").Value & ":" &
            String.Join(",", c.Elements("ExpenseLineRet").Select(Function(l) l.Element("AccountRef").Value & "=" & l.Element("Amount").Value))))
    End Function

    <Fact>
    Public Sub CorrerInterfaceEscribeLosCheques()
        Dim db = ChequesTests.Datos("qb")
        Ejecutar($"UPDATE `{db}`.pagos SET pNumeroCk=@n WHERE codigo=@c", "@n", "1001", "@c", "A001")
        Ejecutar($"UPDATE `{db}`.pagos SET pDedFij1=@d WHERE codigo=@c", "@d", 25, "@c", "B002")
        ' Espacios de más en el nombre: la forma los quita al abrir.
        Ejecutar($"UPDATE `{db}`.pagos SET pNombre=@n WHERE codigo=@c", "@n", " BENITO  ", "@c", "B002")
        Dim qb = CompaniaQB("Cheques QB Inc", "ANA RUIZ SOTO", "BENITO PEREZ")
        Dim f = Abrir()
        Assert.Equal("BENITO", Valor($"SELECT pNombre FROM `{db}`.pagos WHERE codigo='B002'"))
        Assert.Equal("03/15/2024", ChequesTests.Lista(f, "ListBox1"))
        Escoger(f)
        Assert.Equal("Banco Popular", Valor($"SELECT sCtaBanco FROM `{db}`.sysdat"))
        ' Fecha de impresión de los cheques distinta de la de la nómina.
        Campo(f, "mbFecImp").Text = "03202024"
        DirectCast(Campo(f, "ck1"), CheckBox).Checked = True
        Using c As New Contestador()
            ChequesTests.Pulsar(f, "ub1")
            Assert.Equal("", c.Todo)
        End Using
        Assert.Equal("ANA RUIZ SOTO:1001:1125.45:Servicios Prestados=1250.50,Retención 10%=-125.05|" &
                     "BENITO PEREZ::695.00:Servicios Prestados=800.00,Retención 10%=-80.00,Ded Fija 1=-25.00", Cheques(qb))
        Assert.All(XDocument.Load(qb).Root.Elements("CheckRet"), Sub(c) Assert.Equal("03/20/2024", c.Element("TxnDate").Value))
        Dim cuentas = XDocument.Load(qb).Root.Elements("AccountRet").ToDictionary(Function(a) a.Element("Name").Value, Function(a) a.Element("AccountType").Value)
        Assert.Equal("OtherCurrentLiability", cuentas("Retención 10%"))
        Assert.Equal("OtherCurrentLiability", cuentas("Ded Fija 1"))
        Assert.Equal("CHEQUES QB INC|03/15/2024", String.Join("|", Valores($"SELECT COALESCE(oNombreComp, oFechaTrasla) FROM `{db}`.otrainfo")))
        ' Otra vez, "Sí": el 1001 ya está en QuickBooks; nada se escribe hasta "Usar", que repite los números.
        Dim antes = Cheques(qb)
        Using c As New Contestador("Sí")
            ChequesTests.Pulsar(f, "ub1")
        End Using
        Assert.Equal("1001", ChequesTests.Lista(f, "ListBox2"))
        Assert.Equal(antes, Cheques(qb))
        ChequesTests.Pulsar(f, "ub2")
        Assert.Equal(antes & "|" & antes, Cheques(qb))
        f.Close()
    End Sub

    <Fact>
    Public Sub NombresDesconocidosFechaYaTrasladadaYOtraCompania()
        Dim db = ChequesTests.Datos("qb")
        Dim qb = CompaniaQB("Cheques QB Inc", "ANA RUIZ SOTO")
        Dim f = Abrir()
        Using c As New Contestador()
            ' Sin fecha escogida.
            ChequesTests.Pulsar(f, "ub1")
            Assert.Contains("Primero seleccione una fecha de pagos", c.Todo)
        End Using
        Escoger(f)
        ChequesTests.Pulsar(f, "ub1")
        ' BENITO PEREZ no está en QuickBooks: se lista, se imprime, y "Continuar" exporta los demás.
        Assert.Equal("BENITO PEREZ", ChequesTests.Lista(f, "ListBox2"))
        Assert.Equal("", Cheques(qb))
        Dim desde = Now.AddSeconds(-1)
        ChequesTests.Pulsar(f, "ub2")
        Assert.Contains("BENITO PEREZ", ChequesTests.Pdf("PrintExpEmpleados_*.pdf", desde))
        ChequesTests.Pulsar(f, "ub5")
        Assert.StartsWith("ANA RUIZ SOTO::1125.45:", Cheques(qb))
        Assert.Equal(1, XDocument.Load(qb).Root.Elements("CheckRet").Count())
        ' La misma fecha otra vez: se pregunta, "No" no escribe nada.
        Using c As New Contestador("No")
            ChequesTests.Pulsar(f, "ub1")
            Assert.Contains("fue trasladada previamente", c.Todo)
        End Using
        Assert.Equal(1, XDocument.Load(qb).Root.Elements("CheckRet").Count())
        f.Dispose()
        ' Otra compañía abierta en QuickBooks: se pregunta, "No" cancela.
        Dim otra = CompaniaQB("Otra Compania", "ANA RUIZ SOTO", "BENITO PEREZ")
        f = Abrir()
        Escoger(f)
        Using c As New Contestador("No")
            ChequesTests.Pulsar(f, "ub1")
            Assert.Contains("no tiene el mismo nombre", c.Todo)
        End Using
        Assert.Equal("", Cheques(otra))
        f.Dispose()
        ' QuickBooks cerrado (sin archivo de compañía).
        Environment.SetEnvironmentVariable("GARNOLIX_QB_COMPANY", Path.Combine(Path.GetTempPath(), "no-existe-qb.xml"))
        f = Abrir()
        Using c As New Contestador()
            Escoger(f, False)
            Assert.Contains("Quickbooks debe abrirse primero", c.Todo)
        End Using
        Assert.Equal(0, DirectCast(Campo(f, "ComboBox1"), ComboBox).Items.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub NombresConMinusculasYContinuarConChequeoDeNumeros()
        Dim db = ChequesTests.Datos("qb")
        ' Ana guardada en mayúsculas y minúsculas: QuickBooks la tiene en mayúsculas y es la misma.
        Ejecutar($"UPDATE `{db}`.pagos SET pNombre='Ana', pApePat='Ruiz', pApeMat='Soto' WHERE codigo='A001'")
        Dim qb = CompaniaQB("Cheques QB Inc", "ANA RUIZ SOTO")
        Dim f = Abrir()
        Escoger(f)
        DirectCast(Campo(f, "ck1"), CheckBox).Checked = True
        ChequesTests.Pulsar(f, "ub1")
        Assert.Equal("BENITO PEREZ", ChequesTests.Lista(f, "ListBox2"))
        ' "Continuar" con el chequeo de números: BENITO PEREZ sigue fuera, sin error de QuickBooks.
        Using c As New Contestador()
            ChequesTests.Pulsar(f, "ub5")
            Assert.Equal("", c.Todo)
        End Using
        Assert.Equal(1, XDocument.Load(qb).Root.Elements("CheckRet").Count())
        Assert.StartsWith("Ana Ruiz Soto::1125.45:", Cheques(qb))
        f.Close()
    End Sub
End Class
