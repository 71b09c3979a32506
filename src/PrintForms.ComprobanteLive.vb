Imports Gnostice.PrintEngine
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Gnostice.PDFOne
Imports System.Drawing.Drawing2D
Imports Gnostice.PDFOne.Security
Imports MySqlConnector

Partial Module PrintForms

    ''' <summary>
    ''' Builds the vouchers for one batch of the payee IDs in CkCompTPrn into the PDF control of the
    ''' Imprimir form. It reads the field layout and the payments for the selected pay date, writes
    ''' each configured field at its template position, and stacks three vouchers per page. It then
    ''' hands over to FinalizarCk, or, on cancel, tears the document down. Batch bounds come from
    ''' Imprimir.CkLoteInicio and CkLoteCantidad, so the caller can run the list in several calls.
    ''' </summary>
    Public Sub PrintComprobanteLive()
        Dim tComp As New DataTable
        Dim tPagos As New DataTable
        Dim cYPos As Integer
        Dim j As Integer
        Dim p As Integer
        'Determine el rango del lote
        Dim loteInicio As Integer = Math.Max(0, Imprimir.CkLoteInicio)
        Dim loteCant As Integer = Imprimir.CkLoteCantidad
        ' A count of zero or less means no batch size was set, so the batch runs to the end of the
        ' list.
        If loteCant < 1 Then loteCant = CkCompTPrn.Count

        ' The end index is inclusive and clipped to the last list entry; for example start 5,
        ' count 10 and a list of 12 give loteFin = min(14, 11) = 11.
        Dim loteFin As Integer = Math.Min(loteInicio + loteCant - 1, CkCompTPrn.Count - 1)
        ' An empty list, or a start past the end (start 15 with 12 entries gives loteFin 11),
        ' leaves nothing to print, so the method returns before touching the template, the
        ' database or the form.
        If CkCompTPrn.Count = 0 OrElse loteInicio > loteFin Then
            Exit Sub
        End If
        ' Number of list entries in this batch, 7 in the example above; it drives page appends and
        ' the batch progress bar.
        Dim totalComprobantesLote As Integer = loteFin - loteInicio + 1

        ' The template path stays in FileToOpen because the same file is appended again for every
        ' new page further down.
        FileToOpen = AppDir & "DratavioFiles\DratavioEspDC.spsc"
        If Not IO.File.Exists(FileToOpen) Then
            MsgId = "FaltaArchivoPDF"
            ErrMsgDialog.ShowDialog()
            Exit Sub
        End If
        Dim comprobantes As MySqlDataAdapter
        Dim cPagos As String
        Dim pagos As MySqlDataAdapter

        ' The layout and the day's payments are read once, up front, into DataTables, and the
        ' connection is closed before any drawing starts; only the YTD field reopens a connection
        ' per voucher.
        Using con As New MySqlConnection(Database.GetMariaConString)
            con.Open()
            comprobantes = New MySqlDataAdapter("SELECT * FROM comprobanteconf", con)
            comprobantes.Fill(tComp)
            ' With no layout rows nothing could be drawn; the Exit Sub inside Using still closes
            ' the connection, and the progress controls have not yet been shown.
            If tComp.Rows.Count = 0 Then
                MsgBox("Debe configurar los comprobantes antes de imprimir.", MsgBoxStyle.Exclamation,
                   "Configuración de Comprobantes")
                Exit Sub
            End If
            ' Every payment row for the pay date in valor8 is loaded here; vouchers later pick
            ' their row from this table by pID rather than querying one at a time.
            cPagos = "SELECT * FROM pagos WHERE pFechaPag=@fecha"
            pagos = New MySqlDataAdapter(cPagos, con)
            pagos.SelectCommand.Parameters.AddWithValue("@fecha", valor8)
            pagos.Fill(tPagos)
        End Using

        ' The progress controls are shown and painted before the PDF control is set up, so the
        ' form already reflects that printing has begun.
        With Imprimir
            .ub12.Visible = True
            .ub12.Enabled = True
            .ub12.BringToFront()
            .ProgressBar3.Visible = True
            .ProgressBar3.Minimum = 0
            .ProgressBar3.Maximum = 100
            ' Only the first batch resets the bar; later batches leave the value from the previous
            ' call in place.
            If loteInicio = 0 Then .ProgressBar3.Value = 0
            .Refresh()
            Application.DoEvents()
            ' InitializePDFControl runs only after the checks above pass, so an early return never
            ' starts a document.
            .InitializePDFControl()
        End With

        ' Indexes are positions in CkCompTPrn, from loteInicio to loteFin inclusive.
        For i As Integer = loteInicio To loteFin
            ' DoEvents lets pending form events such as a cancel click run, which is how
            ' CancelPrintNow can become true while this loop is busy; the same check is repeated
            ' around each slow step below.
            Application.DoEvents()
            If Imprimir.CancelPrintNow Then GoTo CancelledLive
            b = CkCompTPrn(i)
            ' The ID is placed in b and quoted into a DataTable filter on pID. An ID with no
            ' payment on the pay date is skipped without taking a slot, since j, p and cYPos only
            ' advance further down.
            Dim pagosRows As DataRow() = tPagos.Select("pID='" & b & "'")
            If pagosRows.Length = 0 Then
                Continue For
            End If
            ' When several payment rows share the ID, only the first one is printed.
            Dim tPago As DataRow = pagosRows(0)
            ' Each layout row is one field. Its name picks the text, comTPos plus the slot offset
            ' cYPos gives the vertical position, and comLPos gives the horizontal one. Fields are
            ' drawn in the order the table returned them.
            For Each r As DataRow In tComp.Rows
                Application.DoEvents()
                If Imprimir.CancelPrintNow Then GoTo CancelledLive
                cuy = r("comTPos") + cYPos
                cux = r("comLPos")
                f = r("comNomCampo")
                ' Any field name with no matching case leaves this empty, and the check after the
                ' Select skips it, so unknown layout entries print nothing.
                Dim dataToPrint As String = ""
                Dim tgrt As Decimal = 0.00
                Select Case f
                    Case "Código"
                        dataToPrint = f & ": " & tPago.Item("codigo")
                    ' Name parts are trimmed and only non-blank ones are joined with single
                    ' spaces; pNombre "X", a blank pInicial, pApePat "Y" and a blank pApeMat give
                    ' "Nombre: X Y".
                    Case "Nombre"
                        dataToPrint = tPago.Item("pNombre").ToString.Trim
                        If Trim(tPago.Item("pInicial").ToString) <> "" Then dataToPrint = dataToPrint & " " &
                            Trim(tPago.Item("pInicial").ToString)
                        If Trim(tPago.Item("pApePat").ToString) <> "" Then dataToPrint = dataToPrint & " " &
                            Trim(tPago.Item("pApePat").ToString)
                        If Trim(tPago.Item("pApeMat").ToString) <> "" Then dataToPrint = dataToPrint & " " &
                            Trim(tPago.Item("pApeMat").ToString)
                        dataToPrint = "Nombre: " & dataToPrint
                    ' Non-blank address parts are joined with spaces, except that the state is
                    ' preceded by a comma; the final Trim drops a leading space when pDir1 is
                    ' blank.
                    Case "DireccionToda"
                        Dim dir1 As String = ""
                        If Trim(tPago.Item("pDir1").ToString) <> "" Then dir1 = dir1 & Trim(tPago.Item("pDir1").ToString)
                        If Trim(tPago.Item("pDir2").ToString) <> "" Then dir1 = dir1 & " " & Trim(tPago.Item("pDir2").ToString)
                        If Trim(tPago.Item("pPueblo").ToString) <> "" Then dir1 = dir1 & " " & Trim(tPago.Item("pPueblo").ToString)
                        If Trim(tPago.Item("pEstado").ToString) <> "" Then dir1 = dir1 & ", " & Trim(tPago.Item("pEstado").ToString)
                        If Trim(tPago.Item("pZip").ToString) <> "" Then dir1 = dir1 & " " & Trim(tPago.Item("pZip").ToString)
                        dataToPrint = Trim(dir1)
                    Case "Seg Soc Subcontratado"
                        b = tPago.Item("codigo").ToString : GetContratadoDir()
                        dataToPrint = "Seguro Social: " & Format(Val(valor14), "###-##-####")
                    Case "Departamento"
                        dataToPrint = "Departamento: " & tPago.Item("PDepartamento")
                    Case "Proyecto"
                        dataToPrint = "Proyecto: " & tPago.Item("pProyecto")
                    Case "Categoría"
                        dataToPrint = "Categoría: " & tPago.Item("pCategoria")
                    ' Adds the 22 withholding amount columns, the same set used for pSum1 under
                    ' Pago Neto, and prints their sum after the percentage in pPorcRet.
                    Case "Porciento Retener"
                        Dim sumR As Decimal = 0.00
                        sumR = sumR + Val(tPago.Item("pServPresR"))
                        sumR = sumR + Val(tPago.Item("pSPresCorpR"))
                        sumR = sumR + Val(tPago.Item("pComisionR"))
                        sumR = sumR + Val(tPago.Item("pRentaR"))
                        sumR = sumR + Val(tPago.Item("pDividendosR"))
                        sumR = sumR + Val(tPago.Item("pDistSocieR"))
                        sumR = sumR + Val(tPago.Item("pOtrosPagosR"))
                        sumR = sumR + Val(tPago.Item("pReditoBrutoR"))
                        sumR = sumR + Val(tPago.Item("pPagIndemR"))
                        sumR = sumR + Val(tPago.Item("pVentaPropiR"))
                        sumR = sumR + Val(tPago.Item("pRegaliasR"))
                        sumR = sumR + Val(tPago.Item("pSalarJornR"))
                        sumR = sumR + Val(tPago.Item("pEspectaculosR"))
                        sumR = sumR + Val(tPago.Item("pRegalias135R"))
                        sumR = sumR + Val(tPago.Item("pInt102305R"))
                        sumR = sumR + Val(tPago.Item("pDivFoLey8R"))
                        sumR = sumR + Val(tPago.Item("pDistPlnPenR"))
                        sumR = sumR + Val(tPago.Item("pRemEqDepR"))
                        sumR = sumR + Val(tPago.Item("pInt102304R"))
                        sumR = sumR + Val(tPago.Item("pDiv102325R"))
                        sumR = sumR + Val(tPago.Item("pDiv106211R"))
                        sumR = sumR + Val(tPago.Item("pDiv106208R"))
                        ' The percentage is shown with no decimals and the sum with two; pPorcRet
                        ' 10 and withholdings totalling 100 print "Porc Retenido: 10% --- 100.00".
                        dataToPrint = "Porc Retenido: " & FormatNumber(tPago.Item("pPorcRet"), 0) & "% --- " &
                            FormatNumber(sumR, 2)
                    Case "Fecha Nómina"
                        dataToPrint = "Período de: " & FormatFecha(tPago.Item("pFechaPag"))
                    Case "Fecha Cheque"
                        ' This date comes from the text of the ImprimirCkComp date box, so every
                        ' voucher in the run shows the same value.
                        dataToPrint = "Fecha del Comprobante: " & FormatFecha(ImprimirCkComp.mbFecha.Text)
                    Case "Num. Ck"
                        ' The check number is printed bare, with no label.
                        dataToPrint = tPago.Item("pNumeroCk")
                    Case "Serv Prestados"
                        dataToPrint = "Serv Prestados: " & FormatNumber(tPago.Item("pTServPres"), 2)
                    Case "Comisiones"
                        dataToPrint = "Comisiones: " & FormatNumber(tPago.Item("pComision"), 2)
                    Case "Rentas"
                        dataToPrint = "Rentas: " & FormatNumber(tPago.Item("pRenta"), 2)
                    Case "Otros Pagos"
                        dataToPrint = "Otros Pagos: " & FormatNumber(tPago.Item("pOtrosPagos"), 2)
                    Case "Serv Prestados Corp"
                        dataToPrint = "Serv Prestados Corp: " & FormatNumber(tPago.Item("pSPresCorp"), 2)
                    Case "Distr Sociedades"
                        dataToPrint = "Distr Sociedades: " & FormatNumber(tPago.Item("pDistSocie"), 2)
                    Case "Dividendos"
                        dataToPrint = "Dividendos: " & FormatNumber(tPago.Item("pDividendos"), 2)
                    Case "Redito Bruto"
                        dataToPrint = "Redito Bruto: " & FormatNumber(tPago.Item("pReditoBruto"), 2)
                    Case "Espectáculos"
                        dataToPrint = "Espectáculos: " & FormatNumber(tPago.Item("pEspectaculos"), 2)
                    Case "Venta Propiedad"
                        dataToPrint = "Venta Propiedad: " & FormatNumber(tPago.Item("pVentaPropi"), 2)
                    Case "Regalías"
                        dataToPrint = "Regalías: " & FormatNumber(tPago.Item("pRegalias"), 2)
                    Case "Regalías135"
                        dataToPrint = "Regalías135: " & FormatNumber(tPago.Item("pRegalias135"), 2)
                    Case "Pagos Indemnización"
                        dataToPrint = "Pagos Indemnización: " & FormatNumber(tPago.Item("pPagIndem"), 2)
                    Case "Div Fomento Ley 8"
                        dataToPrint = "Div Fomento Ley 8: " & FormatNumber(tPago.Item("pDivFoLey8"), 2)
                    Case "Intereses10305R"
                        dataToPrint = "Intereses10305R: " & FormatNumber(tPago.Item("pInt102305"), 2)
                    Case "Intereses10230R"
                        dataToPrint = "Intereses10230R: " & FormatNumber(tPago.Item("pInt102304"), 2)
                    Case "Pagos Remuneracion EQ"
                        dataToPrint = "Pagos Remuneracion EQ: " & FormatNumber(tPago.Item("pRemEqDep"), 2)
                    Case "Dist Plan Pensiones"
                        dataToPrint = "Dist Plan Pensiones: " & FormatNumber(tPago.Item("pDistPlnPen"), 2)
                    Case "Salarios Jornales"
                        dataToPrint = "Salarios Jornales: " & FormatNumber(tPago.Item("pSalarJorn"), 2)
                    Case "Prima Seg Pagada"
                        dataToPrint = "Prima Seg Pagada: " & FormatNumber(tPago.Item("pPrimaSeg"), 2)
                    Case "Serv Telecom"
                        dataToPrint = "Serv Telecom: " & FormatNumber(tPago.Item("pTelecomu"), 2)
                    Case "Anuncios Pagados"
                        dataToPrint = "Anuncios Pagados: " & FormatNumber(tPago.Item("pAnuncios"), 2)
                    Case "Div 1162.11"
                        dataToPrint = "Div 1162.11: " & FormatNumber(tPago.Item("pDiv106211"), 2)
                    Case "Div 1162.18"
                        dataToPrint = "Div 1162.18: " & FormatNumber(tPago.Item("pDiv106218"), 2)
                    Case "Div 1123.25"
                        dataToPrint = "Div 1123.25: " & FormatNumber(tPago.Item("pDiv102325"), 2)
                    Case "Div 1112.01"
                        dataToPrint = "Div 1112.01: " & FormatNumber(tPago.Item("pDiv1112"), 2)
                    Case "Condonacion Deuda"
                        dataToPrint = "Condonacion Deuda: " & FormatNumber(tPago.Item("pConDeuda"), 2)
                    Case "Otros Intereses"
                        dataToPrint = "Otros Intereses: " & FormatNumber(tPago.Item("pOtrosInter"), 2)
                    Case "Herramientas Virtuales y Technolog"
                        dataToPrint = "Herramientas Virtuales y Technolog: " & FormatNumber(tPago.Item("pHerramient"), 2)
                    Case "Deducción Fija 1"
                        dataToPrint = "Deducción Fija 1: " & FormatNumber(tPago.Item("pDedFij1"), 2)
                    Case "Deducción Fija 2"
                        dataToPrint = "Deducción Fija 2: " & FormatNumber(tPago.Item("pDedFij2"), 2)
                    Case "Deducción Fija 3"
                        dataToPrint = "Deducción Fija 3: " & FormatNumber(tPago.Item("pDedFij3"), 2)
                    Case "Deducción Fija 4"
                        dataToPrint = "Deducción Fija 4: " & FormatNumber(tPago.Item("pDedFij4"), 2)
                    Case "Pago Adicional 1"
                        dataToPrint = "Pago Adicional 1: " & FormatNumber(tPago.Item("pPagAdic1"), 2)
                    Case "Pago Adicional 2"
                        dataToPrint = "Pago Adicional 2: " & FormatNumber(tPago.Item("pPagAdic2"), 2)
                    Case "Pago Adicional 3"
                        dataToPrint = "Pago Adicional 3: " & FormatNumber(tPago.Item("pPagAdic3"), 2)
                    Case "Pago Adicional 4"
                        dataToPrint = "Pago Adicional 4: " & FormatNumber(tPago.Item("pPagAdic4"), 2)
                    ' Sum of the four fixed deduction columns, which Pago Neto also subtracts.
                    Case "Total Ded Fija"
                        Dim TDed As Decimal = Val(tPago.Item("pDedFij1")) + Val(tPago.Item("pDedFij2")) +
                            Val(tPago.Item("pDedFij3")) + Val(tPago.Item("pDedFij4"))
                        dataToPrint = "Total Ded Fija: " & FormatNumber(TDed, 2)
                    Case "Total Pag Adic"
                        Dim TDed As Decimal = Val(tPago.Item("pPagAdic1")) + Val(tPago.Item("pPagAdic2")) +
                            Val(tPago.Item("pPagAdic3")) + Val(tPago.Item("pPagAdic4"))
                        dataToPrint = "Total Pag Adic: " & FormatNumber(TDed, 2)
                    Case "Comentario Adicional"
                        dataToPrint = "Comentario: " & tPago.Item("pComAdic")
                    Case "Comentario Pago Adic 1"
                        dataToPrint = "Comentario Pag Ad1: " & tPago.Item("pComPAdi1")
                    Case "Comentario Pago Adic 2"
                        dataToPrint = "Comentario Pag Ad2: " & tPago.Item("pComPAdi2")
                    Case "Comentario Pago Adic 3"
                        dataToPrint = "Comentario Pag Ad3: " & tPago.Item("pComPAdi3")
                    Case "Comentario Pago Adic 4"
                        dataToPrint = "Comentario Pag Ad4: " & tPago.Item("pComPAdi4")
                    Case "Comentario Ded Fija 1"
                        dataToPrint = "Comentario Ded Fij1: " & tPago.Item("pDFiCom1")
                    Case "Comentario Ded Fija 2"
                        dataToPrint = "Comentario Ded Fij2: " & tPago.Item("pDFiCom2")
                    Case "Comentario Ded Fija 3"
                        dataToPrint = "Comentario Ded Fij3: " & tPago.Item("pDFiCom3")
                    Case "Comentario Ded Fija 4"
                        dataToPrint = "Comentario Ded Fij4: " & tPago.Item("pDFiCom4")
                    ' Adds 26 payment columns, a wider set than the seven base payments used by
                    ' Pago Neto. It also includes the no-withholding, contractor and other income
                    ' columns plus the four additional payments.
                    Case "Total de Pagos", "Pag antes Ded"
                        tgrt = tgrt + Val(tPago.Item("pTServPres"))
                        tgrt = tgrt + Val(tPago.Item("pSPresCorp"))
                        tgrt = tgrt + Val(tPago.Item("pComision"))
                        tgrt = tgrt + Val(tPago.Item("pRenta"))
                        tgrt = tgrt + Val(tPago.Item("pDistSocie"))
                        tgrt = tgrt + Val(tPago.Item("pDividendos"))
                        tgrt = tgrt + Val(tPago.Item("pOtrosPagos"))
                        tgrt = tgrt + Val(tPago.Item("pNoSujaReta"))
                        tgrt = tgrt + Val(tPago.Item("pNoSujaRetb"))
                        tgrt = tgrt + Val(tPago.Item("pReditoBruto"))
                        tgrt = tgrt + Val(tPago.Item("pEspectaculos"))
                        tgrt = tgrt + Val(tPago.Item("pVentaPropi"))
                        tgrt = tgrt + Val(tPago.Item("pRegalias"))
                        tgrt = tgrt + Val(tPago.Item("pRegalias135"))
                        tgrt = tgrt + Val(tPago.Item("pPagIndem"))
                        tgrt = tgrt + Val(tPago.Item("pDivFoLey8"))
                        tgrt = tgrt + Val(tPago.Item("pInt102305"))
                        tgrt = tgrt + Val(tPago.Item("pInt102304"))
                        tgrt = tgrt + Val(tPago.Item("pRemEqDep"))
                        tgrt = tgrt + Val(tPago.Item("pDistPlnPen"))
                        tgrt = tgrt + Val(tPago.Item("pSalarJorn"))
                        tgrt = tgrt + Val(tPago.Item("pContrIndep"))
                        tgrt = tgrt + Val(tPago.Item("pPagAdic1"))
                        tgrt = tgrt + Val(tPago.Item("pPagAdic2"))
                        tgrt = tgrt + Val(tPago.Item("pPagAdic3"))
                        tgrt = tgrt + Val(tPago.Item("pPagAdic4"))
                        dataToPrint = f & ": " & FormatNumber(tgrt, 2)
                    Case "Compañía"
                        dataToPrint = UC(0)
                    Case "Energía Eléctrica"
                        dataToPrint = "Energía Eléctrica: " & FormatNumber(tPago.Item("pEnergiaEle"), 2)
                    Case "Agua y Alcantarillado"
                        dataToPrint = "Agua y Alcantarillado: " & FormatNumber(tPago.Item("pAguaAlcant"), 2)
                    Case "Cuotas de Colegiación"
                        dataToPrint = "Cuotas de Colegiación: " & FormatNumber(tPago.Item("pCuotasCole"), 2)
                    Case "Educ Cont Prof y Ofcios"
                        dataToPrint = "Educ Cont Prof y Ofcios: " & FormatNumber(tPago.Item("pEducProfOf"), 2)
                    Case "Cuota Mant Asoc Cond"
                        dataToPrint = "Cuota Mant Asoc Cond: " & FormatNumber(tPago.Item("pMantAsocCo"), 2)
                    Case "Div Suj Pref Esp-480.6B"
                        dataToPrint = "Div Suj Pref Esp-480.6B: " & FormatNumber(tPago.Item("pDivPrefe6B"), 2)
                    Case "Div Suj Pref Esp-480.6C"
                        dataToPrint = "Div Suj Pref Esp-480.6C: " & FormatNumber(tPago.Item("pDivPrefe6C"), 2)
                    Case "Div bajo ley 14-2017"
                        dataToPrint = "Div bajo ley 14-2017: " & FormatNumber(tPago.Item("pDivLey1417"), 2)
                    Case "Div Sujetos al 15%"
                        dataToPrint = "Div Sujetos al 15%: " & FormatNumber(tPago.Item("pDiviSuj15p"), 2)
                    Case "S.Prest. Contr Ind"
                        dataToPrint = "S.Prest. Contr Ind: " & FormatNumber(tPago.Item("pContrIndep"), 2)
                    Case "P. No Sujetos Retención"
                        dataToPrint = "P. No Sujetos Retención: " & FormatNumber(tPago.Item("pNoSujaReta"), 2)
                    Case "P. No Suj Ret. Fuera PR"
                        dataToPrint = "P. No Suj Ret. Fuera PR: " & FormatNumber(tPago.Item("pNoSujaRetb"), 2)
                    ' Hour-type fields are formatted with four decimals, unlike the amounts, which
                    ' use two.
                    Case "Tipo Hora 1"
                        dataToPrint = "Tipo Hora 1: " & FormatNumber(tPago.Item("pTipoHra1"), 4)
                    Case "Tipo Hora 1a"
                        dataToPrint = "Tipo Hora 1a: " & FormatNumber(tPago.Item("pTipoHra2"), 4)
                    Case "Tipo Hora 2"
                        dataToPrint = "Tipo Hora 2: " & FormatNumber(tPago.Item("pTipoHra3"), 4)
                    Case "Tipo Hora 2a"
                        dataToPrint = "Tipo Hora 2a: " & FormatNumber(tPago.Item("pTipoHra4"), 4)
                    Case "Tipo Hora 3"
                        dataToPrint = "Tipo Hora 3: " & FormatNumber(tPago.Item("pTipoHra5"), 4)
                    Case "Tipo Hora 3a"
                        dataToPrint = "Tipo Hora 3a: " & FormatNumber(tPago.Item("pTipoHra6"), 4)
                    Case "Horas Sencillas"
                        dataToPrint = "Hrs Senc: " & FormatNumber(tPago.Item("pHrsSencA"), 2)
                    Case "Horas Sencillas1"
                        dataToPrint = "Hrs Senc1: " & FormatNumber(tPago.Item("pHrsSencB"), 2)
                    Case "Horas Dobles"
                        dataToPrint = "Hrs Dbl: " & FormatNumber(tPago.Item("pHrsDoblA"), 2)
                    Case "Horas Dobles1"
                        dataToPrint = "Hrs Dbl1: " & FormatNumber(tPago.Item("pHrsDoblB"), 2)
                    Case "Horas Tiempo y ½"
                        dataToPrint = "Hrs TMed: " & FormatNumber(tPago.Item("pHrsTMeA"), 2)
                    Case "Horas Tiempo y ½1"
                        dataToPrint = "Hrs TMed1: " & FormatNumber(tPago.Item("pHrsTMeB"), 2)
                    Case "Total Sencillo"
                        dataToPrint = "Total Sencillo: " & FormatNumber(tPago.Item("pTotSenA"), 2)
                    Case "Total Sencillo1"
                        dataToPrint = "Total Sencillo1: " & FormatNumber(tPago.Item("pTotSenB"), 2)
                    Case "Total Doble"
                        dataToPrint = "Total Doble: " & FormatNumber(tPago.Item("pTotDobA"), 2)
                    Case "Total Doble1"
                        dataToPrint = "Total Doble1: " & FormatNumber(tPago.Item("pTotDobB"), 2)
                    Case "Total Tiempo ½"
                        dataToPrint = "Total Tiempo ½: " & FormatNumber(tPago.Item("pTotTMeA"), 2)
                    Case "Total Tiempo ½1"
                        dataToPrint = "Total Tiempo ½1: " & FormatNumber(tPago.Item("pTotTMeB"), 2)
                    Case "Total Por Hora"
                        dataToPrint = "Total P/Hra: " & FormatNumber(tPago.Item("pTotPHora"), 2)
                    ' Net pay is the seven base payment columns plus the four additional payments,
                    ' minus the 22 withholding columns and the four fixed deductions.
                    Case "Pago Neto"
                        Dim PagEs As Decimal = 0.00
                        Dim pSum1 As Decimal = 0.00
                        Dim pSum2 As Decimal = 0.00
                        Dim pAdic As Decimal = 0.00
                        PagEs = PagEs + Val(tPago.Item("pTServPres"))
                        PagEs = PagEs + Val(tPago.Item("pSPresCorp"))
                        PagEs = PagEs + Val(tPago.Item("pComision"))
                        PagEs = PagEs + Val(tPago.Item("pRenta"))
                        PagEs = PagEs + Val(tPago.Item("pDistSocie"))
                        PagEs = PagEs + Val(tPago.Item("pDividendos"))
                        PagEs = PagEs + Val(tPago.Item("pOtrosPagos"))
                        pSum1 = pSum1 + Val(tPago.Item("pServPresR"))
                        pSum1 = pSum1 + Val(tPago.Item("pSPresCorpR"))
                        pSum1 = pSum1 + Val(tPago.Item("pComisionR"))
                        pSum1 = pSum1 + Val(tPago.Item("pRentaR"))
                        pSum1 = pSum1 + Val(tPago.Item("pDividendosR"))
                        pSum1 = pSum1 + Val(tPago.Item("pDistSocieR"))
                        pSum1 = pSum1 + Val(tPago.Item("pOtrosPagosR"))
                        pSum1 = pSum1 + Val(tPago.Item("pReditoBrutoR"))
                        pSum1 = pSum1 + Val(tPago.Item("pPagIndemR"))
                        pSum1 = pSum1 + Val(tPago.Item("pVentaPropiR"))
                        pSum1 = pSum1 + Val(tPago.Item("pRegaliasR"))
                        pSum1 = pSum1 + Val(tPago.Item("pSalarJornR"))
                        pSum1 = pSum1 + Val(tPago.Item("pEspectaculosR"))
                        pSum1 = pSum1 + Val(tPago.Item("pRegalias135R"))
                        pSum1 = pSum1 + Val(tPago.Item("pInt102305R"))
                        pSum1 = pSum1 + Val(tPago.Item("pDivFoLey8R"))
                        pSum1 = pSum1 + Val(tPago.Item("pDistPlnPenR"))
                        pSum1 = pSum1 + Val(tPago.Item("pRemEqDepR"))
                        pSum1 = pSum1 + Val(tPago.Item("pInt102304R"))
                        pSum1 = pSum1 + Val(tPago.Item("pDiv102325R"))
                        pSum1 = pSum1 + Val(tPago.Item("pDiv106211R"))
                        pSum1 = pSum1 + Val(tPago.Item("pDiv106208R"))
                        pSum2 = pSum2 + Val(tPago.Item("pDedFij1"))
                        pSum2 = pSum2 + Val(tPago.Item("pDedFij2"))
                        pSum2 = pSum2 + Val(tPago.Item("pDedFij3"))
                        pSum2 = pSum2 + Val(tPago.Item("pDedFij4"))
                        pAdic = pAdic + Val(tPago.Item("pPagAdic1"))
                        pAdic = pAdic + Val(tPago.Item("pPagAdic2"))
                        pAdic = pAdic + Val(tPago.Item("pPagAdic3"))
                        pAdic = pAdic + Val(tPago.Item("pPagAdic4"))
                        ' For example pTServPres 1000, one additional payment of 25, withholdings
                        ' of 100 and a fixed deduction of 50 give 1000 + 25 - (100 + 50) = 875.00.
                        dataToPrint = "Pago Neto: " & FormatNumber(PagEs + pAdic - (pSum1 + pSum2), 2)
                    ' Year-to-date totals are the only field that queries the database per
                    ' voucher, which makes this the slowest case; that is why cancel is checked
                    ' before and after the query and inside its loop.
                    Case "Totales Fecha (YTD)"
                        'Verifica cancelación antes de iniciar tarea larga de red
                        Application.DoEvents()
                        If Imprimir.CancelPrintNow Then GoTo CancelledLive
                        Dim rows As New DataTable
                        'Descargo los comprobantes al DataTable
                        Dim c = "SELECT * FROM pagos WHERE codigo=@codigo AND pFechaSer BETWEEN @desde AND @hasta"
                        Using con As New MySqlConnection(Database.GetMariaConString)
                            con.Open()
                            Dim comprobante As New MySqlDataAdapter(c, con)
                            comprobante.SelectCommand.Parameters.AddWithValue("@codigo", tPago.Item("codigo").ToString)
                            ' The range is the year in AnoInUse with 0101 and 1231 appended,
                            ' matched against pFechaSer for every row of this payee code, not just
                            ' the current pay date.
                            comprobante.SelectCommand.Parameters.AddWithValue("@desde", AnoInUse & "0101")
                            comprobante.SelectCommand.Parameters.AddWithValue("@hasta", AnoInUse & "1231")
                            comprobante.Fill(rows)
                        End Using
                        'Verifica cancelación tras retornar de la tarea de red
                        Application.DoEvents()
                        If Imprimir.CancelPrintNow Then GoTo CancelledLive

                        ' Only totals above zero are appended, each followed by a space. When all
                        ' are zero the text is just "YTD: ", which is not blank and is still
                        ' printed.
                        Dim prtText As String = "YTD: "
                        Dim sumServPres As Decimal = 0.00
                        Dim sumComis As Decimal = 0.00
                        Dim sumRentas As Decimal = 0.00
                        Dim sumOtrosPag As Decimal = 0.00
                        Dim sumTotPHra As Decimal = 0.00
                        Dim sumPagSujRet As Decimal = 0.00
                        Dim sumPagNSujRet As Decimal = 0.00
                        Dim sumDedFija As Decimal = 0.00
                        ' Each of this payee's rows for the year adds into eight totals, with the
                        ' four fixed deduction columns folded into one.
                        For Each rowYtd As DataRow In rows.Rows
                            'Verifica cancelación en cada iteración del bucle de agregación
                            Application.DoEvents()
                            If Imprimir.CancelPrintNow Then GoTo CancelledLive
                            sumServPres = sumServPres + Val(rowYtd.Item("pTServPres"))
                            sumComis = sumComis + Val(rowYtd.Item("pComision"))
                            sumRentas = sumRentas + Val(rowYtd.Item("pRenta"))
                            sumOtrosPag = sumOtrosPag + Val(rowYtd.Item("pOtrosPagos"))
                            sumTotPHra = sumTotPHra + Val(rowYtd.Item("pTotPHora"))
                            sumPagSujRet = sumPagSujRet + Val(rowYtd.Item("pPagSujRet"))
                            sumPagNSujRet = sumPagNSujRet + Val(rowYtd.Item("pPagNSujRet"))
                            sumDedFija = sumDedFija + Val(rowYtd.Item("pDedFij1"))
                            sumDedFija = sumDedFija + Val(rowYtd.Item("pDedFij2"))
                            sumDedFija = sumDedFija + Val(rowYtd.Item("pDedFij3"))
                            sumDedFija = sumDedFija + Val(rowYtd.Item("pDedFij4"))
                        Next
                        ' For instance, a year total of 1500 in pTServPres with nothing else gives
                        ' "YTD: Serv Prestados $ 1,500.00 " under a culture that groups digits
                        ' with commas.
                        If sumTotPHra > 0.00 Then
                            prtText = prtText & "TPHora $ " & FormatNumber(sumTotPHra, 2) & " "
                        End If
                        If sumServPres > 0.00 Then
                            prtText = prtText & "Serv Prestados $ " & FormatNumber(sumServPres, 2) & " "
                        End If
                        If sumComis > 0.00 Then
                            prtText = prtText & "Comisiones $ " & FormatNumber(sumComis, 2) & " "
                        End If
                        If sumRentas > 0.00 Then
                            prtText = prtText & "Rentas $ " & FormatNumber(sumRentas, 2) & " "
                        End If
                        If sumOtrosPag > 0.00 Then
                            prtText = prtText & "Otros Pagos $ " & FormatNumber(sumOtrosPag, 2) & " "
                        End If
                        If sumPagSujRet > 0.00 Then
                            prtText = prtText & "Pagos Sujetos Retencion $ " & FormatNumber(sumPagSujRet, 2) & " "
                        End If
                        If sumPagNSujRet > 0.00 Then
                            prtText = prtText & "Pagos No Sujetos Retencion $ " & FormatNumber(sumPagNSujRet, 2) & " "
                        End If
                        If sumDedFija > 0.00 Then
                            prtText = prtText & "Total Deducciones Fijas $ " & FormatNumber(sumDedFija, 2) & " "
                        End If
                        dataToPrint = prtText
                End Select
                ' Blank text is not drawn, so an empty field leaves no mark. PrintText takes no
                ' arguments; the text is assigned to b just before the call, with cux and cuy
                ' already set for this field.
                If Trim(dataToPrint) <> "" Then
                    b = dataToPrint
                    Imprimir.PrintText()
                End If
            Next
            'Procesos de incremento de las posiciones del sub-reporte en la página PDF
            Application.DoEvents()
            If Imprimir.CancelPrintNow Then GoTo CancelledLive
            ' j counts vouchers on the current page and p counts vouchers drawn in this call; both
            ' advance only for payees that were printed.
            j = j + 1
            p = p + 1
            ' The slot offset moves from 0 to 260 to 520 for the first, second and third voucher
            ' on a page.
            If cYPos = 0 Then
                cYPos = 260
            ElseIf cYPos = 260 Then
                cYPos = 520
            End If
            ' After the third voucher, the counters and the offset go back to the top slot.
            If j = 3 Then ' Add another page
                j = 0
                cYPos = 0
                ' A new page is appended only while a later ID in the batch still has a payment
                ' to print. A batch of exactly 6 therefore ends on page two with no blank page,
                ' while a batch of 7 appends a third page after the sixth voucher.
                Dim quedan As Boolean = False
                For k As Integer = i + 1 To loteFin
                    If tPagos.Select("pID='" & CkCompTPrn(k) & "'").Length > 0 Then
                        quedan = True
                        Exit For
                    End If
                Next
                If quedan Then
                    ' The first page of the template file is appended and made current, so the
                    ' next fields land on the fresh page.
                    Imprimir.PdfPrinter.Document.AppendPagesFrom(FileToOpen, 1)
                    Imprimir.PdfPrinter.Document.CurrentPageNo = Imprimir.PdfPrinter.Document.CurrentPageNo + 1
                End If

            End If

            Dim percentComplete As Integer
            ' Mode 3 measures progress against the whole CkCompTPrn list, so the bar keeps
            ' climbing across batches; for i = 5 in a list of 12, (6 / 12) * 100 = 50.
            If Imprimir.CkModo = 3 Then
                percentComplete = CInt(((i + 1) / CkCompTPrn.Count) * 100)
            Else
                ' Other modes measure within the batch: i = 5 with loteInicio 5 and 7 entries in
                ' the batch gives (1 / 7) * 100, which CInt rounds to 14.
                percentComplete = CInt(((i - loteInicio + 1) / totalComprobantesLote) * 100)
            End If
            ' Clamping keeps the value inside the 0 to 100 range set on the bar, since a
            ' ProgressBar throws on a value outside its range.
            If percentComplete > 100 Then percentComplete = 100
            If percentComplete < 0 Then percentComplete = 0
            Imprimir.ProgressBar3.Value = percentComplete
            Imprimir.Refresh()
            Application.DoEvents()
            If Imprimir.CancelPrintNow Then GoTo CancelledLive
        Next

        ' A cancel that arrived during the last voucher still takes the cleanup path instead of
        ' finalising.
        Application.DoEvents()
        If Imprimir.CancelPrintNow Then GoTo CancelledLive
        ' In mode 3 the bar keeps its whole-list percentage and the form is not hidden, so the
        ' display stays as it was.
        If Imprimir.CkModo <> 3 Then
            Imprimir.ProgressBar3.Value = 100
        End If
        Imprimir.Refresh()
        Application.DoEvents()
        ' The ck1 choice is copied to CkDirecto before FinalizarCk runs.
        Imprimir.CkDirecto = Imprimir.ck1.Checked
        If Imprimir.CkModo <> 3 Then
            Imprimir.Hide()
        End If
        ' The document built above is handed to FinalizarCk; the Exit Sub keeps the normal path
        ' from falling into the cancel block.
        Imprimir.FinalizarCk()
        Exit Sub
' Reached only by GoTo on cancel: the progress is reset, ub12 is hidden and the partly built
' document is released.
CancelledLive:
        Imprimir.ProgressBar3.Value = 0
        Imprimir.ub12.Visible = False

        ' Close and Dispose each sit in their own Try, so a failure in one does not stop the other
        ' or the removal of the temporary file; errors are ignored here.
        Try
            If Imprimir.PdfPrinter IsNot Nothing Then Imprimir.PdfPrinter.CloseDocument()
        Catch
        End Try
        Try
            If Imprimir.PdfPrinter IsNot Nothing Then Imprimir.PdfPrinter.Dispose()
        Catch
        End Try
        ' The temporary PDF under AppDir is removed if present, so a cancelled run leaves no file
        ' behind.
        Try
            Dim tmpPdf = AppDir & "DratavioTmp.pdf"
            If IO.File.Exists(tmpPdf) Then IO.File.Delete(tmpPdf)
        Catch
        End Try
        ' The flag is cleared so the next print run does not stop at its first check.
        Imprimir.CancelPrintNow = False
        answer = 166
    End Sub

End Module
