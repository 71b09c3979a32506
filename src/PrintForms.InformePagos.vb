Partial Module PrintForms
    ''' <summary>
    ''' Prints one line per grid row from MostrandoPagos, running totals for the five amount
    ''' columns, and a TOTALES line with rules above and below it. The shared Variables.cux, cuy and
    ''' b are set before each PrintText or PrintAlignRight call.
    ''' </summary>
    Public Sub PrintInformePagos()
        ' The report needs the template file. When it is missing, the error dialog is keyed by
        ' MsgId and the method stops before the PDF control is touched.
        Variables.FileToOpen = Variables.AppDir & "DratavioFiles\DratavioEspLS.spsc"

        If Not System.IO.File.Exists(Variables.FileToOpen) Then
            Variables.MsgId = "FaltaArchivoPDF"
            ErrMsgDialog.ShowDialog()
            Exit Sub
        End If

        Variables.PTy = 1 'Line Spacing
        v = 18
        Variables.cux = 0
        Variables.cuy = 0
        Variables.b = ""
        Variables.MargL = 0
        Variables.MargR = 0
        Variables.MargT = 0
        Variables.MargB = 0
        ' Rows per page. The page break is checked before a row is printed, so the 26th row starts
        ' page 2.
        Dim Llimit As Integer = 25
        Dim vIncLine As Integer = 0
        Dim PgN As Integer = 1
        ' Running sums are kept as Decimal so that adding many two-decimal amounts stays exact.
        Dim TotServ As Decimal = Decimal.Zero
        Dim TotOPagos As Decimal = Decimal.Zero
        Dim TotTotal As Decimal = Decimal.Zero
        Dim Totxp As Decimal = Decimal.Zero
        Dim TotTotNeto As Decimal = Decimal.Zero

        ' PrintPagoCont and Imprimir name the same default form instance, so calls through either
        ' one act on the same PDF document.
        Dim PrintPagoCont As Imprimir = Imprimir
        PrintPagoCont.InitializePDFControl()
        PrintPagoCont.PdfPrinter.PrintOptions.DefaultPageSettings.Landscape = True
        PrintHeaderNuevo(PgN)

        ' An empty grid still prints the header and a TOTALES line of zeros.
        For Each RowPC As Infragistics.Win.UltraWinGrid.UltraGridRow In MostrandoPagos.UltraGrid1.Rows
            If RowPC Is Nothing Then
                Continue For
            End If
            ' Rows without a Contratado cell are skipped. They add nothing to the totals or to the
            ' page line count.
            If Not RowPC.Cells.Exists("Contratado") Then
                Continue For
            End If
            If vIncLine = Llimit Then
                PgN = PgN + 1
                vIncLine = 0
                PrintPagoCont.PdfPrinter.Document.AddPageBreak()
                PrintHeaderNuevo(PgN)
            End If

            Dim vServ As Decimal = Decimal.Zero
            ' Serv Pres and O. Pagos are optional. A missing column or a null or DBNull value
            ' counts as zero.
            If RowPC.Cells.Exists("Serv Pres") Then
                If Not RowPC.Cells("Serv Pres").Value Is Nothing AndAlso Not IsDBNull(RowPC.Cells("Serv Pres").Value) Then
                    vServ = RowPC.Cells("Serv Pres").Value
                End If
            End If
            Dim vOPagos As Decimal = Decimal.Zero
            If RowPC.Cells.Exists("O. Pagos") Then
                If Not RowPC.Cells("O. Pagos").Value Is Nothing AndAlso Not IsDBNull(RowPC.Cells("O. Pagos").Value) Then
                    vOPagos = RowPC.Cells("O. Pagos").Value
                End If
            End If
            ' Total, % and TotNeto are read without an Exists check, so the code relies on these
            ' columns being present in every row. Null or DBNull still becomes zero.
            Dim vTotal As Decimal = If(RowPC.Cells("Total").Value IsNot Nothing AndAlso Not IsDBNull(RowPC.Cells("Total").Value), RowPC.Cells("Total").Value, Decimal.Zero)
            Dim vxp As Decimal = If(RowPC.Cells("%").Value IsNot Nothing AndAlso Not IsDBNull(RowPC.Cells("%").Value), RowPC.Cells("%").Value, Decimal.Zero)
            Dim vNeto As Decimal = If(RowPC.Cells("TotNeto").Value IsNot Nothing AndAlso Not IsDBNull(RowPC.Cells("TotNeto").Value), RowPC.Cells("TotNeto").Value, Decimal.Zero)

            TotServ = TotServ + vServ
            TotOPagos = TotOPagos + vOPagos
            TotTotal = TotTotal + vTotal
            ' Percentages are summed like the amounts. Rows with 10 and 15 print 25.00 in the %
            ' total.
            Totxp = Totxp + vxp
            TotTotNeto = TotTotNeto + vNeto

            Variables.cux = 20
            Variables.b = RowPC.Cells.Item("Contratado").Text
            PrintPagoCont.PrintText()

            Variables.cux = 200
            ' Department and project are cut to 14 characters so that they fit the 100-unit gap
            ' before the next column.
            Variables.b = Left(RowPC.Cells.Item("Departamento").Text, 14)
            PrintPagoCont.PrintText()

            Variables.cux = 300
            Variables.b = Left(RowPC.Cells.Item("Proyecto").Text, 14)
            PrintPagoCont.PrintText()

            If RowPC.Cells.Exists("Número Ck") Then
                Variables.cux = 380
                Variables.b = RowPC.Cells.Item("Número Ck").Text
                PrintPagoCont.PrintText()
            End If


            ' Amounts are right-aligned at each x. FormatNumber gives two decimals with the
            ' current culture's grouping.
            Variables.cux = 390
            Variables.b = FormatNumber(vServ, 2)
            PrintPagoCont.PrintAlignRight()

            Variables.cux = 445
            Variables.b = FormatNumber(vOPagos, 2)
            PrintPagoCont.PrintAlignRight()

            Variables.cux = 525
            Variables.b = FormatNumber(vTotal, 2)
            PrintPagoCont.PrintAlignRight()

            Variables.cux = 585
            Variables.b = FormatNumber(vxp, 2)
            PrintPagoCont.PrintAlignRight()

            Variables.cux = 650
            Variables.b = FormatNumber(vNeto, 2)
            PrintPagoCont.PrintAlignRight()

            ' The line is advanced only after every field is printed, so all cells of a row share
            ' one y.
            Variables.cuy = Variables.cuy + v
            vIncLine = vIncLine + 1
        Next

        ' The rule starts at 415 and runs 75 underscores across the amount columns. Moving cuy
        ' back by 10 places it just under the last detail row.
        Dim x As Short = 415
        Variables.cuy = Variables.cuy + -10
        Variables.cux = x
        Variables.b = StrDup(75, "_")
        PrintPagoCont.PrintText()

        Variables.cuy = Variables.cuy + 5

        Variables.cuy = Variables.cuy + 5
        Variables.cux = 20
        Variables.b = "TOTALES:"
        PrintPagoCont.PrintText()

        Variables.cux = 390
        Variables.b = FormatNumber(TotServ, 2)
        PrintPagoCont.PrintAlignRight()

        Variables.cux = 445
        Variables.b = FormatNumber(TotOPagos, 2)
        PrintPagoCont.PrintAlignRight()

        Variables.cux = 525
        Variables.b = FormatNumber(TotTotal, 2)
        PrintPagoCont.PrintAlignRight()

        Variables.cux = 585
        Variables.b = FormatNumber(Totxp, 2)
        PrintPagoCont.PrintAlignRight()

        Variables.cux = 650
        Variables.b = FormatNumber(TotTotNeto, 2)
        PrintPagoCont.PrintAlignRight()

        ' The two rules 2 and 4 units below the totals form the double underline.
        Variables.cuy = Variables.cuy + 2

        Variables.cux = x
        Variables.b = StrDup(75, "_")
        PrintPagoCont.PrintText()

        Variables.cuy = Variables.cuy + 2

        Variables.cux = x
        Variables.b = StrDup(75, "_")
        PrintPagoCont.PrintText()

        ' Output happens only here, after every row and total has been placed.
        PrintPagoCont.PrintNow()
        PrintPagoCont = Nothing

    End Sub
    ''' <summary>
    ''' Builds a report whose numeric columns are chosen from the grid at run time, with at most
    ''' five of them. Positions depend on how many are found. Page breaks copy the template's first
    ''' page and re-enter the header block at NewSL.
    ''' </summary>
    Public Sub PrintPagosContratado()
        Variables.FileToOpen = Variables.AppDir & "DratavioFiles\DratavioEspLS.spsc"

        If Not System.IO.File.Exists(Variables.FileToOpen) Then
            Variables.MsgId = "FaltaArchivoPDF"
            ErrMsgDialog.ShowDialog()
            Exit Sub
        End If
        ' FileToSave also points at the template, so every new page appended later is a copy of
        ' the template's first page.
        Variables.FileToSave = Variables.FileToOpen

        ' This report stops on an empty grid. The other report prints zeros instead.
        If MostrarPagosCont.UltraGrid1.Rows.Count = 0 Then
            MsgBox("No hay datos para imprimir en este informe.")
            Exit Sub
        End If

        Variables.PTy = 1 'Line Spacing
        v = 18
        Variables.MargL = 0
        Variables.MargR = 0
        Variables.MargT = 0
        Variables.MargB = 0
        ' Llimit is the y where each page's header starts. YLimit is the lowest y a detail row may
        ' start at. YSL is the x of the page number.
        Dim Llimit As Integer = 40
        Dim YLimit As Integer = 760
        Dim YSL As Integer = 730
        Dim vIncLPg As Integer = 1

        ' ===== INICIO: Detección dinámica de columnas numéricas =====
        Dim band As Infragistics.Win.UltraWinGrid.UltraGridBand = MostrarPagosCont.UltraGrid1.DisplayLayout.Bands(0)
        ' These keys are printed in fixed text columns, so numeric detection skips them. Keys are
        ' compared trimmed and upper-cased, and both spellings of Ck are covered.
        Dim colsHeader As String() = {"FECHA", "DEPARTAMENTO", "PROYECTO", "NÚMERO CK", "NUMERO CK"}
        Dim colsNumeric As New List(Of Infragistics.Win.UltraWinGrid.UltraGridColumn)
        Dim totColumn As Infragistics.Win.UltraWinGrid.UltraGridColumn = Nothing
        Dim pctColumn As Infragistics.Win.UltraWinGrid.UltraGridColumn = Nothing
        Dim totNetoColumn As Infragistics.Win.UltraWinGrid.UltraGridColumn = Nothing
        For Each col As Infragistics.Win.UltraWinGrid.UltraGridColumn In band.Columns
            Dim colKeyUp As String = col.Key.Trim().ToUpper()
            If colsHeader.Contains(colKeyUp) Then Continue For
            ' Total, % and TotNeto always print in fixed right-hand columns, so they are taken
            ' aside rather than counted as data columns.
            If colKeyUp = "TOTAL" Then
                totColumn = col
                Continue For
            End If
            If colKeyUp = "%" Then
                pctColumn = col
                Continue For
            End If
            If colKeyUp = "TOTNETO" Then
                totNetoColumn = col
                Continue For
            End If
            Dim hasData As Boolean = False
            ' Only the first non-blank cell of the column is checked. The column is kept only
            ' when that text is numeric.
            For Each row As Infragistics.Win.UltraWinGrid.UltraGridRow In MostrarPagosCont.UltraGrid1.Rows
                Dim cellText As String = Trim(row.Cells(col.Key).Text)
                If cellText <> "" Then
                    If IsNumeric(cellText) Then hasData = True
                    Exit For
                End If
            Next
            If hasData Then colsNumeric.Add(col)
        Next
        ' All three fixed columns are required. The method stops before the PDF control is
        ' initialized when any is missing.
        If totColumn Is Nothing OrElse pctColumn Is Nothing OrElse totNetoColumn Is Nothing Then
            MsgBox("Faltan columnas Total, % o TotNeto.")
            Exit Sub
        End If
        If colsNumeric.Count = 0 Then
            MsgBox("No hay columnas numéricas de datos para imprimir.")
            Exit Sub
        End If
        ' Only the first five detected columns, in band order, are printed. This matches the five
        ' slots of the position and total arrays.
        If colsNumeric.Count > 5 Then colsNumeric = colsNumeric.Take(5).ToList()
        Dim nDataCols As Integer = colsNumeric.Count
        Dim xDataCols(4) As Integer
        Dim wDataCols(4) As Integer
        Dim xBase As Integer, xDep As Integer, xProy As Integer, xCk As Integer
        Dim wBase As Integer, wDep As Integer, wProy As Integer, wCk As Integer
        Dim XTot As Integer, XPer As Integer, Xneto As Integer
        Dim wTot As Integer, wPer As Integer, wneto As Integer
        ' xDataCols holds the right edge used for amounts. wDataCols, 40 further right, is the x
        ' for header captions.
        If nDataCols = 1 Then
            xBase = 20 : xDep = 140 : xProy = 260 : xCk = 360
            wBase = 20 : wDep = 150 : wProy = 260 : wCk = 350
            xDataCols(0) = 450 : wDataCols(0) = 490
            ' Fixed right-hand block: Xneto 580, XPer 630, XTot 680, each with a w position 40 to
            ' the right.
            XTot = 680 : XPer = XTot - 50 : Xneto = XPer - 50
            wTot = XTot + 40 : wPer = XPer + 40 : wneto = Xneto + 40
        Else
            Dim colSpacing As Integer = 60
            Dim xStartData As Integer = 530 - (nDataCols * colSpacing)
            ' Two data columns give 530-120=410, so the wide text layout is used. Three give 350,
            ' so the text columns are packed closer and the check-number column moves to 260.
            If xStartData >= 390 Then
                xBase = 20 : xDep = 140 : xProy = 260 : xCk = 360
                wBase = 20 : wDep = 150 : wProy = 260 : wCk = 350
            Else
                wBase = 20 : wDep = 120 : wProy = 190 : wCk = 260
                xBase = wBase : xDep = wDep : xProy = wProy : xCk = wCk
            End If
            Dim xStartDataFinal As Integer = 530 - (nDataCols * colSpacing)
            ' Data columns never start closer than 40 to the check-number column. With five
            ' columns, 530-300=230 is raised to 300, giving columns at 300, 360, 420, 480 and 540.
            If xStartDataFinal < (wCk + 40) Then xStartDataFinal = wCk + 40
            For c2 As Integer = 0 To nDataCols - 1
                xDataCols(c2) = xStartDataFinal + (c2 * colSpacing)
                wDataCols(c2) = xDataCols(c2) + 40
            Next
            XTot = 680 : XPer = XTot - 50 : Xneto = XPer - 50
            wTot = XTot + 40 : wPer = XPer + 40 : wneto = Xneto + 40
        End If
        ' One running total per printed data column, with the same index as colsNumeric.
        Dim totDataCols(4) As Decimal
        Dim totServ As Decimal = Decimal.Zero
        Dim TotPer As Decimal = Decimal.Zero
        Dim TotNeto As Decimal = Decimal.Zero
        Dim row_ As Integer = 0

        Dim PrintPagoCont As Imprimir = Imprimir
        PrintPagoCont.InitializePDFControl()
        Imprimir.PdfPrinter.PrintOptions.DefaultPageSettings.Landscape = True
        ' ProgressBar1 on the same Imprimir form shows 10 while the page is built, 100 just before
        ' printing, then resets to 0.
        Imprimir.ProgressBar1.Value = 10
        Try
            Imprimir.PdfPrinter.Document.CurrentPageNo = 1

' Entered at the start and again after each page break. row_ keeps its value, so detail printing
' resumes at the first row not yet printed.
NewSL:
            Variables.cuy = Llimit
            Variables.cux = 20
            Variables.b = "INFORME DE PAGOS POR CONTRATADO"
            PrintPagoCont.PrintText()
            Variables.cuy = Variables.cuy + 14
            Variables.b = "Compañía: " & FilesDef.UC(0)
            Variables.cux = 20
            PrintPagoCont.PrintText()
            Variables.cuy = Variables.cuy + 14
            Variables.b = "Fecha/Hora: " & Now.ToString("yyyy-MM-dd HH:mm")
            Variables.cux = 20
            PrintPagoCont.PrintText()
            ' The page number shares the date line's y and sits at x 730.
            Variables.b = "Página " & vIncLPg
            Variables.cux = YSL
            PrintPagoCont.PrintText()
            Variables.cuy = Variables.cuy + 18
            Dim detailCaption As String = band.Header.Caption
            Variables.cux = 20
            Variables.b = detailCaption
            PrintPagoCont.PrintText()

            Variables.cuy = Variables.cuy + 18
            Variables.cux = xBase
            Variables.b = "Fecha"
            PrintPagoCont.PrintText()
            Variables.cux = xDep
            Variables.b = "Departamento"
            PrintPagoCont.PrintText()
            Variables.cux = xProy
            Variables.b = "Proyecto"
            PrintPagoCont.PrintText()
            Variables.cux = xCk
            Variables.b = "Número Ck"
            PrintPagoCont.PrintText()

            For c2 As Integer = 0 To nDataCols - 1
                Variables.cux = wDataCols(c2)
                Variables.b = colsNumeric(c2).Header.Caption
                PrintPagoCont.PrintText()
            Next
            Variables.cux = wneto + 18
            Variables.b = "Total"
            PrintPagoCont.PrintText()
            Variables.cux = wPer + 18
            Variables.b = "%"
            PrintPagoCont.PrintText()
            Variables.cux = wTot
            Variables.b = "Total Neto"
            PrintPagoCont.PrintText()

            Dim yLine As Integer = Variables.cuy + 12
            ' A 750-wide, 0.05-high filled rectangle draws the rule under the column headings.
            Imprimir.PdfPrinter.Document.DrawRectangle(xBase, yLine, 750, 0.05, True, True)
            Variables.cuy = Variables.cuy + v

            While row_ < MostrarPagosCont.UltraGrid1.Rows.Count
                Dim Row As Infragistics.Win.UltraWinGrid.UltraGridRow = MostrarPagosCont.UltraGrid1.Rows(row_)

                ' The page break is checked before printing, so a row never starts below y 760.
                If Variables.cuy > YLimit Then
                    vIncLPg = vIncLPg + 1
                    ' A new page is made by appending page 1 of the template and moving
                    ' CurrentPageNo to it before the header is drawn again.
                    Imprimir.PdfPrinter.Document.AppendPagesFrom(Variables.FileToSave, 1)
                    Imprimir.PdfPrinter.Document.CurrentPageNo = Imprimir.PdfPrinter.Document.CurrentPageNo + 1
                    GoTo NewSL
                End If

                Variables.cux = wBase
                Variables.b = Row.Cells("Fecha").Text
                PrintPagoCont.PrintText()

                Variables.cux = wDep
                Variables.b = Row.Cells("Departamento").Text
                PrintPagoCont.PrintText()

                Variables.cux = wProy
                Variables.b = Row.Cells("Proyecto").Text
                PrintPagoCont.PrintText()

                If Row.Cells.Exists("Número Ck") Then
                    Variables.cux = wCk
                    Variables.b = Row.Cells("Número Ck").Text
                    PrintPagoCont.PrintText()
                End If

                For c2 As Integer = 0 To nDataCols - 1
                    Dim rawVal As String = Row.Cells(colsNumeric(c2).Key).Text
                    ' The text is parsed with the current culture. Blank or unparsable text gives 0.
                    Dim valC As Decimal = Decimal.Zero
                    Decimal.TryParse(rawVal, valC)
                    totDataCols(c2) += valC
                    Variables.cux = xDataCols(c2)
                    Variables.b = FormatNumber(valC, 2)
                    PrintPagoCont.PrintAlignRight()
                Next

                Dim NETO As Decimal = Decimal.Zero
                Decimal.TryParse(Row.Cells(totColumn.Key).Text, NETO)
                Dim PER As Decimal = Decimal.Zero
                Decimal.TryParse(Row.Cells(pctColumn.Key).Text, PER)
                Dim TntoNto As Decimal = Decimal.Zero
                ' TotNeto uses Decimal.TryParse with the current culture instead of Val. Text that
                ' fails to parse leaves TntoNto at zero.
                Decimal.TryParse(Row.Cells(totNetoColumn.Key).Text, TntoNto)
                totServ = totServ + NETO
                TotPer = TotPer + PER
                TotNeto = TotNeto + TntoNto

                Variables.cux = Xneto
                Variables.b = FormatNumber(NETO, 2)
                PrintPagoCont.PrintAlignRight()
                Variables.cux = XPer
                Variables.b = FormatNumber(PER, 2)
                PrintPagoCont.PrintAlignRight()
                Variables.cux = XTot
                Variables.b = FormatNumber(TntoNto, 2)
                PrintPagoCont.PrintAlignRight()

                Variables.cuy = Variables.cuy + v
                row_ = row_ + 1
            End While
            ' Totals and their rules need about three line steps. When these would pass y 760, a
            ' fresh page is started. The While loop then exits at once, so that page holds only
            ' the header and the totals.
            If Variables.cuy + v * 3 > YLimit Then
                vIncLPg = vIncLPg + 1
                Imprimir.PdfPrinter.Document.AppendPagesFrom(Variables.FileToSave, 1)
                Imprimir.PdfPrinter.Document.CurrentPageNo = Imprimir.PdfPrinter.Document.CurrentPageNo + 1
                GoTo NewSL
            End If
            Variables.cuy = Variables.cuy + v

            Variables.cux = wBase
            Variables.b = "TOTALES:"
            PrintPagoCont.PrintText()

            For c2 As Integer = 0 To nDataCols - 1
                Variables.cux = xDataCols(c2)
                Variables.b = FormatNumber(totDataCols(c2), 2)
                PrintPagoCont.PrintAlignRight()
            Next

            Variables.cux = Xneto
            Variables.b = FormatNumber(totServ, 2)
            PrintPagoCont.PrintAlignRight()
            Variables.cux = XPer
            Variables.b = FormatNumber(TotPer, 2)
            PrintPagoCont.PrintAlignRight()
            Variables.cux = XTot
            Variables.b = FormatNumber(TotNeto, 2)
            PrintPagoCont.PrintAlignRight()

            ' For each amount column, three 50-wide, 0.4-high bars start 40 to the right of its x:
            ' one 2 above the totals baseline and two at +11 and +14 forming a double underline. A
            ' column at 350 gets bars from 390 to 440.
            Dim incr As Integer = 50
            Dim yUd As Integer = Variables.cuy - 2
            Dim yDoble As Integer = Variables.cuy + 11
            Dim yTriple As Integer = Variables.cuy + 14
            With Imprimir.PdfPrinter.Document
                For c2 As Integer = 0 To nDataCols - 1
                    Dim xH As Integer = xDataCols(c2) + 40
                    .DrawRectangle(xH, yUd, incr, New Decimal(0.4), True, True)
                    .DrawRectangle(xH, yDoble, incr, New Decimal(0.4), True, True)
                    .DrawRectangle(xH, yTriple, incr, New Decimal(0.4), True, True)
                Next
                Dim xH1 As Integer = Xneto + 40
                .DrawRectangle(xH1, yUd, incr, New Decimal(0.4), True, True)
                .DrawRectangle(xH1, yDoble, incr, New Decimal(0.4), True, True)
                .DrawRectangle(xH1, yTriple, incr, New Decimal(0.4), True, True)
                Dim xH2 As Integer = XPer + 40
                .DrawRectangle(xH2, yUd, incr, New Decimal(0.4), True, True)
                .DrawRectangle(xH2, yDoble, incr, New Decimal(0.4), True, True)
                .DrawRectangle(xH2, yTriple, incr, New Decimal(0.4), True, True)
                Dim xH3 As Integer = XTot + 40
                .DrawRectangle(xH3, yUd, incr, New Decimal(0.4), True, True)
                .DrawRectangle(xH3, yDoble, incr, New Decimal(0.4), True, True)
                .DrawRectangle(xH3, yTriple, incr, New Decimal(0.4), True, True)
            End With

            ' An exception anywhere after initialization is shown in a message box and skips
            ' PrintNow, so nothing is printed.
            Imprimir.ProgressBar1.Value = 100
            PrintPagoCont.PrintNow()
            Imprimir.ProgressBar1.Value = 0

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        PrintPagoCont = Nothing

    End Sub
    ''' <summary>
    ''' Returns, from seven fixed summary column names, those present in ug1 whose data rows sum to
    ''' zero. An empty grid returns every present column.
    ''' </summary>
    Public Function DetectarColsBodyEnCero() As List(Of String)
        Dim body As Infragistics.Win.UltraWinGrid.UltraGridBand = MostarTotPagosFec.ug1.DisplayLayout.Bands(0)
        Dim posiblesNumericas As New List(Of String) From {"T.Serv Prs", "T.Comisión", "T.Renta", "T.Dividendos", "T.Distri Soc", "T.Otr Pagos", "T.Red Bruto"}
        Dim colsBodyEnCero As New List(Of String)

        For Each colName As String In posiblesNumericas
            If body.Columns.Exists(colName) Then

                ' 2️⃣ Calcular suma real solo con filas de datos
                Dim sumDatos As Decimal = 0
                For Each row As Infragistics.Win.UltraWinGrid.UltraGridRow In MostarTotPagosFec.ug1.Rows
                    ' The add row and the filter row hold no data and are left out of the sum.
                    If row.IsAddRow OrElse row.IsFilterRow Then Continue For

                    ' Rows without a Fecha Pago cell are skipped, and so are rows whose date text
                    ' starts with TOTAL. This keeps summary rows out of the sum.
                    If Not row.Cells.Exists("Fecha Pago") Then Continue For
                    Dim strFecha As String = row.Cells("Fecha Pago").Value.ToString().Trim().ToUpperInvariant()
                    If strFecha = "TOTAL" OrElse strFecha.StartsWith("TOTAL") Then Continue For

                    ' Val turns a blank or non-numeric value into 0. Amounts that cancel, such as
                    ' 5 and -5, also sum to zero and mark the column.
                    sumDatos += CDec(Val(row.Cells(colName).Value))
                Next

                ' 4️⃣ Si suma real = 0 → columna calculada y en cero
                If sumDatos = 0 Then
                    colsBodyEnCero.Add(colName)
                End If
            End If
        Next

        ' Names keep the order of the candidate list, whatever the grid column order.
        Return colsBodyEnCero
    End Function


End Module
