' Stand-in for Gnostice PDFOne .NET (Gnostice.PDFOne): the PDF document the program draws on
' (CstPDFDoc), its standard Type-1 fonts (PDFFont, StdType1Font) and a font resolver over the
' machine's installed TrueType fonts. The PDF work is done by PDFsharp 6.2.4 (MIT).
' Units: DrawRectangle and the text members used by the program's Imprimir form measure from the
' top left corner of the page in hundredths of an inch (PuntosPorUnidad sets another unit), and so
' does the font's size (a 9-point font is drawn 9 units high, as the callers' columns and line
' steps assume); WriteText (used with PDFFont) takes PDF points from the bottom left corner, the
' PDF's own user space.
Imports System.IO
Imports PdfSharp.Drawing
Imports PdfSharp.Fonts
Imports PdfSharp.Pdf
Imports PdfSharp.Pdf.IO

Namespace Gnostice.PDFOne

    Public Enum StdType1Font
        Courier = 0
        CourierBold = 1
        CourierBoldOblique = 2
        CourierOblique = 3
        Helvetica = 4
        HelveticaBold = 5
        HelveticaBoldOblique = 6
        HelveticaOblique = 7
        Symbol = 8
        TimesBold = 9
        TimesBoldItalic = 10
        TimesItalic = 11
        TimesRoman = 12
        ZapfDingbats = 13
    End Enum

    Public Class PDFFont
        Public ReadOnly Property Familia As String
        Public ReadOnly Property Tamano As Single
        Public ReadOnly Property Estilo As FontStyle

        Public Sub New(ByVal fuente As StdType1Font, ByVal tamano As Single)
            Dim n As String = fuente.ToString()
            Familia = If(n.StartsWith("Courier"), "Courier New", If(n.StartsWith("Times"), "Times New Roman", "Arial"))
            If n.Contains("Bold") Then Estilo = Estilo Or FontStyle.Bold
            If n.Contains("Oblique") OrElse n.Contains("Italic") Then Estilo = Estilo Or FontStyle.Italic
            Me.Tamano = tamano
        End Sub
    End Class

    Public Class CstPDFDoc
        ''' <summary>The unit of the Imprimir members in PDF points (0.72: a hundredth of an inch).</summary>
        Public Property PuntosPorUnidad As Double = 0.72

        Private ReadOnly doc As New PdfDocument()
        Private ReadOnly lienzos As New Dictionary(Of PdfPage, XGraphics)
        Private ReadOnly importados As New Dictionary(Of String, PdfDocument)(StringComparer.OrdinalIgnoreCase)
        Private ReadOnly fuentes As New Dictionary(Of String, XFont)
        Private carpetaPlantilla As String = ""
        Private actual As Integer

        Public Property Brush As System.Drawing.Brush = Brushes.Black
        Public Property Font As PDFFont = New PDFFont(StdType1Font.Helvetica, 10)

        ''' <summary>Starts a document with every page of the template file, or one blank Letter page.</summary>
        Public Sub New(ByVal plantilla As String)
            FuentesDelSistema.Registrar()
            doc.Options.CompressContentStreams = False
            If Not String.IsNullOrEmpty(plantilla) AndAlso File.Exists(plantilla) Then
                carpetaPlantilla = Path.GetDirectoryName(Path.GetFullPath(plantilla))
                Dim origen As PdfDocument = Importado(plantilla)
                For Each p As PdfPage In origen.Pages
                    doc.AddPage(p)
                Next
            End If
            If doc.PageCount = 0 Then
                Dim p As PdfPage = doc.AddPage()
                p.Width = XUnit.FromInch(8.5)
                p.Height = XUnit.FromInch(11)
            End If
            actual = 1
        End Sub

        Public ReadOnly Property PageCount As Integer
            Get
                Return doc.PageCount
            End Get
        End Property

        ''' <summary>1-based current page; a number past the last page adds blank pages up to it.</summary>
        Public Property CurrentPageNo As Integer
            Get
                Return actual
            End Get
            Set(ByVal value As Integer)
                Do While doc.PageCount < value
                    InsertarEnBlanco(doc.PageCount)
                Loop
                actual = Math.Max(1, value)
            End Set
        End Property

        ''' <summary>Appends the given pages ("1", "1,3", "2-4") of a PDF file at the end of the document.</summary>
        Public Sub AppendPagesFrom(ByVal fileName As String, ByVal pages As String)
            Dim origen As PdfDocument = Importado(BuscarArchivo(fileName))
            For Each parte As String In CStr(pages).Split(","c)
                Dim r() As String = parte.Split("-"c)
                Dim desde As Integer = CInt(Val(r(0)))
                Dim hasta As Integer = If(r.Length > 1, CInt(Val(r(1))), desde)
                For n As Integer = Math.Max(1, desde) To Math.Min(hasta, origen.PageCount)
                    doc.AddPage(origen.Pages(n - 1))
                Next
            Next
        End Sub

        ''' <summary>Inserts a blank page after the current one and makes it current.</summary>
        Public Sub AddPageBreak()
            InsertarEnBlanco(actual)
            actual += 1
        End Sub

        Public Sub DrawRectangle(ByVal x As Double, ByVal y As Double, ByVal width As Double, ByVal height As Double, ByVal fill As Boolean, ByVal stroke As Boolean)
            Dim g As XGraphics = Lienzo()
            Dim c As Color = If(TypeOf Brush Is SolidBrush, DirectCast(Brush, SolidBrush).Color, Color.Black)
            Dim xc As XColor = XColor.FromArgb(c.A, c.R, c.G, c.B)
            Dim rx As Double = x * PuntosPorUnidad, ry As Double = y * PuntosPorUnidad
            Dim rw As Double = width * PuntosPorUnidad, rh As Double = height * PuntosPorUnidad
            If fill AndAlso stroke Then
                g.DrawRectangle(New XPen(xc, 0.25), New XSolidBrush(xc), rx, ry, rw, rh)
            ElseIf fill Then
                g.DrawRectangle(New XSolidBrush(xc), rx, ry, rw, rh)
            ElseIf stroke Then
                g.DrawRectangle(New XPen(xc, 0.25), rx, ry, rw, rh)
            End If
        End Sub

        ''' <summary>Writes text with the current Font, its baseline at (x, y) in PDF points from the bottom left.</summary>
        Public Sub WriteText(ByVal text As String, ByVal x As Double, ByVal y As Double)
            Dim g As XGraphics = Lienzo()
            Dim f As XFont = ObtenerFuente(Me.Font.Familia, Me.Font.Tamano, Me.Font.Estilo)
            g.DrawString(text, f, XBrushes.Black, x, g.PageSize.Height - y, XStringFormats.BaseLineLeft)
        End Sub

        ' ---- Used by the program's Imprimir form (hundredths of an inch, top left). ----

        ''' <summary>Width of the current page in hundredths of an inch.</summary>
        Public ReadOnly Property PageWidth As Double
            Get
                Return doc.Pages(actual - 1).Width.Point / PuntosPorUnidad
            End Get
        End Property

        ''' <summary>Width of a text in hundredths of an inch in the given font.</summary>
        Public Function MeasureText(ByVal text As String, ByVal fuente As System.Drawing.Font) As Double
            Return Lienzo().MeasureString(text, ObtenerFuente(fuente.Name, fuente.SizeInPoints * PuntosPorUnidad, fuente.Style)).Width / PuntosPorUnidad
        End Function

        ''' <summary>Draws a text with its top left corner at (x, y) in hundredths of an inch.</summary>
        Public Sub DrawText(ByVal text As String, ByVal x As Double, ByVal y As Double, ByVal fuente As System.Drawing.Font)
            Dim xf As XFont = ObtenerFuente(fuente.Name, fuente.SizeInPoints * PuntosPorUnidad, fuente.Style)
            Dim i As Integer = 0
            For Each linea As String In text.Replace(vbCrLf, vbCr).Replace(vbLf, vbCr).Split(CChar(vbCr))
                Lienzo().DrawString(linea, xf, XBrushes.Black, x * PuntosPorUnidad, y * PuntosPorUnidad + i * xf.GetHeight(), XStringFormats.TopLeft)
                i += 1
            Next
        End Sub

        ''' <summary>Turns the document's portrait pages to landscape (used before anything is drawn).</summary>
        Public Sub SetLandscape()
            For Each p As PdfPage In doc.Pages
                If p.Width.Point < p.Height.Point AndAlso Not lienzos.ContainsKey(p) Then
                    Dim w As Double = p.Width.Point, h As Double = p.Height.Point
                    p.Width = XUnit.FromPoint(h)
                    p.Height = XUnit.FromPoint(w)
                End If
            Next
        End Sub

        ''' <summary>Writes the document as a PDF file.</summary>
        Public Sub Save(ByVal fileName As String)
            CerrarLienzos()
            doc.Save(fileName)
        End Sub

        Public Sub Close()
            CerrarLienzos()
            For Each d As PdfDocument In importados.Values
                d.Dispose()
            Next
            importados.Clear()
            doc.Dispose()
        End Sub

        Private Sub CerrarLienzos()
            For Each g As XGraphics In lienzos.Values
                g.Dispose()
            Next
            lienzos.Clear()
        End Sub

        Private Function Lienzo() As XGraphics
            Dim p As PdfPage = doc.Pages(actual - 1)
            Dim g As XGraphics = Nothing
            If Not lienzos.TryGetValue(p, g) Then
                g = XGraphics.FromPdfPage(p, XGraphicsPdfPageOptions.Append)
                lienzos.Add(p, g)
            End If
            Return g
        End Function

        Private Sub InsertarEnBlanco(ByVal indice As Integer)
            Dim modelo As PdfPage = doc.Pages(Math.Max(0, Math.Min(actual, doc.PageCount) - 1))
            Dim p As PdfPage = doc.Pages.Insert(indice)
            p.Width = XUnit.FromPoint(modelo.Width.Point)
            p.Height = XUnit.FromPoint(modelo.Height.Point)
        End Sub

        Private Function ObtenerFuente(ByVal familia As String, ByVal tamano As Double, ByVal estilo As FontStyle) As XFont
            Dim clave As String = familia & "|" & tamano & "|" & CInt(estilo)
            Dim f As XFont = Nothing
            If Not fuentes.TryGetValue(clave, f) Then
                Dim xs As XFontStyleEx = XFontStyleEx.Regular
                If (estilo And FontStyle.Bold) <> 0 Then xs = xs Or XFontStyleEx.Bold
                If (estilo And FontStyle.Italic) <> 0 Then xs = xs Or XFontStyleEx.Italic
                f = New XFont(familia, tamano, xs)
                fuentes.Add(clave, f)
            End If
            Return f
        End Function

        Private Function Importado(ByVal archivo As String) As PdfDocument
            Dim d As PdfDocument = Nothing
            If Not importados.TryGetValue(archivo, d) Then
                d = PdfReader.Open(archivo, PdfDocumentOpenMode.Import)
                importados.Add(archivo, d)
            End If
            Return d
        End Function

        ' A name not found as given is looked for in the folder of the document's template.
        Private Function BuscarArchivo(ByVal archivo As String) As String
            If File.Exists(archivo) OrElse carpetaPlantilla = "" Then Return archivo
            Dim nombre As String = archivo.Substring(archivo.LastIndexOfAny({"\"c, "/"c}) + 1)
            Dim otro As String = Path.Combine(carpetaPlantilla, nombre)
            Return If(File.Exists(otro), otro, archivo)
        End Function
    End Class

    ''' <summary>
    ''' Maps font family names to the TrueType files installed on the machine: Courier/mono names to
    ''' Liberation Mono (or DejaVu Sans Mono), Times/serif names to Liberation Serif (or DejaVu Serif),
    ''' everything else (Microsoft Sans Serif, Arial, ...) to Liberation Sans (or DejaVu Sans).
    ''' </summary>
    Friend Class FuentesDelSistema
        Implements IFontResolver

        Private Shared registrado As Boolean
        Private Shared archivos As Dictionary(Of String, String)

        Friend Shared Sub Registrar()
            If registrado Then Return
            registrado = True
            If GlobalFontSettings.FontResolver Is Nothing Then GlobalFontSettings.FontResolver = New FuentesDelSistema()
        End Sub

        Public Function ResolveTypeface(ByVal familyName As String, ByVal bold As Boolean, ByVal italic As Boolean) As FontResolverInfo Implements IFontResolver.ResolveTypeface
            Dim f As String = familyName.ToLowerInvariant()
            Dim tipo As String = "Sans"
            If f.Contains("courier") OrElse f.Contains("mono") OrElse f.Contains("console") Then
                tipo = "Mono"
            ElseIf f.Contains("times") OrElse f.Contains("roman") OrElse (f.Contains("serif") AndAlso Not f.Contains("sans")) Then
                tipo = "Serif"
            End If
            Return New FontResolverInfo(tipo & "-" & If(bold, "Bold", "") & If(italic, "Italic", ""))
        End Function

        Public Function GetFont(ByVal faceName As String) As Byte() Implements IFontResolver.GetFont
            Dim tipo As String = faceName.Split("-"c)(0)
            Dim estilo As String = faceName.Substring(tipo.Length + 1)
            Dim dv As String = If(tipo = "Mono", "DejaVuSansMono", If(tipo = "Serif", "DejaVuSerif", "DejaVuSans"))
            Dim dvEstilo As String = If(tipo = "Serif", estilo, estilo.Replace("Italic", "Oblique"))
            Dim candidatos() As String = {
                "Liberation" & tipo & "-" & If(estilo = "", "Regular", estilo) & ".ttf",
                dv & If(estilo = "", "", "-" & dvEstilo) & ".ttf",
                "Liberation" & tipo & "-Regular.ttf", dv & ".ttf", "LiberationSans-Regular.ttf", "DejaVuSans.ttf"}
            Dim lista As Dictionary(Of String, String) = Instaladas()
            For Each c As String In candidatos
                If lista.ContainsKey(c.ToLowerInvariant()) Then Return File.ReadAllBytes(lista(c.ToLowerInvariant()))
            Next
            For Each a As String In lista.Values
                Return File.ReadAllBytes(a)
            Next
            Throw New FileNotFoundException("No hay fuentes TrueType instaladas (fonts-liberation o fonts-dejavu).")
        End Function

        Private Shared Function Instaladas() As Dictionary(Of String, String)
            If archivos IsNot Nothing Then Return archivos
            archivos = New Dictionary(Of String, String)
            Dim raices As New List(Of String) From {"/usr/share/fonts", "/usr/local/share/fonts",
                Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), ".fonts"),
                Environment.GetFolderPath(Environment.SpecialFolder.Fonts)}
            For Each r As String In raices
                If r = "" OrElse Not Directory.Exists(r) Then Continue For
                For Each a As String In Directory.GetFiles(r, "*.ttf", SearchOption.AllDirectories)
                    Dim n As String = Path.GetFileName(a).ToLowerInvariant()
                    If Not archivos.ContainsKey(n) Then archivos.Add(n, a)
                Next
            Next
            Return archivos
        End Function
    End Class

End Namespace
