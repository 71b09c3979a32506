Imports MySqlConnector

Partial Public Class MostrandoPagosParaBorrar
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the totales row for month FB and type rv into TotBal in two separate reads, on the
    ''' caller's connection and transaction, so it sees what the transaction already changed (the
    ''' month of an earlier date of the same delete). A NULL column gives "", which Val reads as 0.
    ''' Failures are swallowed by empty Catch blocks and give callers no signal, so callers must
    ''' accept Nothing or "0" in any slot.
    ''' </summary>
    Private Sub GetTotalesEnTabla(ByVal conn As MySqlConnection,
                                        ByVal tran As MySqlTransaction)

        ' TotBal keeps the amounts as text with '.' as the decimal separator whatever the user's
        ' culture, so the Val that reads them later keeps the cents.
        Dim culturaAnterior As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.InvariantCulture
        ' An error in this first read ends it at that column. Slots already assigned keep their
        ' values and the rest stay Nothing.
        Try
            ' Prepara variable
            ReDim TotBal(83)

            ' TotBal(50) = tDiv106211     varchar(20) NULL,
            ' TotBal(51) = tDiv106208     varchar(20) NULL,
            ' TotBal(52) = tDiv102325     varchar(20) NULL,
            ' TotBal(53) = tDiv106211R    varchar(20) NULL,
            ' TotBal(54) = tDiv106208R    varchar(20) NULL,
            ' TotBal(55) = tDiv102325R    varchar(20) NULL,
            ' TotBal(56) = tDiv1112       varchar(20) NULL,
            ' TotBal(57) = tConDeuda      varchar(20) NULL,
            ' TotBal(58) = tGasRem1       varchar(20) NULL,
            ' TotBal(59) = tGasRem2       varchar(20) NULL,
            ' TotBal(60) = tPrimaSeg      varchar(20) NULL,
            ' TotBal(61) = tTelecomu      varchar(20) NULL,
            ' TotBal(62) = tAnuncios      varchar(20) NULL,
            ' TotBal(63) = tAportL48      varchar(20) NULL,
            ' TotBal(64) = tResProvS      varchar(20) NULL,
            ' TotBal(65) = tEnergiaEle    varchar(20) NULL,
            ' TotBal(66) = tAguaAlcant    varchar(20) NULL,
            ' TotBal(67) = tCuotasCole    varchar(20) NULL,
            ' TotBal(68) = tEducProfOf    varchar(20) NULL,
            ' TotBal(69) = tMantAsocCo    varchar(20) NULL,
            ' TotBal(70) = tDivLey1417    varchar(20) NULL,
            ' TotBal(71) = tDiviSuj15p    varchar(20) NULL,
            ' TotBal(72) = tContrIndep    varchar(20) NULL,
            ' TotBal(73) = tDivPrefe6B    varchar(20) NULL,
            ' TotBal(74) = tDivPrefe6C    varchar(20) NULL,
            ' TotBal(75) = tNoSujaReta    varchar(20) NULL,
            ' TotBal(76) = tNoSujaRetb    varchar(20) NULL,
            ' TotBal(77) = tDivLey1417R   varchar(20) NULL,
            ' TotBal(78) = tDiviSuj15pR   varchar(20) NULL,
            ' TotBal(79) = tContrIndepR   varchar(20) NULL,
            ' TotBal(80) = tDivPrefe6BR   varchar(20) NULL,
            ' TotBal(81) = tDivPrefe6CR   varchar(20) NULL

            ' Consigue valores de campos en totales
                ' Aqui es donde empiezos los pasos en la base de datos:
                Using COMI123 As New MySqlCommand("SELECT * FROM totales WHERE tAnoMes=@tAnoMes AND tTipo=@tTipo", conn, tran)
                    ' The month key FB goes in as a parameter, not into the SQL text.
                    COMI123.Parameters.AddWithValue("@tAnoMes", FB)
                    ' The second read binds the same FB and rv, so when a row exists both halves
                    ' of TotBal come from that same row.
                    COMI123.Parameters.AddWithValue("@tTipo", rv)
                    Using reader1 As MySqlDataReader = COMI123.ExecuteReader()
                        ' Only the first matching row is read. If none matches, slots 1 to 49 and
                        ' 60 to 81 stay Nothing, because ReDim fills a String array with Nothing.
                        If reader1.Read() Then
                            ' ToBa(1) = tServPres      varchar(20) NULL,
                            TotBal(1) = reader1("tServPres").ToString
                            ' ToBa(2) = tSPreCorp      varchar(20) NULL,
                            TotBal(2) = reader1("tSPreCorp").ToString
                            ' ToBa(3) = tComision      varchar(20) NULL,
                            TotBal(3) = reader1("tComision").ToString
                            ' ToBa(4) = tRenta         varchar(20) NULL,
                            TotBal(4) = reader1("tRenta").ToString
                            ' ToBa(5) = tDividendos    varchar(20) NULL,
                            TotBal(5) = reader1("tDividendos").ToString
                            ' ToBa(6) = tDistrSoc      varchar(20) NULL,
                            TotBal(6) = reader1("tDistrSoc").ToString
                            ' ToBa(7) = tOtrosPagos    varchar(20) NULL,
                            TotBal(7) = reader1("tOtrosPagos").ToString
                            ' ToBa(8) = tRedBruto      varchar(20) NULL,
                            TotBal(8) = reader1("tRedBruto").ToString
                            ' ToBa(9) = tPagosIndem    varchar(20) NULL,
                            TotBal(9) = reader1("tPagosIndem").ToString
                            ' ToBa(10) = tVentProp     varchar(20) NULL,
                            TotBal(10) = reader1("tVentProp").ToString
                            ' ToBa(11) = tRegalias     varchar(20) NULL,
                            TotBal(11) = reader1("tRegalias").ToString
                            ' ToBa(12) = tSalarJorn    varchar(20) NULL,
                            TotBal(12) = reader1("tSalarJorn").ToString
                            ' ToBa(13) = tEspectaculos varchar(20) NULL,
                            TotBal(13) = reader1("tEspectaculos").ToString
                            ' ToBa(14) = tRegalias135  varchar(20) NULL,
                            TotBal(14) = reader1("tRegalias135").ToString
                            ' ToBa(15) = tInt102305    varchar(20) NULL,
                            TotBal(15) = reader1("tInt102305").ToString
                            ' ToBa(16) = tDivFoLey8    varchar(20) NULL,
                            TotBal(16) = reader1("tDivFoLey8").ToString
                            ' ToBa(17) = tDPlanPen     varchar(20) NULL,
                            TotBal(17) = reader1("tDPlanPen").ToString
                            ' ToBa(18) = tRemEqDep     varchar(20) NULL,
                            TotBal(18) = reader1("tRemEqDep").ToString
                            ' ToBa(19) = tInt102304    varchar(20) NULL,
                            TotBal(19) = reader1("tInt102304").ToString
                            ' ToBa(20) = tTotPagAd1    varchar(20) NULL,
                            TotBal(20) = reader1("tTotPagAd1").ToString
                            ' ToBa(21) = tTotPagAd2    varchar(20) NULL,
                            TotBal(21) = reader1("tTotPagAd2").ToString
                            ' ToBa(22) = tTotPagAd3    varchar(20) NULL,
                            TotBal(22) = reader1("tTotPagAd3").ToString
                            ' ToBa(23) = tTotPagAd4    varchar(20) NULL,
                            TotBal(23) = reader1("tTotPagAd4").ToString
                            ' ToBa(24) = tTotDFija1    varchar(20) NULL,
                            TotBal(24) = reader1("tTotDFija1").ToString
                            ' ToBa(25) = tTotDFija2    varchar(20) NULL,
                            TotBal(25) = reader1("tTotDFija2").ToString
                            ' ToBa(26) = tTotDFija3    varchar(20) NULL,
                            TotBal(26) = reader1("tTotDFija3").ToString
                            ' ToBa(27) = tTotDFija4    varchar(20) NULL,
                            TotBal(27) = reader1("tTotDFija4").ToString
                            ' ToBa(28) = tCanPorApl    varchar(20) NULL,
                            TotBal(28) = reader1("tCanPorApl").ToString
                            ' TotBal(29) = tPagSujRet  varchar(20) NULL,
                            TotBal(29) = reader1("tPagSujRet").ToString
                            ' TotBal(30) = tPagNSujRet varchar(20) NULL,
                            TotBal(30) = reader1("tPagNSujRet").ToString
                            ' TotBal(31) = tServPresR   varchar(20) NULL,
                            TotBal(31) = reader1("tServPresR").ToString
                            ' TotBal(32) = tSPreCorpR   varchar(20) NULL,
                            TotBal(32) = reader1("tSPreCorpR").ToString
                            ' TotBal(33) = tComisionR   varchar(20) NULL,
                            TotBal(33) = reader1("tComisionR").ToString
                            ' TotBal(34) = tRentaR      varchar(20) NULL,
                            TotBal(34) = reader1("tRentaR").ToString
                            ' TotBal(35) = tDividendosR varchar(20) NULL,
                            TotBal(35) = reader1("tDividendosR").ToString
                            ' TotBal(36) = tDistrSocR   varchar(20) NULL,
                            TotBal(36) = reader1("tDistrSocR").ToString
                            ' TotBal(37) = tOtrosPagosR varchar(20) NULL,
                            TotBal(37) = reader1("tOtrosPagosR").ToString
                            ' TotBal(38) = tRedBrutoR   varchar(20) NULL,
                            TotBal(38) = reader1("tRedBrutoR").ToString
                            ' TotBal(39) = tPagosIndemR varchar(20) NULL,
                            TotBal(39) = reader1("tPagosIndemR").ToString
                            ' TotBal(40) = tVentPropR   varchar(20) NULL,
                            TotBal(40) = reader1("tVentPropR").ToString
                            ' TotBal(41) = tRegaliasR   varchar(20) NULL,
                            TotBal(41) = reader1("tRegaliasR").ToString
                            ' TotBal(42) = tSalarJornR  varchar(20) NULL,
                            TotBal(42) = reader1("tSalarJornR").ToString
                            ' TotBal(43) = tEspectaculosR    varchar(20) NULL,
                            TotBal(43) = reader1("tEspectaculosR").ToString
                            ' TotBal(44) = tRegalias135R     varchar(20) NULL,
                            TotBal(44) = reader1("tRegalias135R").ToString
                            ' TotBal(45) = tInt102305R       varchar(20) NULL,
                            TotBal(45) = reader1("tInt102305R").ToString
                            ' TotBal(46) = tDivFoLey8R       varchar(20) NULL,
                            TotBal(46) = reader1("tDivFoLey8R").ToString
                            ' TotBal(47) = tDPlanPenR        varchar(20) NULL,
                            TotBal(47) = reader1("tDPlanPenR").ToString
                            ' TotBal(48) = tRemEqDepR        varchar(20) NULL,
                            TotBal(48) = reader1("tRemEqDepR").ToString
                            ' TotBal(49) = tInt102304R       varchar(20) NULL,
                            TotBal(49) = reader1("tInt102304R").ToString

                            ' TotBal(60) = tPrimaSeg  varchar(20) NULL,
                            TotBal(60) = reader1("tPrimaSeg").ToString
                            ' TotBal(61) = tTelecomu  varchar(20) NULL,
                            TotBal(61) = reader1("tTelecomu").ToString
                            ' TotBal(62) = tAnuncios  varchar(20) NULL,
                            TotBal(62) = reader1("tAnuncios").ToString
                            ' TotBal(63) = tAportL48  varchar(20) NULL,
                            TotBal(63) = reader1("tAportL48").ToString
                            ' TotBal(64) = tResProvS  varchar(20) NULL,
                            TotBal(64) = reader1("tResProvS").ToString
                            ' TotBal(65) = tEnergiaEle varchar(20) NULL,
                            TotBal(65) = reader1("tEnergiaEle").ToString
                            ' TotBal(66) = tAguaAlcant    varchar(20) NULL,
                            TotBal(66) = reader1("tAguaAlcant").ToString
                            ' TotBal(67) = tCuotasCole  varchar(20) NULL,
                            TotBal(67) = reader1("tCuotasCole").ToString
                            ' TotBal(68) = tEducProfOf  varchar(20) NULL,
                            TotBal(68) = reader1("tEducProfOf").ToString
                            ' TotBal(69) = tMantAsocCo  varchar(20) NULL,
                            TotBal(69) = reader1("tMantAsocCo").ToString
                            ' TotBal(70) = tDivLey1417  varchar(20) NULL,
                            TotBal(70) = reader1("tDivLey1417").ToString
                            ' TotBal(71) = tDiviSuj15p  varchar(20) NULL,
                            TotBal(71) = reader1("tDiviSuj15p").ToString
                            ' TotBal(72) = tContrIndep  varchar(20) NULL,
                            TotBal(72) = reader1("tContrIndep").ToString
                            ' TotBal(73) = tDivPrefe6B  varchar(20) NULL,
                            TotBal(73) = reader1("tDivPrefe6B").ToString
                            ' TotBal(74) = tDivPrefe6C  varchar(20) NULL,
                            TotBal(74) = reader1("tDivPrefe6C").ToString
                            ' TotBal(75) = tNoSujaReta  varchar(20) NULL,
                            TotBal(75) = reader1("tNoSujaReta").ToString
                            ' TotBal(76) = tNoSujaRetb  varchar(20) NULL,
                            TotBal(76) = reader1("tNoSujaRetb").ToString

                            ' TotBal(77) = tDivLey1417R varchar(20) NULL,
                            TotBal(77) = reader1("tDivLey1417R").ToString
                            ' TotBal(78) = tDiviSuj15pR varchar(20) NULL,
                            TotBal(78) = reader1("tDiviSuj15pR").ToString
                            ' TotBal(79) = tContrIndepR varchar(20) NULL,
                            TotBal(79) = reader1("tContrIndepR").ToString
                            ' TotBal(80) = tDivPrefe6BR varchar(20) NULL,
                            TotBal(80) = reader1("tDivPrefe6BR").ToString
                            ' TotBal(81) = tDivPrefe6CR varchar(20) NULL
                            TotBal(81) = reader1("tDivPrefe6CR").ToString

                        End If
                    End Using
                End Using
        Catch ex As Exception
        End Try
        ' TotBal(50) = tDiv106211     varchar(20) NULL,
        TotBal(50) = "0"
        ' TotBal(51) = tDiv106208     varchar(20) NULL,
        TotBal(51) = "0"
        ' TotBal(52) = tDiv102325     varchar(20) NULL,
        TotBal(52) = "0"
        ' TotBal(53) = tDiv106211R    varchar(20) NULL,
        TotBal(53) = "0"
        ' TotBal(54) = tDiv106208R    varchar(20) NULL,
        TotBal(54) = "0"
        ' TotBal(55) = tDiv102325R    varchar(20) NULL,
        TotBal(55) = "0"
        ' TotBal(56) = tDiv1112       varchar(20) NULL,
        TotBal(56) = "0"
        ' TotBal(57) = tConDeuda      varchar(20) NULL,
        TotBal(57) = "0"
        ' TotBal(58) = tGasRem1       varchar(20) NULL,
        TotBal(58) = "0"
        ' TotBal(59) = tGasRem2       varchar(20) NULL,
        TotBal(59) = "0"

        ' TotBal(82) = tOtrosInter    varchar(20) NULL
        TotBal(82) = "0"
        ' TotBal(83) = tHerramient    varchar(20) NULL
        TotBal(83) = "0"

        ' This read is kept apart so that its columns get "0" defaults first. If the row is
        ' missing, a column is absent, or the query fails, the slots not yet reached among 50 to
        ' 59, 82 and 83 keep "0". For example, if tDiv1112 were absent, slots 50 to 55 would hold
        ' stored values while 56 to 59, 82 and 83 stay "0".
        Try

                ' This is the same SELECT * as the first read, but only the columns for slots 50
                ' to 59, 82 and 83 are taken from it.
                Using COMI123 As New MySqlCommand("SELECT * FROM totales WHERE tAnoMes=@tAnoMes AND tTipo=@tTipo", conn, tran)
                    COMI123.Parameters.AddWithValue("@tAnoMes", FB)
                    COMI123.Parameters.AddWithValue("@tTipo", rv)
                    Using reader1 As MySqlDataReader = COMI123.ExecuteReader()
                        ' If no row matches, the "0" defaults set above stay in place.
                        If reader1.Read() Then
                            ' TotBal(50) = tDiv106211     varchar(20) NULL,
                            TotBal(50) = reader1("tDiv106211").ToString
                            ' TotBal(51) = tDiv106208     varchar(20) NULL,
                            TotBal(51) = reader1("tDiv106208").ToString
                            ' TotBal(52) = tDiv102325     varchar(20) NULL,
                            TotBal(52) = reader1("tDiv102325").ToString
                            ' TotBal(53) = tDiv106211R    varchar(20) NULL,
                            TotBal(53) = reader1("tDiv106211R").ToString
                            ' TotBal(54) = tDiv106208R    varchar(20) NULL,
                            TotBal(54) = reader1("tDiv106208R").ToString
                            ' TotBal(55) = tDiv102325R    varchar(20) NULL,
                            TotBal(55) = reader1("tDiv102325R").ToString
                            ' TotBal(56) = tDiv1112       varchar(20) NULL,
                            TotBal(56) = reader1("tDiv1112").ToString
                            ' TotBal(57) = tConDeuda      varchar(20) NULL,
                            TotBal(57) = reader1("tConDeuda").ToString
                            ' TotBal(58) = tGasRem1       varchar(20) NULL,
                            TotBal(58) = reader1("tGasRem1").ToString
                            ' TotBal(59) = tGasRem2       varchar(20) NULL,
                            TotBal(59) = reader1("tGasRem2").ToString

                            ' TotBal(82) = tOtrosInter    varchar(20) NULL
                            TotBal(82) = reader1("tOtrosInter").ToString
                            ' TotBal(83) = tHerramient    varchar(20) NULL
                            TotBal(83) = reader1("tHerramient").ToString
                        End If
                    End Using
                End Using
        Catch ex As Exception
        End Try

        Threading.Thread.CurrentThread.CurrentCulture = culturaAnterior
    End Sub

    ''' <summary>
    ''' Takes the single selected date, corrects its format and scans every payment on that date to
    ''' set the ae flags. It then calls ShowPagos once the scan and its connection are finished. The
    ''' method reads only, with no transaction, and has no Try. A database error therefore leaves it
    ''' with ae partly filled and ShowPagos not called.
    ''' </summary>
    Private Sub PrepararParaBorrar()

        ' SelectedItem gives one item even when several are selected, so this preparation covers
        ' one date at a time.
        valor = ListBox1.SelectedItem

        FechaEnUso = valor

        ' An empty selection stops here, before ae is reset, so the flags from the previous date
        ' remain as they were.
        If valor = "" Then
            Exit Sub
        End If

        ' Hay que hacer una corrección de formato de la fecha
        valor8 = FechaCorrec(valor, 1)

        '  en la fecha seleccionada
        '  Determina que arreglos tienen algun valor
        ReDim ae(50)
        '  todos inician en ' False '
        Using CONI As New MySqlConnection(Database.GetMariaConString)
            ' The connection is used only for this read; it is closed before ShowPagos runs.
            CONI.Open()
            ' Every payment row for the date is read, so the flags combine all payments made on
            ' that day.
            Using COMI123 As New MySqlCommand("SELECT * FROM pagos WHERE pFechaPag=@pFechaPag", CONI)
                ' The corrected value, not the list text, is compared with pFechaPag. A format
                ' that differs from the stored one would match no rows and leave every flag False.
                COMI123.Parameters.AddWithValue("@pFechaPag", valor8)
                Using reader1 As MySqlDataReader = COMI123.ExecuteReader()

                    ' Rows are scanned to the end, and a flag set by any row stays True. The
                    ' result is an OR across the day's payments, so row order does not matter.
                    Do While reader1.Read()

                        ' Tabla PAGOS
                        ' pTServPres
                        If Val(reader1("pTServPres")) > 0 Then
                            ' Val reads the leading number of the text and uses a period as the
                            ' decimal point. "12.50" gives 12.5 and sets the flag, while "0.00"
                            ' and "-5" are not above zero and leave it False. "1,234.00" stops at
                            ' the comma and gives 1.
                            If ae(1) = False Then
                                ' Informacion VALIDA Para el arreglo rv
                                ae(1) = True
                            End If
                        End If
                        'pSPresCorp
                        If Val(reader1("pSPresCorp")) > 0 Then
                            ' The inner check only turns a False flag into True. No flag is ever
                            ' reset inside the loop, so later rows with zero leave an earlier True
                            ' alone.
                            If ae(2) = False Then
                                ' Informacion VALIDA Para el arreglo rv
                                ae(2) = True
                            End If
                        End If
                        ' pComision
                        If Val(reader1("pComision")) > 0 Then
                            ' Flags 1 to 27 use the same numbers as the matching TotBal totals,
                            ' for example ae(3) for pComision and TotBal(3) for tComision. From 28
                            ' on the two numberings part.
                            If ae(3) = False Then
                                ' Informacion VALIDA Para el arreglo rv
                                ae(3) = True
                            End If
                        End If
                        ' pRenta
                        If Val(reader1("pRenta")) > 0 Then
                            If ae(4) = False Then
                                ' Informacion VALIDA Para el arreglo rv
                                ae(4) = True
                            End If
                        End If
                        ' pDividendos
                        If Val(reader1("pDividendos")) > 0 Then
                            If ae(5) = False Then
                                ' Informacion VALIDA Para el arreglo rv
                                ae(5) = True
                            End If
                        End If
                        ' pDistSocie
                        If Val(reader1("pDistSocie")) > 0 Then
                            If ae(6) = False Then
                                ' Informacion VALIDA Para el arreglo rv
                                ae(6) = True
                            End If
                        End If
                        ' pOtrosPagos
                        If Val(reader1("pOtrosPagos")) > 0 Then
                            If ae(7) = False Then
                                ' Informacion VALIDA Para el arreglo rv
                                ae(7) = True
                            End If
                        End If
                        ' pReditoBruto
                        If Val(reader1("pReditoBruto")) > 0 Then
                            If ae(8) = False Then
                                ' Informacion VALIDA Para el arreglo rv
                                ae(8) = True
                            End If
                        End If
                        ' pPagIndem
                        If Val(reader1("pPagIndem")) > 0 Then
                            If ae(9) = False Then
                                ' Informacion VALIDA Para el arreglo rv
                                ae(9) = True
                            End If
                        End If
                        'pVentaPropi
                        If Val(reader1("pVentaPropi")) > 0 Then
                            If ae(10) = False Then
                                ' Informacion VALIDA Para el arreglo rv
                                ae(10) = True
                            End If
                        End If
                        ' pRegalias
                        If Val(reader1("pRegalias")) > 0 Then
                            If ae(11) = False Then
                                ' Informacion VALIDA Para el arreglo rv
                                ae(11) = True
                            End If
                        End If
                        ' pSalarJorn
                        If Val(reader1("pSalarJorn")) > 0 Then
                            If ae(12) = False Then
                                ' Informacion VALIDA Para el arreglo rv
                                ae(12) = True
                            End If
                        End If
                        ' pEspectaculos
                        If Val(reader1("pEspectaculos")) > 0 Then
                            If ae(13) = False Then
                                ' Informacion VALIDA Para el arreglo rv
                                ae(13) = True
                            End If
                        End If
                        ' pRegalias135
                        If Val(reader1("pRegalias135")) > 0 Then
                            If ae(14) = False Then
                                ' Informacion VALIDA Para el arreglo rv
                                ae(14) = True
                            End If
                        End If
                        ' pInt102305
                        If Val(reader1("pInt102305")) > 0 Then
                            If ae(15) = False Then
                                ' Informacion VALIDA Para el arreglo rv
                                ae(15) = True
                            End If
                        End If
                        ' pDivFoLey8
                        If Val(reader1("pDivFoLey8")) > 0 Then
                            If ae(16) = False Then
                                ' Informacion VALIDA Para el arreglo rv
                                ae(16) = True
                            End If
                        End If
                        ' pDistPlnPen
                        If Val(reader1("pDistPlnPen")) > 0 Then
                            If ae(17) = False Then
                                ' Informacion VALIDA Para el arreglo rv
                                ae(17) = True
                            End If
                        End If
                        ' pRemEqDep
                        If Val(reader1("pRemEqDep")) > 0 Then
                            If ae(18) = False Then
                                ' Informacion VALIDA Para el arreglo rv
                                ae(18) = True
                            End If
                        End If
                        ' pInt102304
                        If Val(reader1("pInt102304")) > 0 Then
                            If ae(19) = False Then
                                ' Informacion VALIDA Para el arreglo rv
                                ae(19) = True
                            End If
                        End If
                        ' pPagAdic1
                        If Val(reader1("pPagAdic1")) > 0 Then
                            ' Columns pPagAdic1 to pPagAdic4 map in order to flags 20 to 23, the
                            ' same numbers as tTotPagAd1 to tTotPagAd4 in TotBal.
                            If ae(20) = False Then
                                ' Informacion VALIDA Para el arreglo rv
                                ae(20) = True
                            End If
                        End If
                        ' pPagAdic2
                        If Val(reader1("pPagAdic2")) > 0 Then
                            If ae(21) = False Then
                                ' Informacion VALIDA Para el arreglo rv
                                ae(21) = True
                            End If
                        End If
                        ' pPagAdic3
                        If Val(reader1("pPagAdic3")) > 0 Then
                            If ae(22) = False Then
                                ' Informacion VALIDA Para el arreglo rv
                                ae(22) = True
                            End If
                        End If
                        ' pPagAdic4
                        If Val(reader1("pPagAdic4")) > 0 Then
                            If ae(23) = False Then
                                ' Informacion VALIDA Para el arreglo rv
                                ae(23) = True
                            End If
                        End If
                        ' pDedFij1
                        If Val(reader1("pDedFij1")) > 0 Then
                            ' pDedFij1 to pDedFij4 map to flags 24 to 27, matching the TotBal
                            ' slots of tTotDFija1 to tTotDFija4.
                            If ae(24) = False Then
                                ' Informacion VALIDA Para el arreglo rv
                                ae(24) = True
                            End If
                        End If
                        ' pDedFij2
                        If Val(reader1("pDedFij2")) > 0 Then
                            If ae(25) = False Then
                                ' Informacion VALIDA Para el arreglo rv
                                ae(25) = True
                            End If
                        End If
                        ' pDedFij3
                        If Val(reader1("pDedFij3")) > 0 Then
                            If ae(26) = False Then
                                ' Informacion VALIDA Para el arreglo rv
                                ae(26) = True
                            End If
                        End If
                        ' pDedFij4
                        If Val(reader1("pDedFij4")) > 0 Then
                            If ae(27) = False Then
                                ' Informacion VALIDA Para el arreglo rv
                                ae(27) = True
                            End If
                        End If
                        ' pNumeroCk
                        If Val(reader1("pNumeroCk")) > 0 Then
                            ' Flag 28 comes from pNumeroCk, which is tested the same way as the
                            ' amount columns, so any value above zero sets it. TotBal(28) holds
                            ' tCanPorApl instead.
                            If ae(28) = False Then
                                ' Informacion VALIDA Para el arreglo rv
                                ae(28) = True
                            End If
                        End If

                        '  Estos cuatro valores IR se usan unicamente
                        '   para Pagos Asegurados.      pDiv102325
                        If (reader1("pDiv102325") IsNot System.DBNull.Value) AndAlso Val(reader1("pDiv102325")) > 0 Then
                            ' From pDiv102325 on, each column is first compared with DBNull, and
                            ' AndAlso skips Val when it is NULL, so NULL counts as no amount. The
                            ' columns before this one go straight to Val.
                            If ae(29) = False Then
                                ' Informacion VALIDA Para el arreglo rv
                                ae(29) = True
                            End If
                        End If
                        ' pDiv106211
                        If (reader1("pDiv106211") IsNot System.DBNull.Value) AndAlso Val(reader1("pDiv106211")) > 0 Then
                            If ae(30) = False Then
                                ' Informacion VALIDA Para el arreglo rv
                                ae(30) = True
                            End If
                        End If
                        ' pDiv106208
                        If (reader1("pDiv106208") IsNot System.DBNull.Value) AndAlso Val(reader1("pDiv106208")) > 0 Then
                            If ae(31) = False Then
                                ' Informacion VALIDA Para el arreglo rv
                                ae(31) = True
                            End If
                        End If
                        ' pDiv1112
                        If (reader1("pDiv1112") IsNot System.DBNull.Value) AndAlso Val(reader1("pDiv1112")) > 0 Then
                            ' pDiv1112 sets flag 32, while its total sits at TotBal(56), one of
                            ' the slots that fall back to "0".
                            If ae(32) = False Then
                                ' Informacion VALIDA Para el arreglo rv
                                ae(32) = True
                            End If
                        End If


                        ' pConDeuda
                        If (reader1("pConDeuda") IsNot System.DBNull.Value) AndAlso Val(reader1("pConDeuda")) > 0 Then
                            If ae(33) = False Then
                                ' Informacion VALIDA Para el arreglo rv
                                ae(33) = True
                            End If
                        End If
                        ' pPrimaSeg
                        If (reader1("pPrimaSeg") IsNot System.DBNull.Value) AndAlso Val(reader1("pPrimaSeg")) > 0 Then
                            ' From here the flag numbers no longer follow the totales order:
                            ' pPrimaSeg is flag 34 but TotBal(60), and pEnergiaEle is flag 37 but
                            ' TotBal(65).
                            If ae(34) = False Then
                                ' Informacion VALIDA Para el arreglo rv
                                ae(34) = True
                            End If
                        End If
                        ' pTelecomu
                        If (reader1("pTelecomu") IsNot System.DBNull.Value) AndAlso Val(reader1("pTelecomu")) > 0 Then
                            If ae(35) = False Then
                                ' Informacion VALIDA Para el arreglo rv
                                ae(35) = True
                            End If
                        End If
                        ' pAnuncios
                        If (reader1("pAnuncios") IsNot System.DBNull.Value) AndAlso Val(reader1("pAnuncios")) > 0 Then
                            If ae(36) = False Then
                                ' Informacion VALIDA Para el arreglo rv
                                ae(36) = True
                            End If
                        End If
                        ' pEnergiaEle
                        If (reader1("pEnergiaEle") IsNot System.DBNull.Value) AndAlso Val(reader1("pEnergiaEle")) > 0 Then
                            If ae(37) = False Then
                                ' Informacion VALIDA Para el arreglo rv
                                ae(37) = True
                            End If
                        End If
                        ' pAguaAlcant
                        If (reader1("pAguaAlcant") IsNot System.DBNull.Value) AndAlso Val(reader1("pAguaAlcant")) > 0 Then
                            If ae(38) = False Then
                                ' Informacion VALIDA Para el arreglo rv
                                ae(38) = True
                            End If
                        End If
                        ' pCuotasCole
                        If (reader1("pCuotasCole") IsNot System.DBNull.Value) AndAlso Val(reader1("pCuotasCole")) > 0 Then
                            If ae(39) = False Then
                                ' Informacion VALIDA Para el arreglo rv
                                ae(39) = True
                            End If
                        End If
                        ' pEducProfOf
                        If (reader1("pEducProfOf") IsNot System.DBNull.Value) AndAlso Val(reader1("pEducProfOf")) > 0 Then
                            If ae(40) = False Then
                                ' Informacion VALIDA Para el arreglo rv
                                ae(40) = True
                            End If
                        End If
                        ' pMantAsocCo
                        If (reader1("pMantAsocCo") IsNot System.DBNull.Value) AndAlso Val(reader1("pMantAsocCo")) > 0 Then
                            If ae(41) = False Then
                                ' Informacion VALIDA Para el arreglo rv
                                ae(41) = True
                            End If
                        End If
                        ' pDivLey1417
                        If (reader1("pDivLey1417") IsNot System.DBNull.Value) AndAlso Val(reader1("pDivLey1417")) > 0 Then
                            If ae(42) = False Then
                                ' Informacion VALIDA Para el arreglo rv
                                ae(42) = True
                            End If
                        End If
                        ' pDiviSuj15p
                        If (reader1("pDiviSuj15p") IsNot System.DBNull.Value) AndAlso Val(reader1("pDiviSuj15p")) > 0 Then
                            If ae(43) = False Then
                                ' Informacion VALIDA Para el arreglo rv
                                ae(43) = True
                            End If
                        End If
                        ' pContrIndep
                        If (reader1("pContrIndep") IsNot System.DBNull.Value) AndAlso Val(reader1("pContrIndep")) > 0 Then
                            If ae(44) = False Then
                                ' Informacion VALIDA Para el arreglo rv
                                ae(44) = True
                            End If
                        End If
                        ' pDivPrefe6B
                        If (reader1("pDivPrefe6B") IsNot System.DBNull.Value) AndAlso Val(reader1("pDivPrefe6B")) > 0 Then
                            If ae(45) = False Then
                                ' Informacion VALIDA Para el arreglo rv
                                ae(45) = True
                            End If
                        End If
                        ' pDivPrefe6C
                        If (reader1("pDivPrefe6C") IsNot System.DBNull.Value) AndAlso Val(reader1("pDivPrefe6C")) > 0 Then
                            If ae(46) = False Then
                                ' Informacion VALIDA Para el arreglo rv
                                ae(46) = True
                            End If
                        End If
                        ' pNoSujaReta
                        If (reader1("pNoSujaReta") IsNot System.DBNull.Value) AndAlso Val(reader1("pNoSujaReta")) > 0 Then
                            If ae(47) = False Then
                                ' Informacion VALIDA Para el arreglo rv
                                ae(47) = True
                            End If
                        End If
                        ' pNoSujaRetb
                        If (reader1("pNoSujaRetb") IsNot System.DBNull.Value) AndAlso Val(reader1("pNoSujaRetb")) > 0 Then
                            If ae(48) = False Then
                                ' Informacion VALIDA Para el arreglo rv
                                ae(48) = True
                            End If
                        End If
                        ' pOtrosInter
                        If (reader1("pOtrosInter") IsNot System.DBNull.Value) AndAlso Val(reader1("pOtrosInter")) > 0 Then
                            ' pOtrosInter and pHerramient set the last two flags, 49 and 50. Flag
                            ' 50 is the highest index that ReDim ae(50) allows, so one more column
                            ' here would need a larger ReDim.
                            If ae(49) = False Then
                                ' Informacion VALIDA Para el arreglo rv
                                ae(49) = True
                            End If
                        End If
                        ' pHerramient
                        If (reader1("pHerramient") IsNot System.DBNull.Value) AndAlso Val(reader1("pHerramient")) > 0 Then
                            If ae(50) = False Then
                                ' Informacion VALIDA Para el arreglo rv
                                ae(50) = True
                            End If
                        End If

                    Loop
                End Using
            End Using
        End Using

        ' ShowPagos runs only after the reader and connection are closed, so it sees the full set
        ' of flags for this date.
        ShowPagos()

    End Sub

    ''' <summary>
    ''' Deletes the payments of every selected date inside one transaction on a single connection,
    ''' which BorrarPagosProcess receives for each date. A failure on any date rolls back all of
    ''' them, sets answer to 97 and shows an error, so either every selected date is removed or none
    ''' is. Only errors raised inside the Try reach the rollback and the message. Opening the
    ''' connection and starting the transaction both happen before it.
    ''' </summary>
    Private Sub BorrarPagosTodasLasFechas()

        ' With nothing selected, focus goes back to the list and nothing is shown or changed.
        If ListBox1.SelectedItems Is Nothing OrElse ListBox1.SelectedItems.Count = 0 Then
            ListBox1.Focus()
            Exit Sub
        End If

        ' Mostrando progreso al usuario
        ProgressBar1.Visible = True
        ' Marquee style fits here because the work per date is not counted. The speed is the delay
        ' in milliseconds between animation updates.
        ProgressBar1.Style = ProgressBarStyle.Marquee
        ProgressBar1.MarqueeAnimationSpeed = 30
        ' Refresh paints the bar at once, before the blocking database work starts.
        ProgressBar1.Refresh()

        ' DoEvents lets the form handle pending messages so the marquee is running before the
        ' connection opens.
        Application.DoEvents()

        ' Resetear respuesta
        answer = 0

        ' A single connection serves every selected date, because a transaction belongs to one
        ' connection.
        Using CONI As New MySqlConnection(Database.GetMariaConString)
            CONI.Open()
            ' The transaction is created once and passed to BorrarPagosProcess for every date, so
            ' all the deletions form one unit that commits or rolls back together.
            Dim tran As MySqlTransaction = CONI.BeginTransaction()

            Try
                ' Iniciando borrado, guarda cambios en "pagos"

                For Each item In ListBox1.SelectedItems

                    ' Empty entries are skipped, not passed on.
                    If item Is Nothing Then
                        Continue For
                    End If

                    ' b is set from the item's text just before the call, which itself receives
                    ' only the connection and the transaction.
                    b = item.ToString()

                    ' Procedimiento completo que cambia información
                    BorrarPagosProcess(CONI, tran)

                    ' Si ocorre un error que cancela el borrado
                    If answer = 97 Then
                        ' Because answer was reset to 0 before the loop, a 97 here comes from this
                        ' run. Turning it into an exception sends it down the same Catch path,
                        ' which rolls back the dates already handled.
                        Throw New Exception("Error interno al borrar pagos.")
                    End If

                    ' DoEvents between dates keeps the marquee moving and the window responsive
                    ' while the transaction stays open.
                    Application.DoEvents()
                Next

                ' Commit is reached only when every selected date went through with no exception
                ' and no 97. Nothing is saved before this point.
                tran.Commit()

            Catch ex As Exception
                ' Rollback has its own Try because it can also throw, for example when the
                ' connection has dropped. That failure is ignored so the message below still
                ' appears.
                Try
                    tran.Rollback()
                Catch
                End Try

                ' Señal de error
                answer = 97

                ' The message ends with ex.Message. For the 97 case it shows "Error interno al
                ' borrar pagos."; other failures show the database or runtime text.
                MsgBox("Ocurrió un error al borrar pagos. No se realizaron cambios." & vbCrLf & vbCrLf &
                   ex.Message, MsgBoxStyle.Critical, "Borrar pagos")
            End Try
        End Using

        ' After the Using block ends, the bar stops and is shown full in either outcome. It stays
        ' visible, so success or failure is reported by answer and the message, not by the bar.
        ProgressBar1.MarqueeAnimationSpeed = 0
        ' Continuous style is set before Value so the bar draws as a filled block instead of the
        ' marquee.
        ProgressBar1.Style = ProgressBarStyle.Continuous
        ProgressBar1.Minimum = 0
        ProgressBar1.Maximum = 100
        ' With Minimum 0 and Maximum 100, a Value of 100 fills the whole bar.
        ProgressBar1.Value = 100
        ProgressBar1.Refresh()

    End Sub

End Class
