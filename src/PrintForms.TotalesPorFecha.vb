Imports Infragistics.Win.UltraWinGrid

Partial Module PrintForms

    ''' <summary>
    ''' Returns the extra column names, in the order of the fixed list, that exist in the grid's
    ''' first band and whose displayed values add up to something other than zero; missing
    ''' columns are skipped, and an empty grid gives an empty list.
    ''' </summary>
    Public Function DetectarColsExtrasConData() As List(Of String)
        ' Nombres exactos de columnas extra visibles en la grilla de PagosFec pero NO en el PDF base
        Dim colsExtra As New List(Of String) From {
            "T.Indemniza", "T.Venta Pro", "T.Regalías", "T.Sal/Jorn", "T.Espectac",
            "T.Int1023.05", "T.Int1023.04", "T.Plan Pens", "T.Eq. Depor",
            "T.Div1023.25", "T.Div1062.11", "T.Div1062.08", "T.Prima Seg",
            "T.Telecomu", "T.Anuncios", "T.Otr Inter", "T.Herramien"
        }

        Dim colsConData As New List(Of String)
        Dim band = MostarTotPagosFec.ug1.DisplayLayout.Bands(0)

        For Each col As String In colsExtra
            If band.Columns.Exists(col) Then
                ' Verificar si la suma de la columna es distinta de cero
                Dim suma As Decimal = 0
                ' Every top-level row is summed, including any row whose date text starts with
                ' TOTAL.
                For Each row As UltraGridRow In MostarTotPagosFec.ug1.Rows
                    Dim s As String = row.Cells(col).Text
                    ' Val reads only the leading numeric part of the text, so blank or
                    ' non-numeric cells count as 0 instead of throwing.
                    suma += CDec(Val(s))
                Next
                ' The test is an exact comparison with zero, so a column whose positive and
                ' negative values cancel out is left out as well.
                If suma <> 0 Then colsConData.Add(col)
            End If
        Next
        Return colsConData
    End Function

    Public Sub PrintTotalesPorFecha()
        Dim bodyExtrasDisp As List(Of String) = DetectarColsBodyEnCero()
        Dim colsExtrasConData As List(Of String) = DetectarColsExtrasConData()

        ' Construir pares posición → nombre de columna del grid
        Dim extraPositionMap As New Dictionary(Of String, String)
        ' Pairs entries by position only up to the shorter list; for example, 3 body entries
        ' and 5 data columns give 3 pairs, and the last 2 columns are ignored.
        Dim nC As Integer = Math.Min(bodyExtrasDisp.Count, colsExtrasConData.Count)
        For i = 0 To nC - 1
            extraPositionMap(bodyExtrasDisp(i)) = colsExtrasConData(i)
        Next
        ' A paired base column prints its extra column's name and values in its place.
        Dim Col As Func(Of String, String) = Function(n) If(extraPositionMap.ContainsKey(n), extraPositionMap(n), n)

        ' The template file must exist before anything is drawn; if it is missing, the message
        ' id is set, the error dialog is shown and the method returns.
        FileToOpen = AppDir + "DratavioFiles\DratavioEspLS.spsc"
        If IO.File.Exists(FileToOpen) = False Then
            MsgId = "FaltaArchivoPDF"
            ErrMsgDialog.ShowDialog()
            Exit Sub
        End If
        FileToSave = FileToOpen

        ' This check runs after the file check, so a missing template is reported before an
        ' empty grid.
        If MostarTotPagosFec.ug1.Rows.Count = 0 Then
            MsgBox("No hay datos para imprimir en este informe.")
            Exit Sub
        End If

        PTy = 1
        v = CStr(18)

        ' Page geometry: each header starts at y 40, and a new page begins once cuy passes
        ' 760; the PDF_DOC_A values are the x positions of the header labels.
        Dim PDF_DOC_TOP As Integer = 40
        Dim PDF_DOC_HEIGHT As Integer = 760
        Dim PDF_DOC_PAGE As Integer = 1
        Dim PDF_DOC_WIDTH As Integer = 730
        Dim PDF_DOC_MARG_LEF As Integer = 30
        Dim PDF_DOC_A1 As Integer = 100
        Dim PDF_DOC_A2 As Integer = 180
        Dim PDF_DOC_A3 As Integer = 240
        Dim PDF_DOC_A4 As Integer = 300
        Dim PDF_DOC_A5 As Integer = 360
        Dim PDF_DOC_A6 As Integer = 425
        Dim PDF_DOC_A7 As Integer = 480
        Dim PDF_DOC_A8 As Integer = 540
        Dim PDF_DOC_A9 As Integer = 620
        Dim PDF_DOC_A10 As Integer = 680
        Dim PDF_DOC_A11 As _
        Integer = 740

        ' The x positions for row values differ from the header positions; for example, the
        ' T.Serv Prs label sits at 180, while its values are printed with PrintAlignRight at
        ' 140.
        Dim PDF_COL_FEC As Integer = 30
        Dim PDF_COL_COD As Integer = 110
        Dim PDF_COL_TSERV As Integer = 140
        Dim PDF_COL_TCOM As Integer = 200
        Dim PDF_COL_TREN As Integer = 260
        Dim PDF_COL_TDIV As Integer = 320
        Dim PDF_COL_TDIS As Integer = 380
        Dim PDF_COL_TOTR As Integer = 440
        Dim PDF_COL_REDB As Integer = 500
        Dim PDF_COL_PAGO As Integer = 580
        Dim PDF_COL_RETN As Integer = 640
        Dim PDF_COL_TNET As Integer = 700

        ' Finds the first row whose trimmed, upper-cased date text starts with TOTAL and keeps
        ' it for the closing line; if no row matches, no totals line is printed.
        Dim drow As UltraGridRow = Nothing
        For Each r As UltraGridRow In MostarTotPagosFec.ug1.Rows
            Dim txt As String = r.Cells("Fecha Pago").Text.Trim.ToUpper
            If txt.StartsWith("TOTAL") Then drow = r : Exit For
        Next

        ' The PDF control is initialised before the landscape setting and before any drawing.
        With Imprimir
            .InitializePDFControl()

            Imprimir.PdfPrinter.PrintOptions.DefaultPageSettings.Landscape = True

            Try
                ' The header routine captures PDF_DOC_PAGE, so each call prints the current
                ' page number. The print calls take no arguments and work from the shared cux,
                ' cuy and b, which is why every call is preceded by assignments to them.
                Dim MyHeader As Action = Sub()
                                             cuy = PDF_DOC_TOP
                                             cux = 20 : b = "INFORMES TOTALES POR FECHAS" : .PrintText()
                                             cuy += 14 : b = "Compañía: " + UC(0) : .PrintText()
                                             cuy += 14 : cux = 20 : b = "Fecha/Hora: " + Now.ToString("yyyy-MM-dd HH:mm") : .PrintText()
                                             ' Printed on the same line as the date and time, at
                                             ' x 730.
                                             cux = PDF_DOC_WIDTH : b = "Página " & PDF_DOC_PAGE : .PrintText()
                                             cuy += 18 : Dim fy = cuy
                                             cux = PDF_DOC_MARG_LEF : b = "Fecha Pago" : .PrintText()
                                             cux = PDF_DOC_A1 : b = "Contr" : .PrintText()
                                             cux = PDF_DOC_A2 : b = Col("T.Serv Prs") : .PrintText()
                                             cux = PDF_DOC_A3 : b = Col("T.Comisión") : .PrintText()
                                             cux = PDF_DOC_A4 : b = Col("T.Renta") : .PrintText()
                                             cux = PDF_DOC_A5 : b = Col("T.Dividendos") : .PrintText()
                                             cux = PDF_DOC_A6 : b = Col("T.Distri Soc") : .PrintText()
                                             cux = PDF_DOC_A7 : b = Col("T.Otr Pagos") : .PrintText()
                                             cux = PDF_DOC_A8 : b = Col("T.Red Bruto") : .PrintText()
                                             cux = PDF_DOC_A9 : b = "T.Pagos" : .PrintText()
                                             cux = PDF_DOC_A10 : b = "T.Retenido" : .PrintText()
                                             cux = PDF_DOC_A11 : b = "Total Neto" : .PrintText()
                                             ' Draws a thin rule 12 units below the column
                                             ' labels, 750 units wide (760 minus 10), starting at
                                             ' x 15.
                                             Dim y1 = fy + 12
                                             Dim xi = 10
                                             Dim xf = 760
                                             Dim q = xf - xi
                                             Imprimir.PdfPrinter.Document.DrawRectangle(15, y1, q, 0.05, True, True)
                                             Imprimir.PdfPrinter.Document.Brush = Brushes.Black
                                             ' Leaves cuy one row step (18) below the label line,
                                             ' so the first data row on every page starts at the
                                             ' same place.
                                             cuy = fy + v
                                         End Sub
                MyHeader.Invoke()

                For Each fr As UltraGridRow In MostarTotPagosFec.ug1.Rows

                    ' Saltar filas TOTAL (se imprimen al final del informe)
                    If fr.Cells("Fecha Pago").Text.Trim.ToUpper.StartsWith("TOTAL") Then Continue For

                    ' The check runs before a row is drawn: a row at cuy 760 is still printed,
                    ' while at 778 a page break and a new header come first.
                    If cuy > PDF_DOC_HEIGHT Then
                        PDF_DOC_PAGE += 1
                        Imprimir.PdfPrinter.Document.AddPageBreak()
                        MyHeader.Invoke()
                    End If

                    ' The date and code are printed from the left; the amount columns use
                    ' PrintAlignRight at the PDF_COL positions.
                    cux = PDF_COL_FEC : b = fr.Cells("Fecha Pago").Text : .PrintText()
                    cux = PDF_COL_COD : b = fr.Cells("Contr").Text : .PrintText()
                    cux = PDF_COL_TSERV : b = fr.Cells(Col("T.Serv Prs")).Text : .PrintAlignRight()
                    cux = PDF_COL_TCOM : b = fr.Cells(Col("T.Comisión")).Text : .PrintAlignRight()
                    cux = PDF_COL_TREN : b = fr.Cells(Col("T.Renta")).Text : .PrintAlignRight()
                    cux = PDF_COL_TDIV : b = fr.Cells(Col("T.Dividendos")).Text : .PrintAlignRight()
                    cux = PDF_COL_TDIS : b = fr.Cells(Col("T.Distri Soc")).Text : .PrintAlignRight()
                    cux = PDF_COL_TOTR : b = fr.Cells(Col("T.Otr Pagos")).Text : .PrintAlignRight()
                    cux = PDF_COL_REDB : b = fr.Cells(Col("T.Red Bruto")).Text : .PrintAlignRight()
                    cux = PDF_COL_PAGO : b = fr.Cells("T.Pagos").Text : .PrintAlignRight()
                    cux = PDF_COL_RETN : b = fr.Cells("T.Retenido").Text : .PrintAlignRight()
                    cux = PDF_COL_TNET : b = fr.Cells("Total Neto").Text : .PrintAlignRight()
                    ' Each data row moves down by 18.
                    cuy += v

                Next

                ' ── Imprimir fila TOTAL al final del informe ─────────────────────
                If drow IsNot Nothing Then
                    ' Leaves one empty row step between the last date line and the totals.
                    cuy += v
                    If cuy > PDF_DOC_HEIGHT Then
                        PDF_DOC_PAGE += 1
                        Imprimir.PdfPrinter.Document.AddPageBreak()
                        MyHeader.Invoke()
                    End If

                    cux = PDF_COL_FEC : b = "TOTALES:" : .PrintText()

                    ' Three rules span x 30 to 780 (width 750): one 2 units above the totals
                    ' text and a pair at 11 and 14 below it, so the totals line has a single
                    ' rule above and a double rule below.
                    Dim xi1 = PDF_COL_FEC : Dim xf1 = PDF_COL_TNET + 80 : Dim q1 = xf1 - xi1
                    Dim y1 = cuy - 2 : Dim y2 = cuy + 11 : Dim y3 = cuy + 14
                    With Imprimir.PdfPrinter.Document
                        .DrawRectangle(xi1, y1, q1, 0.4, True, True)
                        .DrawRectangle(xi1, y2, q1, 0.4, True, True)
                        .DrawRectangle(xi1, y3, q1, 0.4, True, True)
                    End With

                    ' Valores — mismas posiciones que las filas
                    cux = PDF_COL_TSERV : b = drow.Cells(Col("T.Serv Prs")).Text : .PrintAlignRight()
                    cux = PDF_COL_TCOM : b = drow.Cells(Col("T.Comisión")).Text : .PrintAlignRight()
                    cux = PDF_COL_TREN : b = drow.Cells(Col("T.Renta")).Text : .PrintAlignRight()
                    cux = PDF_COL_TDIV : b = drow.Cells(Col("T.Dividendos")).Text : .PrintAlignRight()
                    cux = PDF_COL_TDIS : b = drow.Cells(Col("T.Distri Soc")).Text : .PrintAlignRight()
                    cux = PDF_COL_TOTR : b = drow.Cells(Col("T.Otr Pagos")).Text : .PrintAlignRight()
                    cux = PDF_COL_REDB : b = drow.Cells(Col("T.Red Bruto")).Text : .PrintAlignRight()
                    cux = PDF_COL_PAGO : b = drow.Cells("T.Pagos").Text : .PrintAlignRight()
                    cux = PDF_COL_RETN : b = drow.Cells("T.Retenido").Text : .PrintAlignRight()
                    cux = PDF_COL_TNET : b = drow.Cells("Total Neto").Text : .PrintAlignRight()
                End If

                ' PrintNow is called after the rows and any totals line have been drawn.
                .PrintNow()
            Catch ex As Exception
                ' Any exception raised while drawing is shown in a message box, and the method
                ' then ends.
                MsgBox(ex.Message)
            End Try

        End With

    End Sub

End Module
