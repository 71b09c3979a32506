Option Explicit On

Imports System.Drawing
Imports Gnostice.PDFOne
Imports Infragistics.Win.UltraWinGrid
Imports Gnostice.PDFOne.Windows.PDFViewer
Imports System.IO
Imports Infragistics.Win.UltraWinToolbars

Partial Module PrintForms

#Region "Imprimir Informe: Datos por Contratados"
    ''' <summary>
    ''' Prints one line per staff row: code, name, department, project, category, social security
    ''' number, start date, three hour rates and a fixed amount. Before each row it checks for a
    ''' full page and breaks if needed.
    ''' </summary>
    Public Sub PrintInformeDatosPorContratados()

        ' The report needs this template under the application folder; if it is missing, the
        ' dialog keyed by MsgId is shown and nothing is printed.
        FileToOpen = AppDir & "DratavioFiles\DratavioEspLS.spsc"
        If Not File.Exists(FileToOpen) Then
            MsgId = "FaltaArchivoPDF"
            ErrMsgDialog.ShowDialog()
            Return
        End If

        ' An empty grid ends the routine before the PDF control is initialized, so no blank page
        ' is produced.
        If Informes.ug1.Rows.Count = 0 Then
            MsgBox("No hay datos para imprimir en este informe.")
            Return
        End If

        PTy = 1

        ' All four margins are cleared before the PDF control is set up.
        MargL = 0
        MargR = 0
        MargT = 0
        MargB = 0

        v = 18

        ' Variable que determinara cuando finalizar la pagina
        Dim maxlim As Integer = 780

        ' Counts pages on each break; nothing else in this routine reads it.
        Dim idxPage As Integer = 1

        With Imprimir
            .InitializePDFControl()
            ' Landscape is set after InitializePDFControl and before the header is drawn.
            Imprimir.PdfPrinter.PrintOptions.DefaultPageSettings.Landscape = True
            Try
                ' A delegate is used so the first page and every page break run the same header
                ' routine.
                Dim DoHeader As Action = AddressOf PrintingDatosPorContratadosHeader

                ' The header routine draws the column titles.
                DoHeader.Invoke()

                Dim r As UltraGridRow
                For Each r In Informes.ug1.Rows
                    ' Group-by and filter rows hold no staff data and are skipped without moving
                    ' cuy.
                    If r.IsGroupByRow OrElse r.IsFilterRow Then
                        Continue For
                    End If

                    ' The check runs before a row is printed. For example, a row at cuy 776 still
                    ' prints because 776 is not above 780; the next row at 794 first forces a
                    ' break and a new header.
                    If cuy > maxlim Then
                        idxPage += 1
                        Imprimir.PdfPrinter.Document.AddPageBreak()

                        DoHeader.Invoke()
                    End If

                    ' The order of keys fixes the print order. Cells.Exists lets the grid leave
                    ' out any of these columns without an error.
                    For Each k As String In {"Código", "Nombre", "Departamento", "Proyecto", "Categoría", "Seg Social", "Fecha Ingreso", "Tipo Hora1", "Tipo Hora2", "Tipo Hora3", "Cantidad Fija"}
                        ' A column that is absent leaves its position blank on the line.
                        If Not r.Cells.Exists(k) Then
                            Continue For
                        End If

                        ' The cell's display text is printed, not its underlying value, so
                        ' formatting applied in the grid carries into the PDF.
                        Dim valor As String = r.Cells(k).Text
                        Select Case k
                            Case "Código"
                                cux = 20
                                ' Long codes and names are cut so the text does not run into the
                                ' next column.
                                If valor.Length > 25 Then valor = valor.Substring(0, 25)
                                b = valor
                                ' PrintText takes no arguments, so the column in cux, the row in
                                ' cuy and the text in b must be set before each call.
                                Imprimir.PrintText()
                            Case "Nombre"
                                cux = 160
                                If valor.Length > 25 Then valor = valor.Substring(0, 25)
                                b = valor
                                Imprimir.PrintText()
                            Case "Departamento"
                                cux = 300
                                If valor.Length > 12 Then valor = valor.Substring(0, 10)
                                b = valor
                                Imprimir.PrintText()
                            Case "Proyecto"
                                cux = 360
                                If valor.Length > 12 Then valor = valor.Substring(0, 10)
                                b = valor
                                Imprimir.PrintText()
                            Case "Categoría"
                                cux = 430
                                If valor.Length > 12 Then valor = valor.Substring(0, 10)
                                b = valor
                                Imprimir.PrintText()
                            Case "Seg Social"
                                cux = 490
                                b = valor
                                Imprimir.PrintText()
                            Case "Fecha Ingreso"
                                cux = 550
                                b = valor
                                Imprimir.PrintText()
                            ' The three rates and the fixed amount share one branch. Only the x
                            ' position differs between them.
                            Case "Tipo Hora1", "Tipo Hora2", "Tipo Hora3", "Cantidad Fija"
                                If k = "Tipo Hora1" Then
                                    cux = 550
                                ElseIf k = "Tipo Hora2" Then
                                    cux = 590
                                ElseIf k = "Tipo Hora3" Then
                                    cux = 630
                                ElseIf k = "Cantidad Fija" Then
                                    cux = 680
                                End If

                                Dim dv As Decimal
                                ' Text that parses as a Decimal in the current culture is printed
                                ' right-aligned. Anything else, such as a blank cell, falls back
                                ' to plain left-aligned text at the same x.
                                If Decimal.TryParse(valor, dv) Then
                                    b = dv
                                    Imprimir.PrintAlignRight()
                                Else
                                    b = valor
                                    Imprimir.PrintText()
                                End If
                        End Select
                    Next

                    ' All cells of a row share one cuy, so the row advances only after the whole
                    ' line is drawn.
                    cuy += v
                Next

                ' The bar is shown full while PrintNow runs, then reset for the next report.
                Imprimir.ProgressBar1.Value = 100
                Imprimir.PrintNow()
                Imprimir.ProgressBar1.Value = 0

            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End With
    End Sub
#End Region

#Region "Imprimir Informe: Horas por Contratados"
    ''' <summary>
    ''' Prints the hours report one line per staff row: identity columns, then single, double and
    ''' half-time hours, total hours and net amount. It sums those five numeric columns as it goes,
    ''' then prints a totals line with rules above and below.
    ''' </summary>
    Public Sub PrintInformeHorasPorContratados()
        FileToOpen = AppDir & "DratavioFiles\DratavioEspLS.spsc"
        If Not File.Exists(FileToOpen) Then
            MsgId = "FaltaArchivoPDF"
            ErrMsgDialog.ShowDialog()
            Return
        End If

        If Informes.ug1.Rows.Count = 0 Then
            MsgBox("No hay datos para imprimir en este informe.")
            Return
        End If

        PTy = 1
        v = 18

        MargL = 0
        MargR = 0
        MargT = 0
        MargB = 0

        ' Variable que determinara cuando finalizar la pagina
        Dim maxlim As Integer = 780

        Dim idxPage As Integer = 1

        ' Column x positions. The numeric columns are printed at their X value minus 40, and their
        ' underlines are placed from these same values.
        Dim X0 As Integer = 20
        Dim X1 As Integer = 170
        Dim X2 As Integer = 330
        Dim X3 As Integer = 400
        Dim X4 As Integer = 480
        Dim X5 As Integer = 520
        Dim X6 As Integer = 560
        Dim X7 As Integer = 600
        Dim X8 As Integer = 660
        Dim X9 As Integer = 720

        ' Running totals. Decimal avoids rounding drift when many fractional hour values are
        ' summed.
        Dim TotSencillas As Decimal 'H.Sencillas
        Dim TotDobles As Decimal    'H.Dobles
        Dim TotTiempoMed As Decimal 'H.TiempoMed
        Dim TotTotalHoras As Decimal    'Total Horas
        Dim TotImporte As Decimal   'Import
        With Imprimir
            .InitializePDFControl()
            Imprimir.PdfPrinter.PrintOptions.DefaultPageSettings.Landscape = True
            Try
                Dim DoHeader As Action = AddressOf PrintingHorasPorContratadosHeader

                DoHeader.Invoke()

                Dim r As UltraGridRow
                For Each r In Informes.ug1.Rows
                    If r.IsGroupByRow OrElse r.IsFilterRow Then
                        Continue For
                    End If

                    If cuy > maxlim Then
                        idxPage += 1
                        Imprimir.PdfPrinter.Document.AddPageBreak()

                        DoHeader.Invoke()
                    End If

                    cux = X0
                    ' Cells are read without an Exists check, so every column named here must be
                    ' in the grid. Otherwise the lookup fails and control goes to the Catch.
                    b = r.Cells("Código").Text
                    If b.Length > 25 Then b = b.Substring(0, 25)
                    Imprimir.PrintText()

                    cux = X1
                    b = r.Cells("Nombre").Text
                    If b.Length > 25 Then b = b.Substring(0, 25)
                    Imprimir.PrintText()

                    cux = X2
                    b = r.Cells("Departamento").Text
                    If b.Length > 10 Then b = b.Substring(0, 10)
                    Imprimir.PrintText()

                    cux = X3
                    b = r.Cells("Proyecto").Text
                    If b.Length > 10 Then b = b.Substring(0, 10)
                    Imprimir.PrintText()

                    cux = X4
                    b = r.Cells("Fecha").Text
                    Imprimir.PrintText()

                    ' Numeric cells are printed as shown in the grid, and the same text is then
                    ' parsed separately for the total.
                    cux = X5 - 40
                    b = r.Cells("H.Sencillas").Text
                    Imprimir.PrintAlignRight()

                    Dim Horas As Decimal = 0
                    ' On a failed parse, TryParse sets Horas to 0, so a blank or non-numeric cell
                    ' prints as is but adds nothing to the total.
                    Decimal.TryParse(r.Cells("H.Sencillas").Text, Horas)
                    TotSencillas += Horas

                    cux = X6 - 40
                    b = r.Cells("H.Dobles").Text
                    Imprimir.PrintAlignRight()

                    ' Horas is reused for every column and reset before each parse.
                    Horas = 0
                    Decimal.TryParse(r.Cells("H.Dobles").Text, Horas)
                    TotDobles += Horas

                    cux = X7 - 40
                    b = r.Cells("H.TiempoMed").Text
                    Imprimir.PrintAlignRight()

                    Horas = 0
                    Decimal.TryParse(r.Cells("H.TiempoMed").Text, Horas)
                    TotTiempoMed += Horas

                    cux = X8 - 40
                    b = r.Cells("Total Horas").Text
                    Imprimir.PrintAlignRight()

                    Horas = 0
                    Decimal.TryParse(r.Cells("Total Horas").Text, Horas)
                    TotTotalHoras += Horas

                    cux = X9 - 40
                    b = r.Cells("Cant Neta").Text
                    Imprimir.PrintAlignRight()

                    Horas = 0
                    Decimal.TryParse(r.Cells("Cant Neta").Text, Horas)
                    ' The net amount goes into TotImporte through the same hours variable.
                    TotImporte += Horas

                    cuy += v

                Next
                ' Leaves one empty row between the last data line and the totals.
                cuy += v
                ' Si el total no cabe me voy a otra pagina
                If Not cuy + v * 4 <= maxlim Then
                    idxPage += 1
                    Imprimir.PdfPrinter.Document.AddPageBreak()

                    DoHeader.Invoke()
                End If

                cux = X0
                b = "Totales:"
                Imprimir.PrintText()

                cux = X5 - 40
                ' The totals are Decimal values assigned to b, right-aligned at the same x as
                ' their columns.
                b = TotSencillas
                Imprimir.PrintAlignRight()
                cux = X6 - 40
                b = TotDobles
                Imprimir.PrintAlignRight()
                cux = X7 - 40
                b = TotTiempoMed
                Imprimir.PrintAlignRight()
                cux = X8 - 40
                b = TotTotalHoras
                Imprimir.PrintAlignRight()
                cux = X9 - 40
                b = TotImporte
                Imprimir.PrintAlignRight()

                ' Each rule is 60 wide and ends 80 past its column's print x. For H.Sencillas,
                ' Xpos = 520 - 40 + 80 = 560, so the rule runs from x 500 to 560.
                Dim WLinea As Integer = 80
                Dim WCol As Integer = 60
                ' One rule is drawn 2 above the totals row. Two more at +11 and +14 form a double
                ' line beneath it. They use cuy as it stands when the totals are printed, so they
                ' stay on the same page as the totals.
                Dim NLinea As Integer = cuy - 2
                Dim NLineaDosLineas As Integer = cuy + 11
                Dim NLineaTotal As Integer = cuy + 14
                With Imprimir.PdfPrinter.Document
                    Dim Xpos As Integer

                    Xpos = X5 - 40 + WLinea
                    ' A rectangle 0.4 high serves as a thin horizontal line.
                    .DrawRectangle(Xpos - WCol, NLinea, WCol, 0.4, True, True)
                    .DrawRectangle(Xpos - WCol, NLineaDosLineas, WCol, 0.4, True, True)
                    .DrawRectangle(Xpos - WCol, NLineaTotal, WCol, 0.4, True, True)

                    Xpos = X6 - 40 + WLinea
                    .DrawRectangle(Xpos - WCol, NLinea, WCol, 0.4, True, True)
                    .DrawRectangle(Xpos - WCol, NLineaDosLineas, WCol, 0.4, True, True)
                    .DrawRectangle(Xpos - WCol, NLineaTotal, WCol, 0.4, True, True)

                    Xpos = X7 - 40 + WLinea
                    .DrawRectangle(Xpos - WCol, NLinea, WCol, 0.4, True, True)
                    .DrawRectangle(Xpos - WCol, NLineaDosLineas, WCol, 0.4, True, True)
                    .DrawRectangle(Xpos - WCol, NLineaTotal, WCol, 0.4, True, True)

                    Xpos = X8 - 40 + WLinea
                    .DrawRectangle(Xpos - WCol, NLinea, WCol, 0.4, True, True)
                    .DrawRectangle(Xpos - WCol, NLineaDosLineas, WCol, 0.4, True, True)
                    .DrawRectangle(Xpos - WCol, NLineaTotal, WCol, 0.4, True, True)

                    Xpos = X9 - 40 + WLinea
                    .DrawRectangle(Xpos - WCol, NLinea, WCol, 0.4, True, True)
                    .DrawRectangle(Xpos - WCol, NLineaDosLineas, WCol, 0.4, True, True)
                    .DrawRectangle(Xpos - WCol, NLineaTotal, WCol, 0.4, True, True)

                End With

                ' The progress bar is reset and PrintNow is called only after both the rows and
                ' the totals block are drawn.
                Imprimir.ProgressBar1.Value = 100
                Imprimir.PrintNow()
                Imprimir.ProgressBar1.Value = 0

            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End With


    End Sub
#End Region

End Module
