Imports Gnostice.PDFOne
Imports Gnostice.PDFOne.Graphics
Imports Gnostice.PDFOne.PDFFont
Imports Infragistics.Win.UltraWinGrid
Imports Gnostice.PDFOne.Windows



Partial Module PrintForms

    ''' <summary>
    ''' Prints the fixed deductions report. It checks for the layout file and for grid rows, then
    ''' sets up header and column positions. It prints one line per data row while summing the four
    ''' deduction columns and the net amount. Finally it prints the totals, rules a line above and a
    ''' double line below each total, and sends the document to print.
    ''' </summary>
    Public Sub PrintInformeDedFijaGrid()

        ' The report goes no further unless this file exists under the application folder. The
        ' path stays in the shared FileToOpen after the routine returns.
        Variables.FileToOpen = Variables.AppDir & "DratavioFiles\DratavioEspLS.spsc"
        If Not IO.File.Exists(Variables.FileToOpen) Then
            ' The message key is stored before the dialog opens. This exit and the empty-grid exit
            ' both return before the PDF control is initialised, so no document is started.
            Variables.MsgId = "FaltaArchivoPDF"
            ErrMsgDialog.ShowDialog()
            Exit Sub
        End If
        ' An empty grid ends the routine with a message instead of producing a page that holds
        ' only a header and zero totals.
        If Informes.ug1.Rows.Count = 0 Then
            MsgBox("No hay datos para imprimir en este informe.")
            Exit Sub
        End If

        Variables.PTy = 1
        v = 18

        Variables.MargL = 0
        Variables.MargR = 0
        Variables.MargT = 0
        Variables.MargB = 0

        ' Heading positions live on a PrintHeaderClass object, which is handed to ImprimirClass
        ' for PEncabInformes to use. They are separate from the data positions below, so moving a
        ' heading does not move its column of values.
        Dim PHeader As New PrintHeaderClass
        PHeader.PTyIniH1 = 40
        ' Page limit for the cursor. A row starts a new page once the cursor has passed 780. The
        ' totals block needs the cursor plus four row steps to stay within this limit.
        Dim TYLim As Integer = 780
        ' Page counter starts at 1. It is raised just before each page break, so the header
        ' printed after the break works from the same PHeader object holding the new count.
        PHeader.NumPagina = 1
        PHeader.PTxPagina = 730
        PHeader.PTxFecha = 20
        PHeader.PTxNomCia = 160
        PHeader.PTxCliprov = 210
        PHeader.PTxProyecto = 210
        PHeader.PTxImporte = 280
        PHeader.PTxFecha1 = 330
        PHeader.PTxRetFte = 390
        PHeader.PTxIva = 440
        PHeader.PTxFecha2 = 510
        PHeader.PtxComen = 560
        PHeader.PtxImporte2 = 625
        PHeader.PTxDed = 675
        PHeader.PTxTotal = 745


        ' X positions for the data columns. Amounts go through PrintAlignRight and text through
        ' PrintText at these positions. Dept and project share 210, and they print at the same
        ' place when both columns exist.
        Dim Ini_Tabla_UnidMed As Integer = 20
        Dim Ini_Tabla_Descripcion As Integer = 160
        Dim Ini_Tabla_PrecUnitario As Integer = 210
        Dim Ini_Tabla_Imp_IVA As Integer = 210
        Dim Ini_Tabla_Retenc As Integer = 240
        Dim Ini_Tabla_Comentario As Integer = 330
        Dim Ini_Tabla_Valor_IVA As Integer = 345
        Dim Ini_Tabla_Cantidad2 As Integer = 440
        Dim Ini_Tabla_Precio2 As Integer = 455
        Dim Ini_Tabla_Cantidad3 As Integer = 490
        Dim Ini_Tabla_Cantidad4 As Integer = 575
        Dim Ini_Tabla_Cantidad5 As Integer = 600
        Dim Ini_Tabla_Cantidad6 As Integer = 700


        ' Decimal accumulators for the four deduction columns and the net amount. Each is summed
        ' from the same text that is printed for the row.
        Dim TotDed1 As Decimal = 0
        Dim TotDed2 As Decimal = 0
        Dim TotDed3 As Decimal = 0
        Dim TotDed4 As Decimal = 0
        Dim TotNeto As Decimal = 0

        ' Imp ties the header settings to the Imprimir form. InitializePDFControl is called before
        ' landscape is set and before any text or drawing goes to the document.
        Dim Imp As New ImprimirClass
        Imp.PHeader = PHeader
        Imp.ImprimirVB = Imprimir
        Imp.ImprimirVB.InitializePDFControl()

        Imprimir.PdfPrinter.PrintOptions.DefaultPageSettings.Landscape = True



        'sub print encabezado 
        Try
            ' The header call is wrapped as an Action, so one call serves the first page and every
            ' page break.
            Dim PrintEncabezado As System.Action = AddressOf Imp.PEncabInformes

            PrintEncabezado.Invoke()

            ' Group-by rows and the filter row are skipped, so only data rows are printed and
            ' counted in the totals.
            For Each row As UltraGridRow In Informes.ug1.Rows
                If row.IsGroupByRow Then
                    Continue For
                End If
                If row.IsFilterRow Then
                    Continue For
                End If

                ' The check runs before a row is printed. With cuy at 770 the row still prints and
                ' the cursor moves to 788. The next row then triggers the break.
                If Variables.cuy > TYLim Then
                    Imp.PHeader.NumPagina = Imp.PHeader.NumPagina + 1
                    Imprimir.PdfPrinter.Document.AddPageBreak()
                    PrintEncabezado.Invoke()
                End If

                'nombre
                Variables.cux = Ini_Tabla_UnidMed
                ' Names are cut to their first 25 characters. Shorter names print unchanged.
                Variables.b = row.Cells("Nombre").Text
                If Variables.b.Length > 25 Then
                    Variables.b = Variables.b.Substring(0, 25)
                End If
                Imp.ImprimirVB.PrintText()

                'fecha
                Variables.cux = Ini_Tabla_Descripcion
                Variables.b = row.Cells("Fecha").Text
                Imp.ImprimirVB.PrintText()

                'dept
                If row.Cells.Exists("Dept") Then
                    Variables.cux = Ini_Tabla_PrecUnitario
                    Variables.b = row.Cells("Dept").Text
                    If Variables.b.Length > 12 Then
                        Variables.b = Variables.b.Substring(0, 12)
                    End If
                    Imp.ImprimirVB.PrintText()
                End If
                'proyecto
                If row.Cells.Exists("Proy") Then
                    Variables.cux = Ini_Tabla_Imp_IVA
                    Variables.b = row.Cells("Proy").Text
                    If Variables.b.Length > 12 Then
                        Variables.b = Variables.b.Substring(0, 12)
                    End If
                    Imp.ImprimirVB.PrintText()
                End If

                'cant 1
                Variables.cux = Ini_Tabla_Retenc
                Variables.b = row.Cells("D.Adic1").Text
                ' Blank text, or text whose leading number Val reads as zero, prints as 0.00. Val
                ' stops at the first character it cannot read, so "abc" becomes 0.00 while "12abc"
                ' prints as it stands.
                If Trim(Variables.b) = "" Or Val(Variables.b) = 0 Then
                    Variables.b = "0.00"
                End If
                Imp.ImprimirVB.PrintAlignRight()
                Dim TempDec As Decimal
                ' If TryParse fails, TempDec is set to zero. Text that cannot be parsed still
                ' prints but adds nothing to the total. TempDec is overwritten by every parse, so
                ' no value carries over from one column to the next.
                Decimal.TryParse(Variables.b, TempDec)
                TotDed1 = TotDed1 + TempDec
                'Otro1
                Variables.cux = Ini_Tabla_Comentario
                ' Comments are cut to 10 characters so each fits in the gap before the next amount
                ' column.
                Variables.b = row.Cells("Comen1").Text
                If Variables.b.Length > 10 Then
                    Variables.b = Variables.b.Substring(0, 10)
                End If
                Imp.ImprimirVB.PrintText()
                'cant 2
                Variables.cux = Ini_Tabla_Valor_IVA
                Variables.b = row.Cells("D.Adic2").Text
                If Trim(Variables.b) = "" Or Val(Variables.b) = 0 Then
                    Variables.b = "0.00"
                End If
                Imp.ImprimirVB.PrintAlignRight()
                Decimal.TryParse(Variables.b, TempDec)
                TotDed2 = TotDed2 + TempDec
                'Otro2
                Variables.cux = Ini_Tabla_Cantidad2
                Variables.b = row.Cells("Comen2").Text
                If Variables.b.Length > 10 Then
                    Variables.b = Variables.b.Substring(0, 10)
                End If
                Imp.ImprimirVB.PrintText()
                'cant 3
                Variables.cux = Ini_Tabla_Precio2
                Variables.b = row.Cells("D.Adic3").Text
                If Trim(Variables.b) = "" Or Val(Variables.b) = 0 Then
                    Variables.b = "0.00"
                End If
                Imp.ImprimirVB.PrintAlignRight()
                Decimal.TryParse(Variables.b, TempDec)
                TotDed3 = TotDed3 + TempDec
                'Otro3
                Variables.cux = Ini_Tabla_Cantidad3
                Variables.b = row.Cells("Comen3").Text
                If Variables.b.Length > 10 Then
                    Variables.b = Variables.b.Substring(0, 10)
                End If
                Imp.ImprimirVB.PrintText()
                'cant 4
                Variables.cux = Ini_Tabla_Cantidad4
                Variables.b = row.Cells("D.Adic4").Text
                If Trim(Variables.b) = "" Or Val(Variables.b) = 0 Then
                    Variables.b = "0.00"
                End If
                Imp.ImprimirVB.PrintAlignRight()
                Decimal.TryParse(Variables.b, TempDec)
                TotDed4 = TotDed4 + TempDec
                'Otro4
                Variables.cux = Ini_Tabla_Cantidad5
                Variables.b = row.Cells("Comen4").Text
                If Variables.b.Length > 10 Then
                    Variables.b = Variables.b.Substring(0, 10)
                End If
                Imp.ImprimirVB.PrintText()
                'total
                Variables.cux = Ini_Tabla_Cantidad6
                Variables.b = row.Cells("Cant Neta").Text
                If Trim(Variables.b) = "" Or Val(Variables.b) = 0 Then
                    Variables.b = "0.00"
                End If
                Imp.ImprimirVB.PrintAlignRight()
                Decimal.TryParse(Variables.b, TempDec)
                TotNeto = TotNeto + TempDec

                ' The cursor moves down only after every column of the row has printed at the same
                ' height.
                Variables.cuy = Variables.cuy + v

            Next
            ' One blank row step separates the last row from the totals. If the totals block (four
            ' more steps, 72 units) would pass 780, it moves to a new page with a header. For
            ' example, cuy 700 becomes 718, and 718 + 72 = 790 forces a break. Cuy 680 becomes
            ' 698, and 698 + 72 = 770 stays on the page.
            Variables.cuy = Variables.cuy + v
            If Variables.cuy + (v * 4) > TYLim Then
                Imp.PHeader.NumPagina = Imp.PHeader.NumPagina + 1
                Imprimir.PdfPrinter.Document.AddPageBreak()
                PrintEncabezado.Invoke()

            End If
            Variables.cux = Ini_Tabla_UnidMed
            Variables.b = "Totales:"
            ' The totals label uses PrintText2 rather than PrintText. Totals are formatted with
            ' two decimals and the current culture's decimal separator.
            Imp.ImprimirVB.PrintText2()


            Variables.cux = Ini_Tabla_Retenc
            Variables.b = TotDed1.ToString("0.00")
            Imp.ImprimirVB.PrintAlignRight()

            Variables.cux = Ini_Tabla_Valor_IVA
            Variables.b = TotDed2.ToString("0.00")
            Imp.ImprimirVB.PrintAlignRight()

            Variables.cux = Ini_Tabla_Precio2
            Variables.b = TotDed3.ToString("0.00")
            Imp.ImprimirVB.PrintAlignRight()

            Variables.cux = Ini_Tabla_Cantidad4
            Variables.b = TotDed4.ToString("0.00")
            Imp.ImprimirVB.PrintAlignRight()

            Variables.cux = Ini_Tabla_Cantidad6
            Variables.b = TotNeto.ToString("0.00")
            Imp.ImprimirVB.PrintAlignRight()

            ''dibujar recuadro de enfrente
            Dim Init1 As Integer = 325
            Dim Init2 As Integer = 430
            Dim Init3 As Integer = 540
            Dim Init4 As Integer = 660
            Dim Init5 As Integer = 785
            ' Each Init value is the right end of a rule under one total, and the rule starts Gab
            ' units to its left. For example, the first rule runs from 325 - 40 = 285 to 325.
            Dim Gab As Integer = 40
            Dim Ht As Integer = Variables.cuy - 2
            Dim Ybase As Integer = Variables.cuy + 11
            Dim Ybase2 As Integer = Variables.cuy + 14
            With Imprimir.PdfPrinter.Document
                'DedFij1
                .DrawRectangle(Init1 - Gab, Ht, Gab, 0.4F, True, True)
                .DrawRectangle(Init1 - Gab, Ybase, Gab, 0.4F, True, True)
                .DrawRectangle(Init1 - Gab, Ybase2, Gab, 0.4F, True, True)
                'DedFij2
                .DrawRectangle(Init2 - Gab, Ht, Gab, 0.4F, True, True)
                .DrawRectangle(Init2 - Gab, Ybase, Gab, 0.4F, True, True)
                .DrawRectangle(Init2 - Gab, Ybase2, Gab, 0.4F, True, True)
                'DedFij3
                .DrawRectangle(Init3 - Gab, Ht, Gab, 0.4F, True, True)
                .DrawRectangle(Init3 - Gab, Ybase, Gab, 0.4F, True, True)
                .DrawRectangle(Init3 - Gab, Ybase2, Gab, 0.4F, True, True)
                'DedFij4
                .DrawRectangle(Init4 - Gab, Ht, Gab, 0.4F, True, True)
                .DrawRectangle(Init4 - Gab, Ybase, Gab, 0.4F, True, True)
                .DrawRectangle(Init4 - Gab, Ybase2, Gab, 0.4F, True, True)
                'Totales
                .DrawRectangle(Init5 - Gab, Ht, Gab, 0.4F, True, True)
                .DrawRectangle(Init5 - Gab, Ybase, Gab, 0.4F, True, True)
                .DrawRectangle(Init5 - Gab, Ybase2, Gab, 0.4F, True, True)

            End With

            ' The progress bar shows full while PrintNow runs and is reset to zero afterwards.
            Imprimir.ProgressBar1.Value = 100
            Imp.ImprimirVB.PrintNow()
            Imprimir.ProgressBar1.Value = 0

        Catch ex As Exception
            ' Any exception inside the block, such as looking up a cell key the grid lacks, ends
            ' in a message box. In that case PrintNow is never reached and the bar is not reset.
            MsgBox(ex.Message)

        End Try

    End Sub
    ''' <summary>
    ''' Prints the additional payments report. It uses the same checks, positions, page breaks and
    ''' ruled totals as the deductions report, but reads P.Adic1 to P.Adic4 and sums them into TotP1
    ''' to TotP4.
    ''' </summary>
    Public Sub PrintInformePagosAdicGrid()

        Variables.FileToOpen = Variables.AppDir & "DratavioFiles\DratavioEspLS.spsc"
        If Not IO.File.Exists(Variables.FileToOpen) Then
            Variables.MsgId = "FaltaArchivoPDF"
            ErrMsgDialog.ShowDialog()
            Exit Sub
        End If
        ' As in the deductions report, an empty grid returns before any PDF setup.
        If Informes.ug1.Rows.Count = 0 Then
            MsgBox("No hay datos para imprimir en este informe.")
            Exit Sub
        End If

        Variables.PTy = 1
        v = 18

        Variables.MargL = 0
        Variables.MargR = 0
        Variables.MargT = 0
        Variables.MargB = 0

        Dim PHeader As New PrintHeaderClass
        PHeader.PTyIniH1 = 40
        ' The same 780 limit governs both the row breaks and the space check before the totals.
        Dim TYLim As Integer = 780
        PHeader.NumPagina = 1
        PHeader.PTxPagina = 730
        PHeader.PTxFecha = 20
        PHeader.PTxNomCia = 160
        PHeader.PTxCliprov = 210
        PHeader.PTxProyecto = 210
        PHeader.PTxImporte = 280
        PHeader.PTxFecha1 = 330
        PHeader.PTxRetFte = 390
        PHeader.PTxIva = 440
        PHeader.PTxFecha2 = 510
        PHeader.PtxComen = 560
        PHeader.PtxImporte2 = 625
        PHeader.PTxDed = 675
        PHeader.PTxTotal = 745


        Dim Ini_Tabla_UnidMed As Integer = 20
        Dim Ini_Tabla_Descripcion As Integer = 160
        Dim Ini_Tabla_PrecUnitario As Integer = 210
        Dim Ini_Tabla_Imp_IVA As Integer = 210
        Dim Ini_Tabla_Retenc As Integer = 240
        Dim Ini_Tabla_Comentario As Integer = 330
        Dim Ini_Tabla_Valor_IVA As Integer = 345
        Dim Ini_Tabla_Cantidad2 As Integer = 440
        Dim Ini_Tabla_Precio2 As Integer = 455
        Dim Ini_Tabla_Cantidad3 As Integer = 490
        Dim Ini_Tabla_Cantidad4 As Integer = 575
        Dim Ini_Tabla_Cantidad5 As Integer = 600
        Dim Ini_Tabla_Cantidad6 As Integer = 700


        ' Payment totals, built only from rows that pass the group-by and filter checks.
        Dim TotP1 As Decimal = 0
        Dim TotP2 As Decimal = 0
        Dim TotP3 As Decimal = 0
        Dim TotP4 As Decimal = 0
        Dim TotNeto As Decimal = 0

        Dim Imp As New ImprimirClass
        Imp.PHeader = PHeader
        Imp.ImprimirVB = Imprimir
        Imp.ImprimirVB.InitializePDFControl()

        Imprimir.PdfPrinter.PrintOptions.DefaultPageSettings.Landscape = True



        'sub print encabezado 
        Try
            Dim PrintEncabezado As System.Action = AddressOf Imp.PEncabInformes

            PrintEncabezado.Invoke()

            ' Header rows of groups and the filter row carry no payment data, so they are skipped
            ' here as well.
            For Each row As UltraGridRow In Informes.ug1.Rows
                If row.IsGroupByRow Then
                    Continue For
                End If
                If row.IsFilterRow Then
                    Continue For
                End If

                ' A page break raises the page number first and then reprints the header through
                ' the same Action.
                If Variables.cuy > TYLim Then
                    Imp.PHeader.NumPagina = Imp.PHeader.NumPagina + 1
                    Imprimir.PdfPrinter.Document.AddPageBreak()
                    PrintEncabezado.Invoke()
                End If

                'nombre
                Variables.cux = Ini_Tabla_UnidMed
                Variables.b = row.Cells("Nombre").Text
                If Variables.b.Length > 25 Then
                    Variables.b = Variables.b.Substring(0, 25)
                End If
                Imp.ImprimirVB.PrintText()
                'fecha
                Variables.cux = Ini_Tabla_Descripcion
                Variables.b = row.Cells("Fecha").Text
                Imp.ImprimirVB.PrintText()
                'dept
                If row.Cells.Exists("Dept") Then
                    Variables.cux = Ini_Tabla_PrecUnitario
                    Variables.b = row.Cells("Dept").Text
                    If Variables.b.Length > 12 Then
                        Variables.b = Variables.b.Substring(0, 12)
                    End If
                    Imp.ImprimirVB.PrintText()
                End If
                'proyecto
                If row.Cells.Exists("Proy") Then
                    Variables.cux = Ini_Tabla_Imp_IVA
                    Variables.b = row.Cells("Proy").Text
                    If Variables.b.Length > 12 Then
                        Variables.b = Variables.b.Substring(0, 12)
                    End If
                    Imp.ImprimirVB.PrintText()
                End If

                'cant 1
                Variables.cux = Ini_Tabla_Retenc
                ' The zero-or-blank rule applies to every payment column. A value that Val reads
                ' as zero prints as 0.00 whatever the cell showed.
                Variables.b = row.Cells("P.Adic1").Text
                If Trim(Variables.b) = "" Or Val(Variables.b) = 0 Then
                    Variables.b = "0.00"
                End If
                Imp.ImprimirVB.PrintAlignRight()
                Dim TempDec As Decimal
                ' A failed parse contributes zero. A cell printed with a thousands separator may
                ' still add to the total, depending on how the current culture parses it.
                Decimal.TryParse(Variables.b, TempDec)
                TotP1 = TotP1 + TempDec

                'Otro1
                Variables.cux = Ini_Tabla_Comentario
                Variables.b = row.Cells("Comen1").Text
                If Variables.b.Length > 10 Then
                    Variables.b = Variables.b.Substring(0, 10)
                End If
                Imp.ImprimirVB.PrintText()
                'cant 2
                Variables.cux = Ini_Tabla_Valor_IVA
                Variables.b = row.Cells("P.Adic2").Text
                If Trim(Variables.b) = "" Or Val(Variables.b) = 0 Then
                    Variables.b = "0.00"
                End If
                Imp.ImprimirVB.PrintAlignRight()
                Decimal.TryParse(Variables.b, TempDec)
                TotP2 = TotP2 + TempDec

                'Otro2
                Variables.cux = Ini_Tabla_Cantidad2
                Variables.b = row.Cells("Comen2").Text
                If Variables.b.Length > 10 Then
                    Variables.b = Variables.b.Substring(0, 10)
                End If
                Imp.ImprimirVB.PrintText()
                'prestamo3
                Variables.cux = Ini_Tabla_Precio2
                Variables.b = row.Cells("P.Adic3").Text
                If Trim(Variables.b) = "" Or Val(Variables.b) = 0 Then
                    Variables.b = "0.00"
                End If
                Imp.ImprimirVB.PrintAlignRight()
                Decimal.TryParse(Variables.b, TempDec)
                TotP3 = TotP3 + TempDec

                'Otro3
                Variables.cux = Ini_Tabla_Cantidad3
                Variables.b = row.Cells("Comen3").Text
                If Variables.b.Length > 10 Then
                    Variables.b = Variables.b.Substring(0, 10)
                End If
                Imp.ImprimirVB.PrintText()
                'Prest4
                Variables.cux = Ini_Tabla_Cantidad4
                Variables.b = row.Cells("P.Adic4").Text
                If Trim(Variables.b) = "" Or Val(Variables.b) = 0 Then
                    Variables.b = "0.00"
                End If
                Imp.ImprimirVB.PrintAlignRight()
                Decimal.TryParse(Variables.b, TempDec)
                TotP4 = TotP4 + TempDec

                'Otro4
                Variables.cux = Ini_Tabla_Cantidad5
                Variables.b = row.Cells("Comen4").Text
                If Variables.b.Length > 10 Then
                    Variables.b = Variables.b.Substring(0, 10)
                End If
                Imp.ImprimirVB.PrintText()
                'total
                Variables.cux = Ini_Tabla_Cantidad6
                ' The net amount comes from the grid's own column and is not computed from the
                ' four payments here. Its total sums the printed values.
                Variables.b = row.Cells("Cant Neta").Text
                If Trim(Variables.b) = "" Or Val(Variables.b) = 0 Then
                    Variables.b = "0.00"
                End If
                Imp.ImprimirVB.PrintAlignRight()
                Decimal.TryParse(Variables.b, TempDec)
                TotNeto = TotNeto + TempDec

                Variables.cuy = Variables.cuy + v

            Next
            ' The space check before the totals works the same as in the deductions report. A
            ' break here prints a header with no rows beneath it before the totals.
            Variables.cuy = Variables.cuy + v
            If Variables.cuy + (v * 4) > TYLim Then
                Imp.PHeader.NumPagina = Imp.PHeader.NumPagina + 1
                Imprimir.PdfPrinter.Document.AddPageBreak()
                PrintEncabezado.Invoke()
            End If
            Variables.cux = Ini_Tabla_UnidMed
            Variables.b = "Totales:"
            Imp.ImprimirVB.PrintText2()

            Variables.cux = Ini_Tabla_Retenc
            Variables.b = TotP1.ToString("0.00")
            Imp.ImprimirVB.PrintAlignRight()

            Variables.cux = Ini_Tabla_Valor_IVA
            Variables.b = TotP2.ToString("0.00")
            Imp.ImprimirVB.PrintAlignRight()

            Variables.cux = Ini_Tabla_Precio2
            Variables.b = TotP3.ToString("0.00")
            Imp.ImprimirVB.PrintAlignRight()

            Variables.cux = Ini_Tabla_Cantidad4
            Variables.b = TotP4.ToString("0.00")
            Imp.ImprimirVB.PrintAlignRight()

            Variables.cux = Ini_Tabla_Cantidad6
            Variables.b = TotNeto.ToString("0.00")
            Imp.ImprimirVB.PrintAlignRight()


            ''dibujar recuadro de enfrente
            Dim Init1 As Integer = 325
            Dim Init2 As Integer = 430
            Dim Init3 As Integer = 540
            Dim Init4 As Integer = 660
            Dim Init5 As Integer = 785
            Dim Gab As Integer = 40
            ' The rules above and below the totals use the same offsets and widths as in the
            ' deductions report.
            Dim Ht As Integer = Variables.cuy - 2
            Dim Ybase As Integer = Variables.cuy + 11
            Dim Ybase2 As Integer = Variables.cuy + 14
            With Imprimir.PdfPrinter.Document
                'DedFij1
                .DrawRectangle(Init1 - Gab, Ht, Gab, 0.4F, True, True)
                .DrawRectangle(Init1 - Gab, Ybase, Gab, 0.4F, True, True)
                .DrawRectangle(Init1 - Gab, Ybase2, Gab, 0.4F, True, True)
                'DedFij2
                .DrawRectangle(Init2 - Gab, Ht, Gab, 0.4F, True, True)
                .DrawRectangle(Init2 - Gab, Ybase, Gab, 0.4F, True, True)
                .DrawRectangle(Init2 - Gab, Ybase2, Gab, 0.4F, True, True)
                'DedFij3
                .DrawRectangle(Init3 - Gab, Ht, Gab, 0.4F, True, True)
                .DrawRectangle(Init3 - Gab, Ybase, Gab, 0.4F, True, True)
                .DrawRectangle(Init3 - Gab, Ybase2, Gab, 0.4F, True, True)
                'DedFij4
                .DrawRectangle(Init4 - Gab, Ht, Gab, 0.4F, True, True)
                .DrawRectangle(Init4 - Gab, Ybase, Gab, 0.4F, True, True)
                .DrawRectangle(Init4 - Gab, Ybase2, Gab, 0.4F, True, True)
                'Totales
                .DrawRectangle(Init5 - Gab, Ht, Gab, 0.4F, True, True)
                .DrawRectangle(Init5 - Gab, Ybase, Gab, 0.4F, True, True)
                .DrawRectangle(Init5 - Gab, Ybase2, Gab, 0.4F, True, True)

            End With

            Imprimir.ProgressBar1.Value = 100
            ' PrintNow follows all drawing, so the rules are part of the printed document.
            Imp.ImprimirVB.PrintNow()
            Imprimir.ProgressBar1.Value = 0

        Catch ex As Exception
            ' Errors are reported only through the message text. No partial document is printed.
            MsgBox(ex.Message)

        End Try

    End Sub
    ''' <summary>
    ''' Prints a four-line title block and column headings through Imprimir.PrintText, starting at
    ''' cuy 40. The pagina value is printed as given. The routine resets cuy and cux itself, so it
    ''' can run at the top of any page.
    ''' </summary>
    Public Sub PrintHeaderNuevo(pagina As Integer)

        Variables.cuy = 40
        Variables.cux = 20
        Variables.b = "INFORME DE PAGOS"
        Imprimir.PrintText()
        Variables.cuy = Variables.cuy + 14
        ' The first entry of FilesDef.UC is printed after the company label.
        Variables.b = "Compañía: " & FilesDef.UC(0)
        Variables.cux = 20
        Imprimir.PrintText()
        Variables.cuy = Variables.cuy + 14
        ' The timestamp comes from the local clock at print time, in 24-hour form, for example
        ' "2024-01-05 14:30" style output.
        Variables.b = "Fecha/Hora: " & Now.ToString("yyyy-MM-dd HH:mm")
        Variables.cux = 20
        Imprimir.PrintText()
        ' The page number shares the date line at x 700.
        Variables.cux = 700
        Variables.b = "Página " & pagina
        Imprimir.PrintText()
        ' The column headings sit 25 units below the date line, at 93.
        Variables.cuy = Variables.cuy + 25
        Variables.cux = 20
        Variables.b = "Contratado"
        Imprimir.PrintText()
        Variables.cux = 200
        Variables.b = "Departamento"
        Imprimir.PrintText()
        Variables.cux = 300
        Variables.b = "Proyecto"
        Imprimir.PrintText()
        Variables.cux = 378
        Variables.b = "Num Ck"
        Imprimir.PrintText()
        Variables.cux = 430
        Variables.b = "Serv Prest"
        Imprimir.PrintText()
        Variables.cux = 500
        Variables.b = "O.Pagos"
        Imprimir.PrintText()
        Variables.cux = 580
        Variables.b = "Total"
        Imprimir.PrintText()
        Variables.cux = 650
        Variables.b = "Porc"
        Imprimir.PrintText()
        Variables.cux = 700
        Variables.b = "Total Neto"
        Imprimir.PrintText()

        ' An underline of 168 underscores from x 20 is printed 5 units below the headings.
        Variables.cuy = Variables.cuy + 5
        Variables.cux = 20
        Variables.b = New String("_"c, 168)
        Imprimir.PrintText()

        ' The two steps add 30 units, so cuy ends at 40 + 14 + 14 + 25 + 5 + 30 = 128. The first
        ' data row prints there.
        Variables.cuy = Variables.cuy + 10

        Variables.cuy = Variables.cuy + 20
    End Sub


End Module
