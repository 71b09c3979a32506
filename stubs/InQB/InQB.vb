' Stand-in for /n software InQB (QuickBooks Desktop integration): the components ExportQBWPT uses. There is
' no QuickBooks here, so the stand-in keeps a small company of its own in an XML file of qbXML-like records:
' CompanyRet (CompanyName), AccountRet (Name, AccountType, ListID), EmployeeRet / VendorRet / OtherNameRet /
' CustomerRet (Name), CheckRet (written by Check.Add, with its ExpenseLineRet lines).
' The file is $GARNOLIX_QB_COMPANY, or %APPDATA%/GarnoLixQB/company.xml; with no file, QuickBooks is "not open".
Imports System.ComponentModel
Imports System.Globalization
Imports System.IO

Namespace nsoftware.InQB

    Public Enum AccountTypeTypes
        atUnspecified = 0
        atBank
        atExpense
        atOtherCurrentLiability
    End Enum

    ' What the components share: About, the aggregate (the XML of one record), Reset, and the company file.
    Public MustInherit Class QBComponente
        Inherits Component

        Public Property About As String = ""

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Shared ReadOnly Property CompanyFile As String
            Get
                Dim p = Environment.GetEnvironmentVariable("GARNOLIX_QB_COMPANY")
                If String.IsNullOrEmpty(p) Then p = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "GarnoLixQB", "company.xml")
                Return p
            End Get
        End Property

        Friend Shared Function Abrir() As XDocument
            If Not File.Exists(CompanyFile) Then Throw New IOException("QuickBooks company file not found: " & CompanyFile)
            Return XDocument.Load(CompanyFile)
        End Function

        Friend Shared Sub Guardar(doc As XDocument)
            doc.Save(CompanyFile)
        End Sub

        Friend Shared Function NuevoId(doc As XDocument) As String
            Return (doc.Root.Elements().Count() + 1).ToString("X8") & "-" & DateTimeOffset.UtcNow.ToUnixTimeSeconds().ToString()
        End Function

        Friend Shared Function Texto(e As XElement, ruta As String) As String
            For Each parte In ruta.Split("/"c, "."c)
                If e Is Nothing Then Return ""
                e = e.Element(parte)
            Next
            Return If(e Is Nothing, "", e.Value)
        End Function

        Friend Shared Function Nombres(doc As XDocument) As IEnumerable(Of String)
            Return From e In doc.Root.Elements() Where {"EmployeeRet", "VendorRet", "OtherNameRet", "CustomerRet"}.Contains(e.Name.LocalName) Select e.Element("Name")?.Value
        End Function

        Friend Shared Function Cuenta(doc As XDocument, nombre As String) As XElement
            Return doc.Root.Elements("AccountRet").FirstOrDefault(Function(a) Texto(a, "Name") = nombre)
        End Function

        Public MustOverride Property QBResponseAggregate As String
        Public MustOverride Sub Reset()
    End Class

    Public Class Company
        Inherits QBComponente

        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            MyBase.New(container)
        End Sub

        Public Property CompanyName As String = ""
        Public Overrides Property QBResponseAggregate As String = ""

        Public Sub [Get]()
            Dim rec = Abrir().Root.Element("CompanyRet")
            QBResponseAggregate = If(rec Is Nothing, "", rec.ToString())
            CompanyName = Texto(rec, "CompanyName")
        End Sub

        Public Overrides Sub Reset()
            CompanyName = "" : QBResponseAggregate = ""
        End Sub
    End Class

    Public Class Account
        Inherits QBComponente

        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            MyBase.New(container)
        End Sub

        Public Property AccountName As String = ""
        Public Property AccountType As AccountTypeTypes
        Public Property RefId As String = ""

        Public Overrides Property QBResponseAggregate As String
            Get
                Return New XElement("AccountRet", New XElement("ListID", RefId), New XElement("Name", AccountName),
                                    New XElement("AccountType", AccountType.ToString().Substring(2))).ToString()
            End Get
            Set(value As String)
                Dim e = XElement.Parse(value)
                RefId = Texto(e, "ListID")
                AccountName = Texto(e, "Name")
                Dim t As AccountTypeTypes
                AccountType = If([Enum].TryParse("at" & Texto(e, "AccountType"), t), t, AccountTypeTypes.atUnspecified)
            End Set
        End Property

        ' Adds the account to the company; QuickBooks refuses a name already in use.
        Public Sub Add()
            Dim doc = Abrir()
            If Cuenta(doc, AccountName) IsNot Nothing Then Throw New InvalidOperationException("The name """ & AccountName & """ of the list element is already in use.")
            RefId = NuevoId(doc)
            doc.Root.Add(XElement.Parse(QBResponseAggregate))
            Guardar(doc)
        End Sub

        Public Overrides Sub Reset()
            AccountName = "" : AccountType = AccountTypeTypes.atUnspecified : RefId = ""
        End Sub
    End Class

    Public Class ExpenseLine
        Public Property AccountName As String = ""
        Public Property Amount As String = ""
        Public Property Memo As String = ""
    End Class

    Public Class Check
        Inherits QBComponente

        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            MyBase.New(container)
        End Sub

        Public Property AccountName As String = ""
        Public Property Address As String = ""
        Public Property PayeeName As String = ""
        Public Property RefNumber As String = ""
        Public Property TransactionDate As String = ""
        Public Property Memo As String = ""
        Public Property RefId As String = ""
        Public ReadOnly Property Expenses As New List(Of ExpenseLine)

        ' The check's total: the sum of its expense lines.
        Public ReadOnly Property Amount As String
            Get
                Return Expenses.Sum(Function(l) Importe(l.Amount)).ToString("0.00", CultureInfo.InvariantCulture)
            End Get
        End Property

        Private Shared Function Importe(s As String) As Decimal
            Dim d As Decimal
            If Decimal.TryParse(s, NumberStyles.Number, CultureInfo.CurrentCulture, d) Then Return d
            Decimal.TryParse(s, NumberStyles.Number, CultureInfo.InvariantCulture, d)
            Return d
        End Function

        Public Overrides Property QBResponseAggregate As String
            Get
                Return New XElement("CheckRet", New XElement("TxnID", RefId),
                    New XElement("AccountRef", New XElement("FullName", AccountName)),
                    New XElement("PayeeEntityRef", New XElement("FullName", PayeeName)),
                    New XElement("RefNumber", RefNumber), New XElement("TxnDate", TransactionDate),
                    New XElement("Amount", Amount), New XElement("Memo", Memo),
                    From l In Expenses Select New XElement("ExpenseLineRet", New XElement("AccountRef", New XElement("FullName", l.AccountName)),
                                                           New XElement("Amount", Importe(l.Amount).ToString("0.00", CultureInfo.InvariantCulture)),
                                                           New XElement("Memo", l.Memo))).ToString()
            End Get
            Set(value As String)
                Dim e = XElement.Parse(value)
                RefId = Texto(e, "TxnID") : AccountName = Texto(e, "AccountRef/FullName") : PayeeName = Texto(e, "PayeeEntityRef/FullName")
                RefNumber = Texto(e, "RefNumber") : TransactionDate = Texto(e, "TxnDate") : Memo = Texto(e, "Memo")
                Expenses.Clear()
                For Each l In e.Elements("ExpenseLineRet")
                    Expenses.Add(New ExpenseLine With {.AccountName = Texto(l, "AccountRef/FullName"), .Amount = Texto(l, "Amount"), .Memo = Texto(l, "Memo")})
                Next
            End Set
        End Property

        ' Writes the check into the company. As QuickBooks does, it refuses a payee that is not on a
        ' name list and an account (the bank's or a line's) that does not exist.
        Public Sub Add()
            Dim doc = Abrir()
            If Not Nombres(doc).Any(Function(n) String.Equals(If(n, "").Trim(), PayeeName.Trim(), StringComparison.OrdinalIgnoreCase)) Then
                Throw New InvalidOperationException("Invalid reference to the payee """ & PayeeName & """.")
            End If
            For Each c In {AccountName}.Concat(Expenses.Select(Function(l) l.AccountName))
                If Cuenta(doc, c) Is Nothing Then Throw New InvalidOperationException("Invalid reference to the account """ & c & """.")
            Next
            RefId = NuevoId(doc)
            doc.Root.Add(XElement.Parse(QBResponseAggregate))
            Guardar(doc)
        End Sub

        Public Overrides Sub Reset()
            AccountName = "" : PayeeName = "" : RefNumber = "" : TransactionDate = "" : Memo = "" : RefId = ""
            Expenses.Clear()
        End Sub
    End Class

    ''' <summary>
    ''' In this stub Employee, Item and Journalentry have no Get or Add and only keep the properties
    ''' they declare, so nothing is read from or written to the company file; the InQB components of
    ''' these names exchange records with QuickBooks.
    ''' </summary>
    Public Class Employee
        Inherits QBComponente

        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            MyBase.New(container)
        End Sub

        Public Property Address As String = ""
        Public Overrides Property QBResponseAggregate As String = ""

        Public Overrides Sub Reset()
            Address = "" : QBResponseAggregate = ""
        End Sub
    End Class

    Public Class Item
        Inherits QBComponente

        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            MyBase.New(container)
        End Sub

        Public Property InventoryTotalValue As String = ""
        Public Overrides Property QBResponseAggregate As String = ""

        Public Overrides Sub Reset()
            InventoryTotalValue = "" : QBResponseAggregate = ""
        End Sub
    End Class

    Public Class Journalentry
        Inherits QBComponente

        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            MyBase.New(container)
        End Sub

        Public Overrides Property QBResponseAggregate As String = ""

        Public Overrides Sub Reset()
            QBResponseAggregate = ""
        End Sub
    End Class

    ' Any record read through its aggregate; GetProperty("Name") or a path such as "AccountRef/FullName".
    Public Class Qbobject
        Inherits QBComponente

        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            MyBase.New(container)
        End Sub

        Public Overrides Property QBResponseAggregate As String = ""

        Public Function GetProperty(name As String) As String
            Return Texto(XElement.Parse(QBResponseAggregate), name)
        End Function

        Public Overrides Sub Reset()
            QBResponseAggregate = ""
        End Sub
    End Class

    Public Class ObjSearchResult
        Public Property Aggregate As String
    End Class

    ' Search by QueryType: 0 customers, 1 employees, 2 vendors, 9 checks, 19 accounts, 101 the records
    ' named by SpecialQueryType (e.g. "OtherName").
    Public Class Objsearch
        Inherits QBComponente

        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            MyBase.New(container)
        End Sub

        Public Property QueryType As Integer
        Public Property SpecialQueryType As String = ""
        Public ReadOnly Property Results As New List(Of ObjSearchResult)
        Public Overrides Property QBResponseAggregate As String = ""

        Public Sub Search()
            Dim registro As String
            Select Case QueryType
                Case 0 : registro = "CustomerRet"
                Case 1 : registro = "EmployeeRet"
                Case 2 : registro = "VendorRet"
                Case 9 : registro = "CheckRet"
                Case 19 : registro = "AccountRet"
                Case 101 : registro = SpecialQueryType & "Ret"
                ' Only these query types are recognized in this stub, and any other QueryType
                ' throws NotSupportedException, whereas InQB's Objsearch also searches the many
                ' other list and transaction types QuickBooks offers.
                Case Else : Throw New NotSupportedException("QueryType " & QueryType)
            End Select
            Dim doc = Abrir()
            Results.Clear()
            For Each e In doc.Root.Elements(registro)
                Results.Add(New ObjSearchResult With {.Aggregate = e.ToString()})
            Next
        End Sub

        Public Overrides Sub Reset()
            QueryType = 0 : SpecialQueryType = "" : Results.Clear() : QBResponseAggregate = ""
        End Sub
    End Class

End Namespace
