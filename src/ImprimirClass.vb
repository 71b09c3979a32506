''' <summary>
''' Heading positions of the deduction and additional-payment reports (PrintForms.InformesDedFijaYPagosAdic.vb): the
''' starting y (PTyIniH1), the page number and its x, and the x of each column caption.
''' </summary>
Public Class PrintHeaderClass
    Public PTyIniH1 As Integer
    Public NumPagina As Integer
    Public PTxPagina As Integer
    Public PTxFecha As Integer
    Public PTxNomCia As Integer
    Public PTxCliprov As Integer
    Public PTxProyecto As Integer
    Public PTxImporte As Integer
    Public PTxFecha1 As Integer
    Public PTxRetFte As Integer
    Public PTxIva As Integer
    Public PTxFecha2 As Integer
    Public PtxComen As Integer
    Public PtxImporte2 As Integer
    Public PTxDed As Integer
    Public PTxTotal As Integer
End Class

''' <summary>
''' Ties a PrintHeaderClass to the Imprimir form; PEncabInformes draws the report heading on the
''' current page. The report is told apart by Informes.ug1's columns: P.Adic1 for additional
''' payments, otherwise fixed deductions (D.Adic1).
''' </summary>
Public Class ImprimirClass
    Public PHeader As PrintHeaderClass
    Public ImprimirVB As Imprimir

    Public Sub PEncabInformes()
        Dim cols = Informes.ug1.DisplayLayout.Bands(0).Columns
        Dim pa As Boolean = cols.Exists("P.Adic1")
        Dim p As String = If(pa, "P.Adic", "D.Fija")
        cuy = PHeader.PTyIniH1 : cux = 20
        b = If(pa, "INFORME DE PAGOS ADICIONALES", "INFORME DE DEDUCCIONES FIJAS") : ImprimirVB.PrintText()
        cuy += 14
        b = "Compañía: " & UC(0) : ImprimirVB.PrintText()
        cuy += 14
        b = "Fecha/Hora: " & Now.ToString("yyyy-MM-dd HH:mm") : ImprimirVB.PrintText()
        cux = PHeader.PTxPagina : b = "Página " & PHeader.NumPagina : ImprimirVB.PrintText()
        cuy += 18
        Dim fila As Integer = cuy
        Titulo(PHeader.PTxFecha, "Nombre")
        Titulo(PHeader.PTxNomCia, "Fecha")
        If cols.Exists("Dept") Then Titulo(PHeader.PTxCliprov, "Departamento")
        If cols.Exists("Proy") Then Titulo(PHeader.PTxProyecto, "Proyecto")
        Titulo(PHeader.PTxImporte, p & "1")
        Titulo(PHeader.PTxFecha1, "Comentario 1")
        Titulo(PHeader.PTxRetFte, p & "2")
        Titulo(PHeader.PTxIva, "Comentario 2")
        Titulo(PHeader.PTxFecha2, p & "3")
        Titulo(PHeader.PtxComen, "Comentario 3")
        Titulo(PHeader.PtxImporte2, p & "4")
        Titulo(PHeader.PTxDed, "Comentario 4")
        Titulo(PHeader.PTxTotal, "Cant.Neta")
        ImprimirVB.PdfPrinter.Document.Brush = Brushes.LightSteelBlue
        ImprimirVB.PdfPrinter.Document.DrawRectangle(15, fila + 12, 900, 0.05, True, True)
        ImprimirVB.PdfPrinter.Document.Brush = Brushes.Black
        cuy = fila + 18
    End Sub

    Private Sub Titulo(ByVal x As Integer, ByVal texto As String)
        cux = x : b = texto : ImprimirVB.PrintText()
    End Sub
End Class
