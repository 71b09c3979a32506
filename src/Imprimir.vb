Imports System.IO
Imports MySqlConnector

''' <summary>
''' The print window. ShowDialog offers "Vista previa" (answer 121), "Imprimir" (131) or
''' "Cancelar" (111). For the FormToPrint values whose report nothing else starts, the chosen
''' button runs the PrintForms / Formas480 / PagoDirecto routine that draws it; for the others the
''' caller reads answer and draws after the dialog closes.
''' The drawing members take no arguments: the text is in b (valor1 where the caller set that
''' instead), the place in cux/cuy in hundredths of an inch (points in the Foxit variant) from the
''' top left of the page, the font's size (FontDef's) in the same unit. There is no printer:
''' PrintNow and the other finishing members write the document as a PDF file in AppDir\Impresos,
''' named by the report routine and the time.
''' </summary>
Public Class Imprimir
    Public CancelPrintNow As Boolean
    Public CkModo As Integer
    Public CkLoteInicio As Integer
    Public CkLoteCantidad As Integer
    Public CkDirecto As Boolean

    ' Amounts are right-aligned in a column this wide (hundredths of an inch) starting at cux.
    Const AnchoColumna As Integer = 80

    Private escogido As Boolean
    Private ReadOnly fuentes As New Dictionary(Of String, Font)

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub Imprimir_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Not Visible Then Exit Sub
        escogido = False
        Label1.Text = valor
        CancelPrintNow = False
        ub12.Visible = False
        ProgressBar3.Visible = False
        ProgressBar1.Value = 0
        ck1.Visible = (FormToPrint = "PrintCks" OrElse FormToPrint = "PrintComprobantes")
    End Sub

    Private Sub ub1_Click(sender As Object, e As EventArgs) Handles ub1.Click
        Escoger(121)
    End Sub

    Private Sub ub2_Click(sender As Object, e As EventArgs) Handles ub2.Click
        Escoger(131)
    End Sub

    Private Sub ub3_Click(sender As Object, e As EventArgs) Handles ub3.Click
        Close()
    End Sub

    Private Sub ub12_Click(sender As Object, e As EventArgs) Handles ub12.Click
        CancelPrintNow = True
    End Sub

    Private Sub Imprimir_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Not escogido Then answer = 111
    End Sub

    ''' <summary>
    ''' Sets answer to the choice and, for the reports the form itself starts, runs the routine.
    ''' </summary>
    Private Sub Escoger(ByVal codigo As Byte)
        answer = codigo
        escogido = True
        ub1.Enabled = False : ub2.Enabled = False : ub3.Enabled = False
        Try
            Select Case FormToPrint
                Case "PrintCksOne"
                    PrintForms.PrintCkOneTime()
                Case "PrintCks"
                    ' Mode 1 (preview) leaves the last printed check number as it was.
                    CkModo = If(codigo = 121, 1, 2)
                    PrintForms.PrintCkLive()
                Case "PrintComprobantes"
                    CkModo = If(codigo = 121, 1, 2)
                    PrintForms.PrintComprobanteLive()
                Case "PrintPruebaCk"
                    PruebaDeDiseno("SELECT * FROM ckconf", "ck")
                Case "PrintPruebaCompro"
                    PruebaDeDiseno("SELECT * FROM comprobanteconf", "com")
                Case "PrintRetMensuales"
                    PrintForms.PrintRetencionMensual()
                Case "PrintTotMensuales"
                    PrintForms.PrintTotalesMensualesUnaLinea()
                Case "PrintTotMensualesDep"
                    PrintForms.PrintTotalesMensualesPorDep()
                Case "PrintDedMensuales"
                    PrintForms.PrintDeduccionMensual()
                Case "PrintList4806x19"
                    Formas480.F4806PrintListado22()
                Case "PrintListado480Errores"
                    Formas480.F480ListadoErrores()
                Case "PrintEmpPreNotes"
                    PagoDirecto.PrintContratadosPreNotes()
            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ub1.Enabled = True : ub2.Enabled = True : ub3.Enabled = True
        ub12.Visible = False
        ProgressBar3.Visible = False
        Close()
    End Sub

    ''' <summary>
    ''' Test page of the check or voucher layout: every configured field's caption, with the sample
    ''' text ChangeComprPreview gives it, at its place on the template page.
    ''' </summary>
    Private Sub PruebaDeDiseno(ByVal sql As String, ByVal pre As String)
        FileToOpen = AppDir & "DratavioFiles\DratavioEspDC.spsc"
        If Not File.Exists(FileToOpen) Then
            MsgId = "FaltaArchivoPDF"
            ErrMsgDialog.ShowDialog()
            Exit Sub
        End If
        Dim tabla As New DataTable
        Using con As New MySqlConnection(GetMariaConString)
            con.Open()
            Using ad As New MySqlDataAdapter(sql, con)
                ad.Fill(tabla)
            End Using
        End Using
        If tabla.Rows.Count = 0 Then
            If pre = "ck" Then MsgId = "CkConfNotDone" Else MsgId = "DebeConfComp"
            ErrMsgDialog.ShowDialog()
            Exit Sub
        End If
        ' Like PrintCkLive: a first "pos@" row puts the check in one third of the page and the two
        ' stubs in the others.
        Dim desplaza() As Integer = {0, 0, 0, 0}
        If pre = "ck" AndAlso tabla.Rows(0)("ckNomCampo").ToString = "pos@" Then
            Select Case tabla.Rows(0)("ckTPos").ToString
                Case "1" : desplaza = {0, 10, 260, 520}
                Case "2" : desplaza = {0, 260, 10, 520}
                Case "3" : desplaza = {0, 520, 260, 10}
            End Select
        End If
        InitializePDFControl()
        For Each r As DataRow In tabla.Rows
            Dim campo As String = r(pre & "NomCampo").ToString
            If campo = "" OrElse campo = "pos@" Then Continue For
            Dim seccion As Integer = 0
            If pre = "ck" AndAlso Not IsDBNull(r("ckDondeVa")) Then seccion = CInt(r("ckDondeVa"))
            If seccion < 0 OrElse seccion > 3 Then Continue For
            valor1 = campo
            PrintForms.ChangeComprPreview()
            cux = CInt(Val(r(pre & "LPos").ToString))
            cuy = CInt(Val(r(pre & "TPos").ToString)) + desplaza(seccion)
            Dibujar(valor1, 0)
        Next
        PrintNow()
    End Sub

#Region "Documento"
    ''' <summary>Starts a new document from the template in FileToOpen (or FileToSave).</summary>
    Public Sub InitializePDFControl()
        PdfPrinter.LoadDocument(Plantilla(FileToOpen, FileToSave))
    End Sub

    ''' <summary>
    ''' Starts a new document from the template unzipped to FileToSave (or FileToOpen). Its reports
    ''' are laid out in PDF points (Letter: landscape columns reach x 775 of 792, portrait ones 590
    ''' of 612), not in hundredths of an inch.
    ''' </summary>
    Public Sub InitializePDFControlFoxit()
        PdfPrinter.LoadDocument(Plantilla(FileToSave, FileToOpen))
        PdfPrinter.Document.PuntosPorUnidad = 1
    End Sub

    ' The first of the given paths that exists; a bare name is also looked for in AppDir and in the
    ' user's DratavioPr folder, where UnzipFile puts the templates.
    Private Function Plantilla(ByVal primero As String, ByVal segundo As String) As String
        Dim nombre As String = If(primero, "")
        nombre = nombre.Substring(nombre.LastIndexOfAny({"\"c, "/"c}) + 1)
        For Each c As String In {primero, segundo, AppDir & nombre}
            If Not String.IsNullOrEmpty(c) AndAlso File.Exists(c) Then Return c
        Next
        If nombre <> "" AndAlso Not String.IsNullOrWhiteSpace(Database.SessionUser) Then
            If File.Exists(Path.Combine(GetDratavioPrFolder(), nombre)) Then Return Path.Combine(GetDratavioPrFolder(), nombre)
        End If
        Return ""
    End Function

    <Runtime.CompilerServices.MethodImpl(Runtime.CompilerServices.MethodImplOptions.NoInlining)>
    Public Sub PrintNow()
        Terminar()
    End Sub

    <Runtime.CompilerServices.MethodImpl(Runtime.CompilerServices.MethodImplOptions.NoInlining)>
    Public Sub PrintNowFoxit()
        Terminar()
    End Sub

    <Runtime.CompilerServices.MethodImpl(Runtime.CompilerServices.MethodImplOptions.NoInlining)>
    Public Sub PrintNowEsp()
        Terminar()
    End Sub

    ''' <summary>Ends a check or voucher batch (CkDirecto makes no difference: both end as a file).</summary>
    <Runtime.CompilerServices.MethodImpl(Runtime.CompilerServices.MethodImplOptions.NoInlining)>
    Public Sub FinalizarCk()
        ub12.Visible = False
        Terminar()
    End Sub

    ' Writes the finished document to AppDir\Impresos\<report routine>_<time>.pdf (the layout test
    ' pages as <FormToPrint>_<time>.pdf) and closes it.
    <Runtime.CompilerServices.MethodImpl(Runtime.CompilerServices.MethodImplOptions.NoInlining)>
    Private Sub Terminar()
        Dim rutina As String = New StackFrame(2).GetMethod().Name
        If rutina = NameOf(PruebaDeDiseno) Then rutina = FormToPrint
        Dim carpeta As String = Path.Combine(AppDir, "Impresos")
        Directory.CreateDirectory(carpeta)
        Dim archivo As String = Path.Combine(carpeta, rutina & "_" & Now.ToString("yyyyMMdd_HHmmss_fff") & ".pdf")
        PdfPrinter.Print(archivo)
        PdfPrinter.CloseDocument()
    End Sub
#End Region

#Region "Dibujo"
    Public Sub PrintText()
        Dibujar(Texto(), 0)
    End Sub

    ''' <summary>Headings, totals labels and rules: bold.</summary>
    Public Sub PrintText2()
        Dibujar(Texto(), 0, FontStyle.Bold)
    End Sub

    ''' <summary>Detail lines in 8 points.</summary>
    Public Sub PrintText3()
        Dibujar(Texto(), 0, FontStyle.Regular, 8)
    End Sub

    Public Sub PrintAlignRight()
        Dibujar(Texto(), 1)
    End Sub

    Public Sub PrintAlignRightWithCero()
        Dibujar(Texto(), 1)
    End Sub

    Public Sub PrintAlignRightWithCeroFont8()
        Dibujar(Texto(), 1, FontStyle.Regular, 8)
    End Sub

    Public Sub PrintAlignCenter()
        Dibujar(Texto(), 2)
    End Sub

    ''' <summary>Page titles: bold, centred.</summary>
    Public Sub PrintAlignCenter2()
        Dibujar(Texto(), 2, FontStyle.Bold)
    End Sub

    ' The text is in whichever of b and valor1 the caller set last (headings put it in valor1).
    Private Function Texto() As String
        Return If(If(ValorUnoAlFinal, valor1, b), "")
    End Function

    ' alinear: 0 left at cux, 1 right edge at cux + AnchoColumna, 2 centred between cux and the
    ' same margin on the right (the page centre).
    Private Sub Dibujar(ByVal t As String, ByVal alinear As Integer, Optional ByVal estilo As FontStyle = FontStyle.Regular, Optional ByVal tamano As Single = 0)
        If t = "" Then Exit Sub
        Dim f As Font = Fuente(estilo, tamano)
        Dim doc As Gnostice.PDFOne.CstPDFDoc = PdfPrinter.Document
        Dim x As Double = cux
        If alinear = 1 Then x = cux + AnchoColumna - doc.MeasureText(t, f)
        If alinear = 2 Then x = (cux + doc.PageWidth - cux) / 2 - doc.MeasureText(t, f) / 2
        doc.DrawText(t, x, cuy, f)
    End Sub

    ' Checks and vouchers (and their test pages) print in the face chosen for them in FontDef; the
    ' reports' columns and dot leaders are laid out for a proportional face, so they print in
    ' Microsoft Sans Serif at FontDef's size.
    Private Function Fuente(ByVal estilo As FontStyle, ByVal tamano As Single) As Font
        Dim cheque As Boolean = FormToPrint Like "PrintCk*" OrElse FormToPrint Like "PrintPrueba*" OrElse FormToPrint = "PrintComprobantes"
        Dim nombre As String = If(FontDef Is Nothing OrElse Not cheque, "Microsoft Sans Serif", FontDef.Name)
        Dim puntos As Single = If(tamano > 0, tamano, If(FontDef Is Nothing, 8, FontDef.SizeInPoints))
        estilo = estilo Or If(FontDef Is Nothing, FontStyle.Regular, FontDef.Style)
        Dim clave As String = nombre & "|" & puntos & "|" & CInt(estilo)
        If Not fuentes.ContainsKey(clave) Then fuentes.Add(clave, New Font(nombre, puntos, estilo))
        Return fuentes(clave)
    End Function
#End Region

End Class
