' Stand-in for Microsoft Excel's automation objects (Application, Workbooks, Workbook, Worksheet, Range),
' reached late-bound through CreateObject("Excel.Application"). The work on the .xlsx is done by ClosedXML.
Imports System.Globalization
Imports System.Runtime.InteropServices
Imports ClosedXML.Excel

Namespace Excel

    <ProgId("Excel.Application")>
    Public Class Application
        Public Property Visible As Boolean
        Public Property DisplayAlerts As Boolean = True
        Public ReadOnly Property Workbooks As New Workbooks

        ''' <summary>
        ''' Closes every open workbook without saving and without a prompt, whatever DisplayAlerts
        ''' says; Excel's Quit asks about unsaved workbooks while alerts are on.
        ''' </summary>
        Public Sub Quit()
            For Each b In Workbooks.Abiertos.ToArray()
                b.Close(False)
            Next
        End Sub
    End Class

    Public Class Workbooks
        Friend ReadOnly Abiertos As New List(Of Workbook)

        Public Function Open(Filename As String) As Workbook
            Dim b As New Workbook(New XLWorkbook(Filename), Me)
            Abiertos.Add(b)
            Return b
        End Function
    End Class

    Public Class Workbook
        Private ReadOnly Libro As XLWorkbook
        Private ReadOnly Lista As Workbooks

        Friend Sub New(libro As XLWorkbook, lista As Workbooks)
            Me.Libro = libro
            Me.Lista = lista
        End Sub

        ' Worksheets(n): n counts from 1, as in Excel; a name works too.
        Public ReadOnly Property Worksheets(Index As Object) As Worksheet
            Get
                If TypeOf Index Is String Then Return New Worksheet(Libro.Worksheet(CStr(Index)))
                Return New Worksheet(Libro.Worksheet(CInt(Index)))
            End Get
        End Property

        Public Sub Save()
            Libro.Save()
        End Sub

        ''' <summary>
        ''' An omitted SaveChanges discards the changes here, where Excel would ask the user.
        ''' </summary>
        Public Sub Close(Optional SaveChanges As Object = Nothing)
            If SaveChanges IsNot Nothing AndAlso CBool(SaveChanges) Then Libro.Save()
            Libro.Dispose()
            Lista.Abiertos.Remove(Me)
        End Sub
    End Class

    Public Class Worksheet
        Private ReadOnly Hoja As IXLWorksheet

        Friend Sub New(hoja As IXLWorksheet)
            Me.Hoja = hoja
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return Hoja.Name
            End Get
        End Property

        Public ReadOnly Property Range(Cell1 As Object) As Range
            Get
                Return New Range(Hoja.Range(CStr(Cell1)))
            End Get
        End Property
    End Class

    Public Class Range
        Private ReadOnly Celdas As IXLRange

        Friend Sub New(celdas As IXLRange)
            Me.Celdas = celdas
        End Sub

        ' Like a value typed into Excel: a leading apostrophe keeps the rest as text, a string that
        ' reads as a number becomes a number, "" empties the cell.
        Public Property Value As Object
            Get
                ' Reads only the first cell, while Excel returns a two-dimensional array for a
                ' range of several cells.
                Dim v = Celdas.FirstCell().Value
                If v.IsBlank Then Return Nothing
                If v.IsNumber Then Return v.GetNumber()
                If v.IsBoolean Then Return v.GetBoolean()
                If v.IsDateTime Then Return v.GetDateTime()
                Return v.ToString()
            End Get
            Set(valor As Object)
                For Each c In Celdas.Cells()
                    Dim d As Double
                    If valor Is Nothing OrElse IsDBNull(valor) OrElse (TypeOf valor Is String AndAlso CStr(valor) = "") Then
                        c.Value = Blank.Value
                    ElseIf TypeOf valor Is String AndAlso CStr(valor).StartsWith("'") Then
                        c.SetValue(CStr(valor).Substring(1))
                    ElseIf TypeOf valor Is String AndAlso Double.TryParse(CStr(valor), NumberStyles.Number, CultureInfo.CurrentCulture, d) Then
                        c.Value = d
                    ElseIf TypeOf valor Is Date Then
                        c.Value = CDate(valor)
                    ElseIf TypeOf valor Is Boolean Then
                        c.Value = CBool(valor)
                    ElseIf IsNumeric(valor) AndAlso Not TypeOf valor Is String Then
                        c.Value = CDbl(valor)
                    Else
                        c.SetValue(CStr(valor))
                    End If
                Next
            End Set
        End Property
    End Class

End Namespace
