Imports Gnostice.PDFOne

Partial Module PrintForms

    ''' <summary>
    ''' Flag that decides whether a heading method starts a new PDF document or adds a page to the
    ''' one already open. False means the next heading is the first page.
    ''' PrintMensualesPorDedHeading sets it to True after its first page, so its later calls append
    ''' a template page instead of setting up the PDF control again.
    ''' </summary>
    Dim Pan As Boolean


    ''' <summary>
    ''' Rewrites the shared valor1 in place. For a known field caption it adds a sample value, so a
    ''' stub layout preview shows realistic content. Captions not listed fall through the Select
    ''' unchanged. Callers must put the caption in valor1 first and read the result back from it
    ''' afterward.
    ''' </summary>
    Public Sub ChangeComprPreview()

        Select Case valor1

            ' Most text captions get ": value" appended, so "Código" becomes "Código:
            ' JuanDPueblo". Money captions instead get " $ amount", for example "Rentas $
            ' 10004.01".
            Case "Código"
                valor1 = valor1 & ": JuanDPueblo"

            Case "Nombre"
                valor1 = valor1 & ": Juan Del Pueblo"

            Case "Núm.Ck"
                valor1 = valor1 & ": 12588"

            Case "Totales Fecha(YTD)"
                ' The YTD sample is a single string containing vbCr, so it splits onto two lines
                ' wherever the printing routine honours the carriage return.
                valor1 = valor1 & ": " &
                    "Total p/Hora: 1500.50 Serv Prest $1550.50 Serv Prest Corp $2500.11 " &
                "Comisiones $3224.20 Rentas $8500.11 " & vbCr &
                "Dividendos $1250.20 Pago Adic 1 $440.50 Pago Adic 2 $116.17"

            Case "Comentario Adicional"
                ' Unlike the other cases, this one replaces the caption instead of appending to
                ' it, so the printed text carries no label.
                valor1 = "Este es un comentario Adicional"


            Case "Fecha Nómina"
                ' The year comes from the last two characters of AnoInUse. With AnoInUse "2023",
                ' "20" & "23" gives "Fecha Nómina: 16/09/2023".
                valor1 = valor1 & ": 16/09/20" & Right(AnoInUse, 2)

            Case "Fecha Cheque"
                valor1 = valor1 & ": 17/09/20" & Right(AnoInUse, 2)

            Case "Tipo Hora 1"
                valor1 = valor1 & ": 7.5000"

            Case "Tipo Hora 1a"
                valor1 = valor1 & ": 7.5500"

            Case "Tipo Hora 2"
                valor1 = valor1 & ": 8.5000"

            Case "Tipo Hora 2a"
                valor1 = valor1 & ": 8.5500"

            Case "Tipo Hora 3"
                valor1 = valor1 & ": 9.5000"

            Case "Tipo Hora 3a"
                valor1 = valor1 & ": 9.5500"

            Case "Horas Sencillas"
                valor1 = valor1 & " $ 1509.55"


            Case "Horas Sencillas1"
                valor1 = valor1 & " $ 1711.11"

            Case "Horas Dobles"
                valor1 = valor1 & " $ 2229.55"

            Case "Horas Dobles1"
                valor1 = valor1 & " $ 1999.55"

            Case "Horas Tiempo y ½"
                valor1 = valor1 & " $ 1081.33"

            Case "Horas Tiempo y ½1"
                valor1 = valor1 & " $ 1311.79"

            Case "Total Sencillo"
                valor1 = valor1 & " $ 13211.79"

            Case "Total Sencillo1"
                valor1 = valor1 & " $ 14001.19"

            Case "Total Dobles"
                valor1 = valor1 & " $ 11333.79"

            Case "Total Dobles1"
                valor1 = valor1 & " $ 13333.91"

            Case "Total Tmpo½"
                valor1 = valor1 & " $ 14111.46"

            Case "Total Tmpo½1"
                valor1 = valor1 & " $ 14666.69"

            Case "Total por Hora"
                valor1 = valor1 & " $ 31666.69"

            Case "Serv Prestados"
                valor1 = valor1 & " $ 10001.01"

            Case "Serv Prestados Corp"
                valor1 = valor1 & " $ 10002.01"

            Case "Comisiones"
                valor1 = valor1 & " $ 10003.01"

            Case "Rentas"
                valor1 = valor1 & " $ 10004.01"

            Case "Intereses No Ira"
                valor1 = valor1 & " $ 10005.01"

            Case "Distr Sociedades"
                valor1 = valor1 & " $ 10005.01"

            Case "Dividendos"
                valor1 = valor1 & " $ 10006.01"

            Case "Otros Pagos"
                valor1 = valor1 & " $ 10007.01"

            Case "Redito Bruto"
                valor1 = valor1 & " $ 10008.01"

            Case "Espectaculos"
                valor1 = valor1 & " $ 10009.01"

            Case "Venta de Propiedad"
                valor1 = valor1 & " $ 10010.01"

            Case "Regalías"
                valor1 = valor1 & " $ 10011.01"

            Case "Regalías135"
                valor1 = valor1 & " $ 10799.01"

            Case "Pagos Indemnización"
                valor1 = valor1 & " $ 10012.01"

            Case "Intereses10305R"
                valor1 = valor1 & " $ 10013.01"

            Case "Intereses10230R"
                valor1 = valor1 & " $ 10314.01"

            Case "Div Fomento Ley 8"
                valor1 = valor1 & " $ 10014.01"

            Case "Dist Plan Pensiones"
                valor1 = valor1 & " $ 10015.01"

            Case "Pagos Remuneracion EQ"
                valor1 = valor1 & " $ 10711.44"

            Case "Salarios Jornales"
                valor1 = valor1 & " $ 10016.01"

            Case "Pago Adicional 1"
                valor1 = valor1 & " $ 10017.01"

            Case "Pago Adicional 2"
                valor1 = valor1 & " $ 10018.01"

            Case "Pago Adicional 3"
                valor1 = valor1 & " $ 10022.03"

            Case "Pago Adicional 4"
                valor1 = valor1 & " $ 10128.01"

            Case "Comentario Pago Adic 1"
                valor1 = valor1 & ": Este es Comentario Pago Adic 1"

            Case "Comentario Pago Adic 2"
                valor1 = valor1 & ": Este es Comentario Pago Adic 2"

            Case "Comentario Pago Adic 3"
                valor1 = valor1 & ": Este es Comentario Pago Adic 3"

            Case "Comentario Pago Adic 4"
                valor1 = valor1 & ": Este es Comentario Pago Adic 4"

            Case "Pagos antes Ded"
                valor1 = valor1 & " $ 10019.01"

            Case "Porciento Retener"
                valor1 = valor1 & "10%"

            Case "Deducción Fija 1"
                valor1 = valor1 & " $ 250.77"

            Case "Deducción Fija 2"
                valor1 = valor1 & " $ 260.77"

            Case "Deducción Fija 3"
                valor1 = valor1 & " $ 270.77"

            Case "Deducción Fija 4"
                valor1 = valor1 & " $ 280.77"

            Case "Comentario Ded Fija 1"
                valor1 = valor1 & ": Este es Comentario Ded Fija 1"

            Case "Comentario Ded Fija 2"
                valor1 = valor1 & ": Este es Comentario Ded Fija 2"

            Case "Comentario Ded Fija 3"
                valor1 = valor1 & ": Este es Comentario Ded Fija 3"

            Case "Comentario Ded Fija 4"
                valor1 = valor1 & ": Este es Comentario Ded Fija 4"


            Case "Total de Pagos"
                valor1 = valor1 & " $ 20222.19"


        End Select

    End Sub

    ''' <summary>
    ''' Draws the portrait page title: UC(0), Vlr(0) and Vlr(1) centred at y 20, 32 and 44, the page
    ''' number on the right, and an underscore rule below. Callers fill Vlr(0) and Vlr(1) first. The
    ''' drawing routines read position from the shared cux/cuy and text from valor1, so each must be
    ''' set before its Print call.
    ''' </summary>
    Public Sub PrintHeadingNowPortrait()
        With Imprimir
            ' The centred lines use cux 240 as their reference x for the portrait width. The
            ' landscape version uses 330.
            cux = 240
            valor1 = UC(0)
            cuy = 20
            .PrintAlignCenter2()

            valor1 = Vlr(0)
            cuy = 32
            .PrintAlignCenter2()

            valor1 = Vlr(1)
            cuy = 44
            .PrintAlignCenter2()

            ' cuy stays at 44, so the page number shares the baseline of the third title line
            ' while cux moves to the right side.
            valor1 = "Página " & PagNum

            cux = 550
            .PrintText()

            ' 116 underscores at y 48 form the rule under the title. The landscape version uses
            ' 152 to span the wider page.
            valor1 = New String("_"c, 116)
            cux = 16
            cuy = 48
            .PrintText2()

        End With

    End Sub

    ''' <summary>
    ''' Same sequence as the portrait heading, with centre x, page-number x and rule length widened
    ''' for a landscape page.
    ''' </summary>
    Public Sub PrintHeadingNowLandScape()
        With Imprimir
            cux = 330
            valor1 = UC(0)
            cuy = 20
            .PrintAlignCenter2()

            valor1 = Vlr(0)
            cuy = 32
            .PrintAlignCenter2()

            valor1 = Vlr(1)
            cuy = 44
            .PrintAlignCenter2()

            valor1 = "Página " & PagNum

            cux = 730
            .PrintText()

            valor1 = New String("_"c, 152)
            cux = 16
            cuy = 48
            .PrintText2()

        End With

    End Sub

    ''' <summary>
    ''' On the first page this prepares the portrait template and opens a new PDF. Otherwise it
    ''' appends the template's first page and advances the current page. It then prints the title,
    ''' three Totales/Retención column pairs, and the row names from Nbre down the left side.
    ''' </summary>
    Public Sub PrintMensualesPorDepHeading()

        ' Template extraction, the print flags and zero margins are set only on the first page.
        ' Later pages reuse those settings.
        If Pan = False Then
            FileToOpen = "NoBorrar.pdf"

            ' UnzipFile is called with the template name and the archive path under AppDir.
            ' FileToSave gets the template's full path inside the GetDratavioPrFolder folder.
            UnzipFile(AppDir & "DratavioFiles\ImpEsp.dll", FileToOpen)
            FileToSave = IO.Path.Combine(GetDratavioPrFolder, FileToOpen)

            ' When answer is 255 after extraction, the heading stops here without drawing. answer
            ' is reset to 0 so the next call does not see the old value.
            If answer = 255 Then
                answer = 0
                Exit Sub
            End If

            PRe = True
            PTy = 1

            MargL = 0
            MargR = 0
            MargT = 0
            MargB = 0
        End If


        With Imprimir

            If Pan = False Then
                .InitializePDFControlFoxit()

            Else
                ' Later pages: page 1 of the template at FileToSave is appended to the open document.
                ' CurrentPageNo is then incremented so the drawing that follows lands on the new
                ' page, not the previous one.
                CType(.PdfPrinter.Document, CstPDFDoc).AppendPagesFrom(FileToSave, "1")
                CType(.PdfPrinter.Document, CstPDFDoc).CurrentPageNo += 1
            End If

            Vlr(0) = "Cálculo de Totales Mensuales por Dep / Proy / Cat"
            ' The subtitle is the period, MesCubre, as in the one-line report.
            Vlr(1) = MesCubre

            PrintHeadingNowPortrait()

            ' Column titles sit at y 60, just below the rule drawn at y 48.
            cuy = 60

            cux = 20
            valor1 = "Descripción"
            .PrintText()

            ' The three Totales/Retención pairs start at x 200, 340 and 480. Each Retención title
            ' is 50 units to the right of its Totales.
            cux = 200
            valor1 = "Totales"
            .PrintText()

            cux = 250
            valor1 = "Retención"
            .PrintText()

            cux = 340
            valor1 = "Totales"
            .PrintText()

            cux = 390
            valor1 = "Retención"
            .PrintText()

            cux = 480
            valor1 = "Totales"
            .PrintText()

            cux = 530
            valor1 = "Retención"
            .PrintText()

            cux = 20

            ' Row names start at y 94 and move down 12 per entry. With UBound(Nbre) = 3, rows
            ' print at y 94, 106 and 118.
            cy1 = 12
            cuy = 94


            ' The loop starts at index 1, so Nbre(0) is never printed. An array holding only
            ' element 0 prints no rows.
            For i = 1 To UBound(Nbre)

                valor1 = Nbre(i)
                .PrintText()

                cuy += cy1

            Next

        End With

    End Sub

    ''' <summary>
    ''' Landscape counterpart for the deduction detail report, with the same first-page versus
    ''' append logic. Its column row lists name and date, then four fixed deductions, each followed
    ''' by its comment column.
    ''' </summary>
    Public Sub PrintMensualesPorDedHeading()

        If Pan = False Then
            FileToOpen = "NoBorrarLandScape.pdf"

            UnzipFile(AppDir & "DratavioFiles\ImpEsp.dll", FileToOpen)
            FileToSave = IO.Path.Combine(GetDratavioPrFolder, FileToOpen)

            If answer = 255 Then
                answer = 0
                Exit Sub
            End If

            PRe = True
            PTy = 1

            MargL = 0
            MargR = 0
            MargT = 0
            MargB = 0
        End If


        With Imprimir

            If Pan = False Then
                .InitializePDFControlFoxit()

            Else
                ' Appends page 1 of the template from the full FileToSave path and moves
                ' CurrentPageNo onto that page.
                CType(.PdfPrinter.Document, CstPDFDoc).AppendPagesFrom(FileToSave, "1")
                CType(.PdfPrinter.Document, CstPDFDoc).CurrentPageNo += 1
            End If

            ' Set after the first page exists, so every later call takes the append branch while
            ' Pan stays True.
            Pan = True

            Vlr(0) = "Detalle de Deducciones"
            ' The subtitle is MesCubre, supplied by the caller.
            Vlr(1) = MesCubre

            PrintHeadingNowLandScape()

            cuy = 60

            cux = 20
            valor1 = "Nombre"
            .PrintText()

            cux = 138
            valor1 = "Fecha"
            .PrintText()

            ' Each fixed-deduction column has its comment column 50 units to its right. The pairs
            ' are spaced 140 or 150 apart: 170/220, 320/370, 460/510, 600/650.
            cux = 170
            valor1 = "Ded Fija 1"
            .PrintText()

            cux = 220
            valor1 = "Comentario DF1"
            .PrintText()

            cux = 320
            valor1 = "Ded Fija 2"
            .PrintText()

            cux = 370
            valor1 = "Comentario DF2"
            .PrintText()

            cux = 460
            valor1 = "Ded Fija 3"
            .PrintText()

            cux = 510
            valor1 = "Comentario DF3"
            .PrintText()

            cux = 600
            valor1 = "Ded Fija 4"
            .PrintText()

            cux = 650
            valor1 = "Comentario DF4"
            .PrintText()

        End With
    End Sub

    ''' <summary>
    ''' Ignores Pan and always extracts the portrait template and sets up a new document. It prints
    ''' a yearly title and two column headings, and draws no rows itself.
    ''' </summary>
    Public Sub PrintMensualesRetencionHeading()


        FileToOpen = "NoBorrar.pdf"

        UnzipFile(AppDir & "DratavioFiles\ImpEsp.dll", FileToOpen)
        FileToSave = IO.Path.Combine(GetDratavioPrFolder, FileToOpen)

        ' Same early exit as the other headings: 255 is cleared to 0 and nothing is drawn.
        If answer = 255 Then
            answer = 0
            Exit Sub
        End If


        PRe = True
        PTy = 1

        MargL = 0
        MargR = 0
        MargT = 0
        MargB = 0

        With Imprimir

            .InitializePDFControlFoxit()


            Vlr(0) = "Totales de Retencion por Mes"
            ' The subtitle is built from AnoInUse, so AnoInUse "2023" prints "Para el Año: 2023".
            Vlr(1) = "Para el Año: " & AnoInUse

            PrintHeadingNowPortrait()

            cuy = 60

            ' "Meses" at x 140 and "Retención Total" at x 300 share y 60, the same column-title
            ' row the other reports use.
            cux = 140
            valor1 = "Meses"
            .PrintText()

            cux = 300
            valor1 = "Retención Total"
            .PrintText()
        End With
    End Sub

End Module
