Partial Module PrintForms
    ''' <summary>
    ''' Holder handed to bo.px: pr is the Imprimir form it draws on, pt the heading positions.
    ''' </summary>
    Friend NotInheritable Class bn
        Public pr As Imprimir
        Public pt As bm
    End Class

    ''' <summary>
    ''' Heading positions for bo.px: pb the starting y, pc the x of the page number, pd the page
    ''' number, pe to pq the caption x positions in printing order (like bp for bq.qp).
    ''' </summary>
    Friend NotInheritable Class bm
        Public pb As Integer
        Public pc As Integer
        Public pd As Integer
        Public pe As Integer
        Public pf As Integer
        Public pg As Integer
        Public ph As Integer
        Public pi As Integer
        Public pj As Integer
        Public pk As Integer
        Public pl As Integer
        Public pm As Integer
        Public pn As Integer
        Public po As Integer
        Public pp As Integer
        Public pq As Integer
    End Class

    ''' <summary>
    ''' Heading of PrintInformeDatosPorContratados: title, company, date and page (the document's
    ''' current page), the column captions at the x positions the rows use, a rule under them. cuy
    ''' leaves one row step (v) below the captions.
    ''' </summary>
    Private Sub PrintingDatosPorContratadosHeader()
        EncabezadoContratados("INFORME DE DATOS POR CONTRATADOS")
        Dim fila As Integer = cuy
        Titulos(fila, False, {20, 160, 300, 360, 430, 490, 550}, {"Código", "Nombre", "Departamento", "Proyecto", "Categoría", "Seg Social", "F.Ingreso"})
        Titulos(fila, True, {550, 590, 630, 680}, {"T.Hora1", "T.Hora2", "T.Hora3", "Cant.Fija"})
        ReglaContratados(fila)
    End Sub

    ''' <summary>
    ''' Heading of PrintInformeHorasPorContratados, laid out like PrintingDatosPorContratadosHeader;
    ''' the hour and amount captions are right-aligned over their columns (X - 40), short enough
    ''' for the 40 units between the hour columns.
    ''' </summary>
    Private Sub PrintingHorasPorContratadosHeader()
        EncabezadoContratados("INFORME DE HORAS POR CONTRATADOS")
        Dim fila As Integer = cuy
        Titulos(fila, False, {20, 170, 330, 400, 480}, {"Código", "Nombre", "Departamento", "Proyecto", "Fecha"})
        Titulos(fila, True, {480, 520, 560, 620, 680}, {"H.Senc.", "H.Dob.", "T.Med.", "Total Horas", "Cant Neta"})
        ReglaContratados(fila)
    End Sub

    Private Sub EncabezadoContratados(ByVal titulo As String)
        cuy = 40 : cux = 20 : b = titulo : Imprimir.PrintText() : cuy += 14
        b = "Compañía: " & UC(0) : Imprimir.PrintText() : cuy += 14
        b = "Fecha/Hora: " & Now.ToString("yyyy-MM-dd HH:mm") : Imprimir.PrintText()
        cux = 730 : b = "Página " & Imprimir.PdfPrinter.Document.CurrentPageNo : Imprimir.PrintText()
        cuy += 18
    End Sub

    ' Captions on the row fila: left-aligned at x, or right-aligned like the amounts under them.
    Private Sub Titulos(ByVal fila As Integer, ByVal derecha As Boolean, ByVal x() As Integer, ByVal t() As String)
        For i As Integer = 0 To x.Length - 1
            cuy = fila : cux = x(i) : b = t(i)
            If derecha Then Imprimir.PrintAlignRight() Else Imprimir.PrintText()
        Next
    End Sub

    Private Sub ReglaContratados(ByVal fila As Integer)
        Imprimir.PdfPrinter.Document.Brush = Brushes.LightSteelBlue
        Imprimir.PdfPrinter.Document.DrawRectangle(15, fila + 12, 750, 0.05, True, True)
        Imprimir.PdfPrinter.Document.Brush = Brushes.Black
        cuy = fila + v
    End Sub
End Module
