Imports Infragistics.Win.UltraWinGrid
Imports System.IO

Partial Public Class Formas480
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the output folder under My Documents as Dratavio-SPPR-Export, then FilesDef.UC(0),
    ''' then the year, creating each level only if it is missing. It copies the template chosen by
    ''' Flag into that folder and opens the copy in a hidden Excel. For each grid row it gathers the
    ''' totals and calls the exporter for that form. It then writes two values on worksheet 2 and
    ''' saves. Every exit after Excel may have started goes through Finish, so Excel is closed even
    ''' after a cancel or an error.
    ''' </summary>
    Private Sub ExcelExport4806Process22()                          'VERIFICA SI EL ARCHIVO EXISTE Y LO ABRE
        Dim Z As String = ""                                        'Crear Carpeta si no existe
        Dim DratavioDir As String = Path.Combine(Variables.AppDir, "DratavioFiles")
        Dim VolDir As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        Variables.Udir = Path.Combine(VolDir, "Dratavio-SPPR-Export")
        If Not Directory.Exists(Variables.Udir) Then
            Directory.CreateDirectory(Variables.Udir)
        End If
        Variables.Udir = Path.Combine(Variables.Udir, FilesDef.UC(0))
        If Not Directory.Exists(Variables.Udir) Then
            Directory.CreateDirectory(Variables.Udir)
        End If
        Variables.Udir = Path.Combine(Variables.Udir, Variables.AnoInUse.ToString())
        If Not Directory.Exists(Variables.Udir) Then
            Directory.CreateDirectory(Variables.Udir)
        End If
        ' Flag picks one form: 1 is 480.6A, 2 is 480.6B, 3 is 480.6C and 4 is 480.6SP. For
        ' example, Flag = 2 gives F4806B-<UC(0)>-22.xlsx built from F4806B-Template-22.xlsx. Any
        ' other Flag leaves Z empty, so the template check below fails.
        If Variables.Flag = 1 Then
            v = Path.Combine(Variables.Udir, "F4806A-" & FilesDef.UC(0) & "-22.xlsx")
            Z = Path.Combine(DratavioDir, "F4806A-Template-22.xlsx")
        End If

        If Variables.Flag = 2 Then
            v = Path.Combine(Variables.Udir, "F4806B-" & FilesDef.UC(0) & "-22.xlsx")
            Z = Path.Combine(DratavioDir, "F4806B-Template-22.xlsx")
        End If

        If Variables.Flag = 3 Then
            v = Path.Combine(Variables.Udir, "F4806C-" & FilesDef.UC(0) & "-22.xlsx")
            Z = Path.Combine(DratavioDir, "F4806C-Template-22.xlsx")
        End If

        If Variables.Flag = 4 Then
            v = Path.Combine(Variables.Udir, "F4806SP-" & FilesDef.UC(0) & "-22.xlsx")
            Z = Path.Combine(DratavioDir, "F4806SP-Template-22.xlsx")
        End If

        Variables.i3 = 16
        ' Returns before Excel is started, so no cleanup is needed on this path.
        If Not File.Exists(Z) Then
            MsgBox("NO EXISTE TEMPLATE:" & ControlChars.NewLine & Z, vbCritical, Nothing)
            Exit Sub
        End If
        ' The probe opens the existing file with an exclusive read/write lock. If another process
        ' such as Excel already holds it, the open throws, and the user is told before Finish.
        ' Otherwise the user chooses: answer 0 abandons, and 1 deletes the old file.
        If File.Exists(v) Then
            Try
                Dim nAlumFnro As Short
                nAlumFnro = FreeFile()
                FileOpen(nAlumFnro, v, OpenMode.Binary, OpenAccess.ReadWrite, OpenShare.LockReadWrite)
                FileClose(nAlumFnro)
            Catch
                Variables.MsgId = "F480FileAbiertoEnExcel"
                ErrMsgDialog.ShowDialog()
                GoTo Finish
            End Try
            Variables.MsgId = "F480FileExiste"
            ErrMsgDialog.ShowDialog()
            If Variables.answer = 0 Then
                GoTo Finish
            ElseIf Variables.answer = 1 Then
                File.Delete(v)
            End If
        End If

        ' The overwrite flag lets the copy replace an existing file even when the dialog returned
        ' something other than 0 or 1.
        File.Copy(Z, v, True)

        Try
            oExcel = CreateObject("Excel.Application")
            oExcel.Visible = False
            oExcel.DisplayAlerts = False
            oBook = oExcel.Workbooks.Open(v)
            ' The per-row exporters run while oSheet points at worksheet 3. Worksheet 2 is
            ' selected only after the loop ends.
            oSheet = oBook.Worksheets(3)
        Catch ex As Exception
            MsgBox("ERROR AL ABRIR EXCEL:" & ControlChars.NewLine & ex.Message, vbCritical, Nothing)
            GoTo Finish
        End Try
        Panel19.Visible = True
        Panel19.BringToFront()
        ' Only the path shown to the user changes: the My Documents prefix becomes "\Documents". v
        ' keeps the real path.
        Variables.FileToSave = v.Replace(VolDir, "\Documents")
        Application.DoEvents()
        ' DoEvents lets a cancel raised from the UI set flagi. Jumping to Finish still closes the
        ' workbook without saving.
        If Variables.flagi Then
            GoTo Finish
        End If
        ' All four accumulators start at zero. Per-row totals and retentions are cleared again at
        ' the end of each pass, so no amount carries over from one supplier to the next.
        Variables.ClearTotales()
        Variables.ClearRetencion()
        Variables.ClearGTotal()
        Variables.ClearGRetencion()
        Try
        For i7 = 0 To ug9.Rows.Count - 1
            Application.DoEvents()
            If Variables.flagi Then
                GoTo Finish
            End If
            CodigoEnUso = ug9.Rows(i7).Cells(0).Value

            GetDevengado480618()
            GetDatosSubContratados()
            lbEmpMostrar.Text = Variables.ib
            Refresh()

            ' Only a positive sum of the form's fields produces an entry, so a supplier whose
            ' amounts total zero or less is skipped.
            If Variables.Flag = 1 Then
                Variables.valcal = Variables.TComision + Variables.TEnergiaEle + Variables.TAguaAlcant + Variables.TEducProfOf + Variables.TRenta + Variables.TInt102304 + Variables.TInt102305 + Variables.TOtrosInter + Variables.TDiv + Variables.TDiv1112 + Variables.TConDeuda + Variables.TRegal + Variables.THerramient + Variables.TCuotasCole + Variables.TMantAsocCo + Variables.TOtrPag + Variables.TRedBruto
                If Variables.valcal > 0 Then
                    Variables.answer = 0
                    ExcelExport4806A22()
                End If
            End If

            If Variables.Flag = 2 Then
                Variables.valcal = Variables.TPagInd + Variables.TDiviSuj15p + Variables.TDivPrefe6B + Variables.TRemEqDep + Variables.TInt102304 + Variables.TInt102305 + Variables.TDivL8 + Variables.TDivLey1417 + Variables.TOtrPag
                If Variables.valcal > 0 Then
                    Variables.answer = 0
                    ExcelExport4806B22()
                End If
            End If

            If Variables.Flag = 3 Then
                Variables.valcal = Variables.TSalJor + Variables.TContrIndep + Variables.TRemEqDep + Variables.TVenProp + Variables.TDiv106211 + Variables.TDiv106208 + Variables.TDivPrefe6C + Variables.TRegal + Variables.TRegal135 + Variables.TInt102304 + Variables.TRenta + Variables.TEspec + Variables.TNoSujaReta + Variables.TNoSujaRetb
                If Variables.valcal > 0 Then
                    Variables.answer = 0
                    ExcelExport4806C22()
                End If
            End If

            If Variables.Flag = 4 Then
                Variables.valcal = Variables.TSPrest + Variables.TSPrestC
                If Variables.valcal > 0 Then
                    Variables.answer = 0
                    ExcelExport4806SP22()
                End If
            End If

            Variables.ClearTotales()
            Variables.ClearRetencion()
        Next
        ' The leading apostrophe makes Excel store the value as text, which keeps any leading
        ' zeros. Form B writes to column E and the other forms write to column I, in rows 15 and
        ' 17.
        oSheet = oBook.Worksheets(2)
        If Variables.Flag = 1 Then
            oSheet.Range("I" & 15).Value = "'" & FilesDef.UC(15)
            oSheet.Range("I" & 17).Value = "'" & FilesDef.UC(14)
        End If

        If Variables.Flag = 2 Then
            oSheet.Range("E" & 15).Value = "'" & FilesDef.UC(15)
            oSheet.Range("E" & 17).Value = "'" & FilesDef.UC(14)
        End If

        If Variables.Flag = 3 Then
            oSheet.Range("I" & 15).Value = "'" & FilesDef.UC(15)
            oSheet.Range("I" & 17).Value = "'" & FilesDef.UC(14)
        End If

        If Variables.Flag = 4 Then
            oSheet.Range("I" & 15).Value = "'" & FilesDef.UC(15)
            oSheet.Range("I" & 17).Value = "'" & FilesDef.UC(14)
        End If

        ' The success message appears only on this path. The Finish block then closes the workbook
        ' without saving again.
        oBook.Save()
        Panel19.Visible = False
        Variables.MsgId = "F480ArcSalvadoA"
        ErrMsgDialog.ShowDialog()
        Catch ex As Exception
            MsgBox("ERROR AL EXPORTAR A EXCEL:" & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            GoTo Finish
        End Try
Finish:
        Panel19.Visible = False

        ' Errors are swallowed so that a workbook or Excel that is already closed does not stop
        ' cleanup.
        Try
            If oBook IsNot Nothing Then
                oBook.Close(False)
            End If
            If oExcel IsNot Nothing Then
                oExcel.Quit()
            End If
        Catch
            'No hacer nada si ya estaba cerrado
        End Try
        oSheet = Nothing
        oBook = Nothing
        oExcel = Nothing
        ' Collecting and waiting for finalizers lets the runtime release the COM wrappers, so the
        ' hidden Excel process can exit.
        GC.Collect()
        GC.WaitForPendingFinalizers()

    End Sub

#Region "Lista de Errores"
    ''' <summary>
    ''' Prints each ListBox4 item on its own line of a PDF built on the DratavioEspDc.spsc template.
    ''' It stops with a message if that file is missing. Lines start at Y 50 and step 12. A new page
    ''' starts when i5 reaches 76; i5 is reset to 0 here and after each break.
    ''' </summary>
    Public Sub F480ListadoErrores()
        Variables.usepage = "ListadoW2Errores"
        Variables.FileToOpen = Variables.AppDir & "DratavioEspDc.spsc"
        If Not File.Exists(Variables.FileToOpen) Then
            Variables.MsgId = "FaltaArchivoPDF"
            ErrMsgDialog.ShowDialog()
            Exit Sub
        End If
        Variables.f = "LISTADO DE ERRORES PARA EXPORTAR 480.x DEL " & Variables.AnoInUse
        ' FPrt is normally False at this point, left so by the end of the previous run, so the
        ' first page initialises a fresh PDF.
        F480ListadoErroresSetPagina()
        With Imprimir
            Variables.cuy = 50
            Variables.cux = 20
            cy1 = 12
            Variables.i5 = 0
            Variables.FPrt = True

            For i1 As Integer = 0 To ListBox4.Items.Count - 1
                Variables.b = ListBox4.Items(i1).ToString
                .PrintText()
                Variables.cuy = Variables.cuy + cy1
                If Variables.i5 = 76 Then
                    F480ListadoErroresSetPagina()
                    Variables.cuy = 50
                    Variables.i5 = 0
                End If
            Next
            .PrintNow()
            ' Resetting FPrt makes the next run initialise a new document instead of appending
            ' pages to the old one.
            Variables.FPrt = False
        End With
    End Sub

    ''' <summary>
    ''' The first page comes from InitializePDFControl. Later pages append page 1 of the template
    ''' file and move CurrentPageNo onto it before the heading is drawn.
    ''' </summary>
    Private Sub F480ListadoErroresSetPagina()
        With Imprimir
            If Variables.FPrt Then
                .PdfPrinter.Document.AppendPagesFrom(Variables.FileToOpen, 1)
                .PdfPrinter.Document.CurrentPageNo += 1
                PrintHeadingListado()
            Else
                .InitializePDFControl()             'Inicializa el PDF
                PrintHeadingListado()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Draws three lines centred on X 210, at Y 10, 20 and 30, then a rule of underscores from X 5
    ''' at Y 34. It sets FPrt, so every later page setup in the error listing appends instead of
    ''' initialising.
    ''' </summary>
    Private Sub PrintHeadingListado()
        Variables.PTy = 1
        Variables.MargL = 0
        Variables.MargR = 0
        Variables.MargT = 0
        Variables.MargB = 0

        With Imprimir
            Variables.cux = 210
            Variables.cuy = 10

            Variables.b = FilesDef.UC(0)
            .PrintAlignCenter2()
            Variables.cuy = Variables.cuy + 10

            Variables.b = Variables.f
            .PrintAlignCenter2()
            Variables.cuy = Variables.cuy + 10

            Variables.b = SSFormatP(FilesDef.UC(6))
            .PrintAlignCenter2()

            Variables.cuy = Variables.cuy + 4

            Variables.cux = 5
            Variables.b = New String("_"c, 120)
            .PrintText()

            Variables.FPrt = True
            Variables.valz = 12
        End With
    End Sub

#End Region

    ''' <summary>
    ''' Prints the listing of filed forms. The loop mirrors the export loop: it gathers each row's
    ''' totals, prints the entry, adds it to the grand totals and breaks pages. It ends with the
    ''' form's totals block and PrintNowFoxit. A cancel, or answer 255, ends it early without
    ''' printing the document.
    ''' </summary>
    Public Sub F4806PrintListado22()
        Application.DoEvents()
        If Variables.flagi Then
            Exit Sub
        End If

        If Variables.answer = 255 Then
            Exit Sub
        End If

        Variables.Flag1 = 0
        Variables.usepage = "List4806"
        If Variables.Flag = 1 Then Variables.Word = "Listado de 480.6A Año " & Variables.AnoInUse
        If Variables.Flag = 2 Then Variables.Word = "Listado de 480.6B Año " & Variables.AnoInUse
        If Variables.Flag = 3 Then Variables.Word = "Listado de 480.6C Año " & Variables.AnoInUse
        If Variables.Flag = 4 Then Variables.Word = "Listado de 480.6SP Año " & Variables.AnoInUse

        ' Whole division, so the steps of all rows stay within 0 to 100. For example, 4 rows give
        ' 25 per printed 480.6A entry, and more than 100 rows give 0.
        If ug9.Rows.Count > 0 Then Variables.valx = 100 \ ug9.Rows.Count 'Para mostrar progreso de todos los pagos
        If ug9.Rows.Count = 0 Then Variables.valx = 35      'Un poco mas de progreso porque no hay pagos
        Variables.valy = 0                                  'Inicializa contador de pagos
        Variables.ClearTotales()
        Variables.ClearRetencion()
        Variables.ClearGTotal()
        Variables.ClearGRetencion()

        If Variables.Flag = 1 Then Variables.f = "480.6A"
        If Variables.Flag = 2 Then Variables.f = "480.6B"
        If Variables.Flag = 3 Then Variables.f = "480.6C"
        If Variables.Flag = 4 Then Variables.f = "480.6SP"

        ' Pan = False with page 1 makes the first heading call initialise the Foxit document
        ' instead of appending a page.
        Pan = False
        Variables.PagNum = 1
        PrintHeading2022Listado480()
        ' Entries start at Y 65, just below the heading rule drawn at Y 48.
        cy1 = 9
        cy2 = 65
        ' These are column X positions stored in Variables for the per-form entry printers.
        Variables.cu1 = 20
        Variables.cu2 = 100
        Variables.cu3 = 230
        Variables.cu4 = 300
        Variables.cu5 = 410
        Variables.cu6 = 480
        CCopias = 0
        For i7 = 0 To ug9.Rows.Count - 1
            Application.DoEvents()
            If Variables.flagi Then
                Exit Sub
            End If

            CodigoEnUso = ug9.Rows(i7).Cells(0).Value

            GetDevengado480618()
            GetDatosSubContratados()

            If Variables.Flag = 1 Then
                Variables.valcal = Variables.TComision + Variables.TRenta + Variables.TInt102304 + Variables.TInt102305 + Variables.TDiv + Variables.TDiv1112 + Variables.TConDeuda + Variables.TRegal + Variables.TEnergiaEle + Variables.TAguaAlcant + Variables.TCuotasCole + Variables.TEducProfOf + Variables.TMantAsocCo + Variables.TOtrPag + Variables.TRedBruto + Variables.TOtrosInter + Variables.THerramient
                If Variables.valcal > 0 Then
                    F480Ano2022PrintListado4806A()
                    SumarGTotales4806()
                    ' The row-index test stops a blank page being added when the full page was
                    ' filled by the last row. For example, with 7 rows and Flag 1, the seventh
                    ' entry is also the last row, so no new page is made.
                    If CCopias = 7 And i7 < ug9.Rows.Count - 1 Then
                        Variables.PagNum = Variables.PagNum + 1
                        Pan = True
                        PrintHeading2022Listado480()
                        CCopias = 0
                        cy2 = 65                                                'Actualiza la segunda coordenada Y
                    End If
                End If
            End If

            If Variables.Flag = 2 Then
                Variables.valcal = Variables.TPagInd + Variables.TDiviSuj15p + Variables.TDivPrefe6B + Variables.TRemEqDep + Variables.TInt102304 + Variables.TInt102305 + Variables.TDivL8 + Variables.TDivLey1417 + Variables.TOtrPag
                If Variables.valcal > 0 Then
                    F480Ano2022PrintListado4806B()
                    SumarGTotales4806()
                    If CCopias = 6 And i7 < ug9.Rows.Count - 1 Then           '6 copias por hoja 33+165*6 <= 1155
                        Variables.PagNum = Variables.PagNum + 1
                        Pan = True
                        PrintHeading2022Listado480()
                        CCopias = 0
                        cy2 = 65                                                'Actualiza la segunda coordenada Y
                    End If
                End If
            End If

            If Variables.Flag = 3 Then
                Variables.valcal = Variables.TSalJor + Variables.TContrIndep + Variables.TRemEqDep + Variables.TVenProp + Variables.TDiv106211 + Variables.TDiv106208 + Variables.TDivPrefe6C + Variables.TRegal + Variables.TRegal135 + Variables.TInt102304 + Variables.TRenta + Variables.TEspec + Variables.TNoSujaReta + Variables.TNoSujaRetb
                If Variables.valcal > 0 Then
                    F480Ano2022PrintListado4806C()
                    SumarGTotales4806()
                    If CCopias = 6 And i7 < ug9.Rows.Count - 1 Then           '6 copias por hoja 33+165*6 <= 1155
                        Variables.PagNum = Variables.PagNum + 1
                        Pan = True
                        PrintHeading2022Listado480()
                        CCopias = 0
                        cy2 = 65                                                'Actualiza la segunda coordenada Y
                    End If
                End If
            End If

            If Variables.Flag = 4 Then
                Variables.valcal = Variables.TSPrest + Variables.TSPrestC
                If Variables.valcal > 0 Then
                    F480Ano2022PrintListado4806SP()
                    SumarGTotales4806()
                    If CCopias = 6 And i7 < ug9.Rows.Count - 1 Then           '6 copias por hoja 33+165*6 <= 1155
                        Variables.PagNum = Variables.PagNum + 1
                        Pan = True
                        PrintHeading2022Listado480()
                        CCopias = 0
                        cy2 = 65                                                'Actualiza la segunda coordenada Y
                    End If
                End If
            End If

            Variables.ClearTotales()
            Variables.ClearRetencion()
        Next
        ' The totals block prints on whatever page is current after the last entry.
        If Variables.Flag = 1 Then F480PrintListado4806ATotal22()
        If Variables.Flag = 2 Then F480PrintListado4806BTotal22()
        If Variables.Flag = 3 Then F480PrintListado4806CTotal22()
        If Variables.Flag = 4 Then F480PrintListado4806SPTotal22()
        Imprimir.PrintNowFoxit()
    End Sub

#Region "Subs y Funciones de Impresion General"
    ''' <summary>
    ''' The first call (Pan False) unzips NoBorrar.pdf from ImpEsp.dll, makes sure the print folder
    ''' exists and points FileToSave there. It then sets page size and zero margins and initialises
    ''' the Foxit control. Later calls skip straight to Nextone and append page 1 of the same file.
    ''' Every page then gets the same heading.
    ''' </summary>
    Public Sub PrintHeading2022Listado480()
        Dim DratavioPrDir As String
        If Pan Then GoTo Nextone
        Variables.FileToOpen = "NoBorrar.pdf"
        FilesDef.UnzipFile(Variables.AppDir & "DratavioFiles\ImpEsp.dll", Variables.FileToOpen)
        DratavioPrDir = FilesDef.GetDratavioPrFolder()        'Chequea nombre de directorio
        If Not Directory.Exists(DratavioPrDir) Then      'Solo lo crea si no existe
            Directory.CreateDirectory(DratavioPrDir)
        End If
        Variables.FileToSave = Path.Combine(DratavioPrDir, Variables.FileToOpen)

        ' An answer of 255 at this point is consumed: it is reset to 0 and the heading is skipped.
        If Variables.answer = 255 Then
            Variables.answer = 0
            Exit Sub
        End If

        Variables.PRe = True                    'Preparar Archivo
        Variables.PTy = 1                       'Tamaño
        Variables.MargL = 0                     'Marg.Izquierdo
        Variables.MargR = 0                     'Marg.Derecho
        Variables.MargT = 0                     'Marg.Superior
        Variables.MargB = 0                     'Marg.Inferior

Nextone:
        With Imprimir
            If Not Pan Then
                .InitializePDFControlFoxit()             'Inicializa el PDF
            Else
                .PdfPrinter.Document.AppendPagesFrom(Variables.FileToSave, 1)
                .PdfPrinter.Document.CurrentPageNo += 1
            End If

            PrintHeadingListados480()              'Encabezado del Reporte
        End With
    End Sub

    ''' <summary>
    ''' Prints the company name, title and year centred on X 240 at Y 20, 32 and 44. The page number
    ''' goes at X 550 on the same Y as the year. The underscore rule at Y 48 sits above the first
    ''' entry at 65.
    ''' </summary>
    Public Sub PrintHeadingListados480()
        With Imprimir
            Variables.cux = 240
            Variables.b = FilesDef.UC(0)
            Variables.cuy = 20
            .PrintAlignCenter2()                    'Nombre de la empresa

            Variables.b = "Listado de Formas " & Variables.f & " radicadas electrónicamente"
            Variables.cuy = 32
            .PrintAlignCenter2()

            Variables.b = "Para el Año: " & Variables.AnoInUse
            Variables.cuy = 44
            .PrintAlignCenter2()

            Variables.b = "Página " & Variables.PagNum
            Variables.cux = 550
            .PrintText()                            'Paginas

            Variables.b = New String("_"c, 116)
            Variables.cux = 16
            Variables.cuy = 48

            .PrintText2()
        End With
    End Sub
#End Region

#Region "Impresión Forma 480.6A año 2022"

    ''' <summary>
    ''' Prints the captions and amounts for the current supplier. It then sets cy2 three line steps
    ''' below the last Y used: for example, cuy 200 with cy1 9 gives 227. It also advances the page
    ''' counter that the caller checks for page breaks.
    ''' </summary>
    Private Sub F480Ano2022PrintListado4806A()
        F480Ano2022PrintTitulosCuentas4806A()
        F480Ano2022PrintCantidades4806A()

        cy2 = Variables.cuy + cy1 + cy1 + cy1
        CCopias += 1                                            'Actualiza Contador de copias por hoja
        ' Each printed entry moves Imprimir's progress bar by the step computed in
        ' F4806PrintListado22.
        Imprimir.ProgressBar1.Value = Imprimir.ProgressBar1.Value + Variables.valx
    End Sub

#End Region

End Class
