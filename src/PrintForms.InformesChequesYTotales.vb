Partial Module PrintForms
    ''' <summary>
    ''' Module-level line step used by both routines to advance cuy; each routine assigns 18 to it
    ''' before printing, so neither relies on the other having run.
    ''' </summary>
    Public Sub PrintInformeChequesPagos()
        ' Precondition for both reports: the file at FileToOpen must exist, or an error dialog
        ' keyed by MsgId is shown and the routine returns before the PDF control is initialised.
        FileToOpen = AppDir + "DratavioFiles\DratavioEspLS.spsc"
        If Not System.IO.File.Exists(FileToOpen) Then
            MsgId = "FaltaArchivoPDF"
            ErrMsgDialog.ShowDialog()
            Return
        End If

        PTy = 1          'Tipo de Papel (1=A4, 2=Letter, 3=Legal, 4=Ejecutivo) 
        MargL = 0 : MargR = 0 : MargT = 0 : MargB = 0   'Margenes

        v = 18      'vertical spacing in points (15) + inter-line spacing (3)
        ' cuyt is the y where every page header starts, and yy is the threshold: once cuy passes
        ' 780 the next row goes on a new page. Because the test is cuy > yy, a row starting at
        ' exactly 780 still prints on the current page.
        Dim cuyt As Integer = 40
        Dim yy = 780
        Dim x1 = 20
        Dim x2 = 200
        Dim x3 = 280
        Dim x4 = 360
        Dim x5 = 440
        ' x1 to x8 are left edges of the header captions. x9 and x10 are the cux positions used
        ' with PrintAlignRight for the two amounts, and x11 places the page number.
        Dim x6 = 520
        Dim x7 = 620
        Dim x8 = 700
        Dim x9 = 575
        Dim x10 = 655
        Dim x11 = 730
        Dim pagina As Integer = 1
        With My.Forms.Imprimir
            .InitializePDFControl()
            ' Landscape is set right after InitializePDFControl and before any text is placed, so
            ' every page uses the same orientation.
            My.Forms.Imprimir.PdfPrinter.PrintOptions.DefaultPageSettings.Landscape = True
            My.Forms.Imprimir.ProgressBar1.Value = 10
            Try
                ' Pages are reached by setting CurrentPageNo, starting at 1 and incrementing it at
                ' each break.
                CType(My.Forms.Imprimir.PdfPrinter.Document, Gnostice.PDFOne.CstPDFDoc).CurrentPageNo = 1
                ' Header block: title, then company from UC(0), then timestamp and page number on
                ' one line because cuy is not advanced between them. With cuyt = 40 this gives y
                ' 40, 54 and 68, and column captions at 86.
                cuy = cuyt : cux = 20 : b = "INFORMES DE CHEQUES DE PAGOS" : .PrintText() : cuy += 14
                b = "Compañía: " + UC(0) : .PrintText() : cuy += 14
                b = "Fecha/Hora: " + Now.ToString("yyyy-MM-dd HH:mm")
                cux = 20 : .PrintText()
                b = "Página " & pagina : cux = x11 : .PrintText()
                cuy += 18
                ' y1 keeps the caption row's y so the rule and the first data row can be placed
                ' relative to it.
                Dim y1 As Integer = cuy                                        'Registro actual de .cuy en suma varios renglones 
                b = "Nombre" : cux = x1 : .PrintText()
                b = "Fecha" : cux = x2 : .PrintText()
                b = "Departamento" : cux = x3 : .PrintText()
                b = "Proyecto" : cux = x4 : .PrintText()
                b = "Categoria" : cux = x5 : .PrintText()
                b = "Ck Número" : cux = x6 : .PrintText()
                b = "Cant Neta" : cux = x7 : .PrintText()
                b = "Retención" : cux = x8 : .PrintText()
                ' The rule spans from the Nombre column to 60 points past the Retención caption:
                ' 700 + 60 − 20 = 740 points wide.
                Dim w7 As Integer = x8 + 60 - x1
                Dim y2 As Integer = y1 + 11
                ' A very thin filled rectangle 11 points below the captions serves as the
                ' underline. The brush is set back to black afterwards so the totals rectangles
                ' drawn later are black.
                CType(My.Forms.Imprimir.PdfPrinter.Document, Gnostice.PDFOne.CstPDFDoc).Brush = Brushes.LightSteelBlue
                CType(My.Forms.Imprimir.PdfPrinter.Document, Gnostice.PDFOne.CstPDFDoc).DrawRectangle(x1, y2, w7, 0.05, True, True)
                CType(My.Forms.Imprimir.PdfPrinter.Document, Gnostice.PDFOne.CstPDFDoc).Brush = Brushes.Black
                ' The first data row sits one line step below the captions, e.g. 86 + 18 = 104.
                cuy = y1 + v
                'Ingresar a la imprecion los datos
                For Each ugr As Infragistics.Win.UltraWinGrid.UltraGridRow In My.Forms.Informes.ug1.Rows
                    ' Group-by rows and the filter row are not data, so only ordinary rows are
                    ' printed.
                    If ugr.IsGroupByRow = True Then Continue For
                    If ugr.IsFilterRow Then Continue For
                    ' The break check runs before a row is printed. It repeats the whole header
                    ' block exactly as on page 1 and restarts rows below the new caption line.
                    If cuy > yy Then
                        pagina = pagina + 1
                        CType(My.Forms.Imprimir.PdfPrinter.Document, Gnostice.PDFOne.CstPDFDoc).CurrentPageNo += 1
                        cuy = cuyt : cux = 20 : b = "INFORMES DE CHEQUES DE PAGOS" : .PrintText() : cuy += 14
                        b = "Compañía: " + UC(0) : .PrintText() : cuy += 14
                        b = "Fecha/Hora: " + Now.ToString("yyyy-MM-dd HH:mm")
                        cux = 20 : .PrintText()
                        b = "Página " & pagina : cux = x11 : .PrintText()
                        cuy += 18
                        y1 = cuy                                        'Registro actual de .cuy en suma varios renglones 
                        b = "Nombre" : cux = x1 : .PrintText()
                        b = "Fecha" : cux = x2 : .PrintText()
                        b = "Departamento" : cux = x3 : .PrintText()
                        b = "Proyecto" : cux = x4 : .PrintText()
                        b = "Categoria" : cux = x5 : .PrintText()
                        b = "Ck Número" : cux = x6 : .PrintText()
                        b = "Cant Neta" : cux = x7 : .PrintText()
                        b = "Retención" : cux = x8 : .PrintText()
                        y2 = y1 + 11
                        CType(My.Forms.Imprimir.PdfPrinter.Document, Gnostice.PDFOne.CstPDFDoc).Brush = Brushes.LightSteelBlue
                        CType(My.Forms.Imprimir.PdfPrinter.Document, Gnostice.PDFOne.CstPDFDoc).DrawRectangle(x1, y2, w7, 0.05, True, True)
                        CType(My.Forms.Imprimir.PdfPrinter.Document, Gnostice.PDFOne.CstPDFDoc).Brush = Brushes.Black
                        cuy = y1 + v
                    End If
                    Dim fll As String = ugr.Cells("Nombre").Text
                    Dim Reg As String = ugr.Cells("Fecha").Text
                    Dim P2 As String = ugr.Cells("Departamento").Text
                    Dim P3 As String = ugr.Cells("Proyecto").Text
                    Dim P4 As String = ugr.Cells("Categoria").Text
                    Dim P5 As String = ugr.Cells("Ck Número").Text
                    ' Val reads only the leading numeric part of the text and yields 0 for empty
                    ' or non-numeric text, so the amount columns never throw here.
                    Dim P6 As Decimal = Val(ugr.Cells("Cant Neta").Text)
                    Dim P7 As Decimal = Val(ugr.Cells("Retención").Text)
                    b = fll : cux = x1 : .PrintText()
                    b = Reg : cux = x2 : .PrintText()
                    b = P2 : cux = x3 : .PrintText()
                    b = P3 : cux = x4 : .PrintText()
                    b = P4 : cux = x5 : .PrintText()
                    b = P5 : cux = x6 : .PrintText()
                    b = P6 : cux = x9 : .PrintAlignRight()
                    b = P7 : cux = x10 : .PrintAlignRight()
                    cuy += v
                Next
                ' One blank line separates the last row from the totals. If that pushes cuy past
                ' yy, the totals go on a fresh page with its own header.
                cuy += v
                If cuy > yy Then
                    pagina = pagina + 1
                    CType(My.Forms.Imprimir.PdfPrinter.Document, Gnostice.PDFOne.CstPDFDoc).CurrentPageNo += 1
                    cuy = cuyt : cux = 20 : b = "INFORMES DE CHEQUES DE PAGOS" : .PrintText() : cuy += 14
                    b = "Compañía: " + UC(0) : .PrintText() : cuy += 14
                    b = "Fecha/Hora: " + Now.ToString("yyyy-MM-dd HH:mm")
                    cux = 20 : .PrintText()
                    b = "Página " & pagina : cux = x11 : .PrintText()
                    cuy += 18
                    y1 = cuy                                        'Registro actual de .cuy en suma varios renglones 
                    b = "Nombre" : cux = x1 : .PrintText()
                    b = "Fecha" : cux = x2 : .PrintText()
                    b = "Departamento" : cux = x3 : .PrintText()
                    b = "Proyecto" : cux = x4 : .PrintText()
                    b = "Categoria" : cux = x5 : .PrintText()
                    b = "Ck Número" : cux = x6 : .PrintText()
                    b = "Cant Neta" : cux = x7 : .PrintText()
                    b = "Retención" : cux = x8 : .PrintText()
                    y2 = y1 + 11
                    CType(My.Forms.Imprimir.PdfPrinter.Document, Gnostice.PDFOne.CstPDFDoc).Brush = Brushes.LightSteelBlue
                    CType(My.Forms.Imprimir.PdfPrinter.Document, Gnostice.PDFOne.CstPDFDoc).DrawRectangle(x1, y2, w7, 0.05, True, True)
                    CType(My.Forms.Imprimir.PdfPrinter.Document, Gnostice.PDFOne.CstPDFDoc).Brush = Brushes.Black
                    cuy = y1 + v
                End If
                ' The printed totals are the values held in TSPrest and TSPrestC; P6 and P7 are
                ' never summed in this routine.
                b = "Totales:" : cux = x1 : .PrintText()
                b = TSPrest : cux = x9 : .PrintAlignRight()
                b = TSPrestC : cux = x10 : .PrintAlignRight()
                ' Each amount column's box has its right edge at its anchor + 80 and its width set
                ' by wcs or wco. For Cant Neta, x10a = 655 gives a box from 605 to 655; for
                ' Retención, x11a = 735 gives a box from 685 to 735.
                Dim wct As Integer = 80
                Dim wcs As Integer = 50
                Dim wco As Integer = 50
                Dim x10a As Integer = x9 + wct
                Dim x11a As Integer = x10 + wct
                ' Thin lines at cuy − 2 above and at cuy + 11 and cuy + 14 below draw a single
                ' rule over each total and a double rule under it.
                Dim yp As Integer = cuy - 2
                Dim y As Integer = cuy + 11
                Dim yn As Integer = cuy + 14
                With CType(My.Forms.Imprimir.PdfPrinter.Document, Gnostice.PDFOne.CstPDFDoc)
                    .DrawRectangle(x10a - wcs, yp, wcs, 0.4, True, True)
                    .DrawRectangle(x10a - wcs, y, wcs, 0.4, True, True)
                    .DrawRectangle(x10a - wcs, yn, wcs, 0.4, True, True)
                    .DrawRectangle(x11a - wco, yp, wco, 0.4, True, True)
                    .DrawRectangle(x11a - wco, y, wco, 0.4, True, True)
                    .DrawRectangle(x11a - wco, yn, wco, 0.4, True, True)
                End With
                My.Forms.Imprimir.ProgressBar1.Value = 100
                ' The document is output only after every page is drawn. The progress bar is shown
                ' full during output and reset afterwards.
                .PrintNow()
                My.Forms.Imprimir.ProgressBar1.Value = 0
            Catch ex As Exception
                ' Any exception while drawing or printing ends the report and shows only its
                ' message.
                MsgBox(ex.Message)
            End Try
        End With
    End Sub

    ''' <summary>
    ''' Unlike the checks report, this routine prints whichever band-0 columns of ug1 are visible,
    ''' spaced evenly across the page. It totals every numeric column except "Fecha Pago" and
    ''' "Contr".
    ''' </summary>
    Public Sub PrintInformeTotalesPorFechas()
        FileToOpen = AppDir + "DratavioFiles\DratavioEspLS.spsc"
        If Not System.IO.File.Exists(FileToOpen) Then
            MsgId = "FaltaArchivoPDF"
            ErrMsgDialog.ShowDialog()
            Return
        End If

        ' An empty grid is rejected with a message before any PDF work starts.
        If My.Forms.Informes.ug1.Rows.Count = 0 Then
            MsgBox("No hay datos para imprimir en este informe.")
            Return
        End If

        PTy = 1
        MargL = 0 : MargR = 0 : MargT = 0 : MargB = 0
        v = 18

        ' mm is the top y of each page, maxY the page-break threshold, mp the running page number
        ' and mn the x of the page number.
        Dim mm = 40                  'Start Y of each page
        Dim maxY = 780               'Max Y to print in each page
        Dim mp = 1                   'No. de Página inicial (empieza en 1)
        Dim mn = 730

        'Construir lista de columnas visibles
        Dim ugb = My.Forms.Informes.ug1.DisplayLayout.Bands(0)
        Dim cols As New List(Of Infragistics.Win.UltraWinGrid.UltraGridColumn)
        For Each col As Infragistics.Win.UltraWinGrid.UltraGridColumn In ugb.Columns
            If col.Hidden Then Continue For
            cols.Add(col)
        Next

        'Distribuir columnas en el ancho disponible (empieza en 20, termina en 780)
        Dim x1 = 20
        Dim wAvail = 760
        ' Width is split evenly using integer division, with a floor of 40. For example, 8 columns
        ' give 760 \ 8 = 95, while 20 columns give 38, which is raised to 40.
        Dim colW As Integer = wAvail \ cols.Count
        If colW < 40 Then colW = 40

        Dim colX(cols.Count - 1) As Integer
        For i = 0 To cols.Count - 1
            ' Each column's left edge is x1 + i × colW; with colW = 95, column 3 starts at 20 +
            ' 285 = 305.
            colX(i) = x1 + (i * colW)
        Next

        'Acumuladores de totales
        Dim totales(cols.Count - 1) As Decimal

        With My.Forms.Imprimir

            'Routine to Print the Column Headers
            .InitializePDFControl()
            My.Forms.Imprimir.PdfPrinter.PrintOptions.DefaultPageSettings.Landscape = True
            Try
                ' The header routine captures mp, cols and colX, so each call prints the current
                ' page number. It resets cuy to mm, and rows start two line steps lower, at 40 +
                ' 36 = 76. The "Contr" column gets a blank caption.
                Dim printHeader As Action = Sub()
                                                cuy = mm
                                                b = "Página " & mp : cux = mn : .PrintText()
                                                cuy += v
                                                For i = 0 To cols.Count - 1
                                                    cux = colX(i)
                                                    b = If(cols(i).Key = "Contr", "", cols(i).Header.Caption)
                                                    .PrintText()
                                                Next
                                                cuy += v
                                            End Sub

                ' Page 1's header is printed before the row loop, because the loop only prints a
                ' header when it breaks.
                printHeader.Invoke()

                'Routine to Print the Grid Rows
                For Each ugr As Infragistics.Win.UltraWinGrid.UltraGridRow In My.Forms.Informes.ug1.Rows

                    If ugr.IsGroupByRow Then Continue For
                    If ugr.IsFilterRow Then Continue For

                    'Check if going to be past end of current page
                    If cuy > maxY Then
                        ' This report starts new pages with AddPageBreak, whereas the checks
                        ' report sets CurrentPageNo.
                        mp += 1
                        CType(My.Forms.Imprimir.PdfPrinter.Document, Gnostice.PDFOne.CstPDFDoc).AddPageBreak()
                        printHeader.Invoke()
                    End If

                    'Print the row
                    For i = 0 To cols.Count - 1
                        Dim col = cols(i)
                        Dim key = col.Key
                        Dim txt As String = ""
                        ' A visible column with no matching cell in the row prints as empty text.
                        If ugr.Cells.Exists(key) Then txt = ugr.Cells(key).Text
                        ' Dates stay as grid text, left-aligned at the column's start, and are
                        ' never totaled.
                        If key = "Fecha Pago" Then
                            'Print as text (left aligned)
                            cux = colX(i)
                            b = txt
                            .PrintText()
                        Else
                            ' Every other column is placed 40 points left of its start, e.g. 305 −
                            ' 40 = 265.
                            cux = colX(i) - 40
                            Dim nm As Decimal
                            ' TryParse uses the current culture. Text that fails to parse is
                            ' printed as-is and adds nothing to the totals.
                            If Decimal.TryParse(txt, nm) Then
                                If key = "Contr" Then
                                    ' "Contr" is printed as a whole number, rounded to the nearest
                                    ' integer with halves going to the even value, and moved 60
                                    ' points right, e.g. 265 + 60 = 325. It is not totaled.
                                    b = Convert.ToInt32(nm)
                                    cux = cux + 60
                                    .PrintText()
                                Else
                                    'Print as number (right aligned)
                                    b = nm
                                    .PrintAlignRight()
                                    'Accumulate total
                                    totales(i) += nm
                                End If
                            Else
                                b = txt
                                .PrintText()
                            End If
                        End If
                    Next
                    cuy += v
                Next

                'Check totals space after grid rows
                cuy += v
                ' The same overflow rule as the rows decides whether the totals line moves to a
                ' new page with a fresh header.
                If cuy > maxY Then
                    mp += 1
                    CType(My.Forms.Imprimir.PdfPrinter.Document, Gnostice.PDFOne.CstPDFDoc).AddPageBreak()
                    printHeader.Invoke()
                End If

                'Print totals in separate row bottom of each column
                cux = x1
                ' The label shares x1 with the first column's start.
                b = "Totales:"
                .PrintText()
                For i = 0 To cols.Count - 1
                    Dim key = cols(i).Key
                    ' These two keys are skipped here as in the row loop. Any other column that
                    ' held only text still prints a total of 0.
                    If key = "Fecha Pago" OrElse key = "Contr" Then Continue For
                    cux = colX(i) - 40
                    b = totales(i)
                    .PrintAlignRight()
                Next

                'Draw Box around totals
                Dim wct As Integer = 80
                Dim wcs As Integer = 60
                Dim yp As Integer = cuy - 2
                Dim y As Integer = cuy + 11
                Dim yn As Integer = cuy + 14
                With CType(My.Forms.Imprimir.PdfPrinter.Document, Gnostice.PDFOne.CstPDFDoc)
                    For i = 0 To cols.Count - 1
                        Dim key = cols(i).Key
                        If key = "Fecha Pago" OrElse key = "Contr" Then Continue For
                        ' Each box's right edge is colX − 40 + 80 = colX + 40, and its width is
                        ' 60. For colX = 305 this gives a box from 285 to 345, with a rule above
                        ' and a double rule below as in the checks report.
                        Dim rx2 = colX(i) - 40 + wct
                        .DrawRectangle(rx2 - wcs, yp, wcs, 0.4, True, True)
                        .DrawRectangle(rx2 - wcs, y, wcs, 0.4, True, True)
                        .DrawRectangle(rx2 - wcs, yn, wcs, 0.4, True, True)
                    Next
                End With

                ' Output happens only after the totals boxes are drawn, and the progress bar is
                ' reset once printing returns.
                My.Forms.Imprimir.ProgressBar1.Value = 100
                .PrintNow()
                My.Forms.Imprimir.ProgressBar1.Value = 0

            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End With
    End Sub

End Module
