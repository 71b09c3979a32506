Imports System.Windows.Forms
Imports gFox
Imports gListas
Imports gsul3058Operation
Imports MySqlConnector
Imports gdataUs
Imports gcClient
Imports System.Data.SqlServerCe
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports gGC

Partial Public Class Pagos
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Reads the totales row for month Fb and type Variables.rv into TotBal. It runs on the
    ''' caller's connection and inside its transaction, so it sees rows that transaction has already
    ''' written.
    ''' </summary>
    Private Sub GetTotalesEnTabla(conn As MySqlConnection, tran As MySqlTransaction)
        ' ReDim without Preserve discards earlier contents. If no row matches, every slot is left
        ' as Nothing rather than "0", so callers cannot count on zeros in that case.
        ReDim TotBal(83)
        ' TotBal keeps the amounts as text with '.' as the decimal separator whatever the user's
        ' culture, so the Val that reads them later keeps the cents.
        Dim culturaAnterior As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.InvariantCulture
        ' The values travel as parameters, so Fb and Variables.rv are never spliced into the SQL
        ' text.
        Using cmd As New MySqlCommand("SELECT * FROM totales WHERE tAnoMes=@anoMes AND tTipo=@tipo", conn, tran)
            cmd.Parameters.AddWithValue("@anoMes", CStr(Fb))
            cmd.Parameters.AddWithValue("@tipo", Variables.rv)
            ' The nested Using blocks close the reader before returning, which frees the
            ' connection for the caller's next command in the same transaction.
            Using dr As MySqlDataReader = cmd.ExecuteReader
                ' Only the first row is read, and any further rows with the same month and type
                ' are ignored. Each column is copied to a fixed slot, and a NULL column becomes
                ' "0" so later numeric parsing still sees a number.
                If dr.Read Then
                    'CtaIngre
                    TotBal(1) = CStr(If(IsDBNull(dr.Item("tServPres")), 0, dr.Item("tServPres")))
                    TotBal(2) = CStr(If(IsDBNull(dr.Item("tSPreCorp")), 0, dr.Item("tSPreCorp")))
                    TotBal(3) = CStr(If(IsDBNull(dr.Item("tComision")), 0, dr.Item("tComision")))
                    TotBal(4) = CStr(If(IsDBNull(dr.Item("tRenta")), 0, dr.Item("tRenta")))
                    TotBal(5) = CStr(If(IsDBNull(dr.Item("tDividendos")), 0, dr.Item("tDividendos")))
                    TotBal(6) = CStr(If(IsDBNull(dr.Item("tDistrSoc")), 0, dr.Item("tDistrSoc")))
                    TotBal(7) = CStr(If(IsDBNull(dr.Item("tOtrosPagos")), 0, dr.Item("tOtrosPagos")))
                    TotBal(8) = CStr(If(IsDBNull(dr.Item("tRedBruto")), 0, dr.Item("tRedBruto")))
                    'CtaEgre
                    TotBal(9) = CStr(If(IsDBNull(dr.Item("tPagosIndem")), 0, dr.Item("tPagosIndem")))
                    TotBal(10) = CStr(If(IsDBNull(dr.Item("tVentProp")), 0, dr.Item("tVentProp")))
                    TotBal(11) = CStr(If(IsDBNull(dr.Item("tRegalias")), 0, dr.Item("tRegalias")))
                    TotBal(12) = CStr(If(IsDBNull(dr.Item("tSalarJorn")), 0, dr.Item("tSalarJorn")))
                    TotBal(13) = CStr(If(IsDBNull(dr.Item("tEspectaculos")), 0, dr.Item("tEspectaculos")))
                    TotBal(14) = CStr(If(IsDBNull(dr.Item("tRegalias135")), 0, dr.Item("tRegalias135")))
                    TotBal(15) = CStr(If(IsDBNull(dr.Item("tInt102305")), 0, dr.Item("tInt102305")))
                    TotBal(16) = CStr(If(IsDBNull(dr.Item("tDivFoLey8")), 0, dr.Item("tDivFoLey8")))
                    TotBal(17) = CStr(If(IsDBNull(dr.Item("tDPlanPen")), 0, dr.Item("tDPlanPen")))
                    TotBal(18) = CStr(If(IsDBNull(dr.Item("tRemEqDep")), 0, dr.Item("tRemEqDep")))
                    TotBal(19) = CStr(If(IsDBNull(dr.Item("tInt102304")), 0, dr.Item("tInt102304")))
                    TotBal(20) = CStr(If(IsDBNull(dr.Item("tTotPagAd1")), 0, dr.Item("tTotPagAd1")))
                    TotBal(21) = CStr(If(IsDBNull(dr.Item("tTotPagAd2")), 0, dr.Item("tTotPagAd2")))
                    TotBal(22) = CStr(If(IsDBNull(dr.Item("tTotPagAd3")), 0, dr.Item("tTotPagAd3")))
                    TotBal(23) = CStr(If(IsDBNull(dr.Item("tTotPagAd4")), 0, dr.Item("tTotPagAd4")))
                    TotBal(24) = CStr(If(IsDBNull(dr.Item("tTotDFija1")), 0, dr.Item("tTotDFija1")))
                    TotBal(25) = CStr(If(IsDBNull(dr.Item("tTotDFija2")), 0, dr.Item("tTotDFija2")))
                    TotBal(26) = CStr(If(IsDBNull(dr.Item("tTotDFija3")), 0, dr.Item("tTotDFija3")))
                    TotBal(27) = CStr(If(IsDBNull(dr.Item("tTotDFija4")), 0, dr.Item("tTotDFija4")))
                    TotBal(28) = CStr(If(IsDBNull(dr.Item("tCanPorApl")), 0, dr.Item("tCanPorApl")))
                    TotBal(29) = CStr(If(IsDBNull(dr.Item("tPagSujRet")), 0, dr.Item("tPagSujRet")))
                    TotBal(30) = CStr(If(IsDBNull(dr.Item("tPagNSujRet")), 0, dr.Item("tPagNSujRet")))
                    'CtaIngre  vs retenidos
                    TotBal(31) = CStr(If(IsDBNull(dr.Item("tServPresR")), 0, dr.Item("tServPresR")))
                    ' Slots 31 to 38 follow the order of slots 1 to 8, each reading the column of
                    ' the same name with an R suffix, so slot n+30 is the R value of slot n.
                    TotBal(32) = CStr(If(IsDBNull(dr.Item("tSPreCorpR")), 0, dr.Item("tSPreCorpR")))
                    TotBal(33) = CStr(If(IsDBNull(dr.Item("tComisionR")), 0, dr.Item("tComisionR")))
                    TotBal(34) = CStr(If(IsDBNull(dr.Item("tRentaR")), 0, dr.Item("tRentaR")))
                    TotBal(35) = CStr(If(IsDBNull(dr.Item("tDividendosR")), 0, dr.Item("tDividendosR")))
                    TotBal(36) = CStr(If(IsDBNull(dr.Item("tDistrSocR")), 0, dr.Item("tDistrSocR")))
                    TotBal(37) = CStr(If(IsDBNull(dr.Item("tOtrosPagosR")), 0, dr.Item("tOtrosPagosR")))
                    TotBal(38) = CStr(If(IsDBNull(dr.Item("tRedBrutoR")), 0, dr.Item("tRedBrutoR")))

                    'CtaEgre vs retenidos
                    TotBal(39) = CStr(If(IsDBNull(dr.Item("tPagosIndemR")), 0, dr.Item("tPagosIndemR")))
                    ' Slots 39 to 49 pair with slots 9 to 19 in the same way, again with an offset
                    ' of 30.
                    TotBal(40) = CStr(If(IsDBNull(dr.Item("tVentPropR")), 0, dr.Item("tVentPropR")))
                    TotBal(41) = CStr(If(IsDBNull(dr.Item("tRegaliasR")), 0, dr.Item("tRegaliasR")))
                    TotBal(42) = CStr(If(IsDBNull(dr.Item("tSalarJornR")), 0, dr.Item("tSalarJornR")))
                    TotBal(43) = CStr(If(IsDBNull(dr.Item("tEspectaculosR")), 0, dr.Item("tEspectaculosR")))
                    TotBal(44) = CStr(If(IsDBNull(dr.Item("tRegalias135R")), 0, dr.Item("tRegalias135R")))
                    TotBal(45) = CStr(If(IsDBNull(dr.Item("tInt102305R")), 0, dr.Item("tInt102305R")))
                    TotBal(46) = CStr(If(IsDBNull(dr.Item("tDivFoLey8R")), 0, dr.Item("tDivFoLey8R")))
                    TotBal(47) = CStr(If(IsDBNull(dr.Item("tDPlanPenR")), 0, dr.Item("tDPlanPenR")))
                    TotBal(48) = CStr(If(IsDBNull(dr.Item("tRemEqDepR")), 0, dr.Item("tRemEqDepR")))
                    TotBal(49) = CStr(If(IsDBNull(dr.Item("tInt102304R")), 0, dr.Item("tInt102304R")))

                    ' Slots 50 to 52 hold the base tDiv columns and slots 53 to 55 their R
                    ' counterparts in the same order, so slot n+3 is the R value of slot n.
                    TotBal(50) = CStr(If(IsDBNull(dr.Item("tDiv106211")), 0, dr.Item("tDiv106211")))
                    TotBal(51) = CStr(If(IsDBNull(dr.Item("tDiv106208")), 0, dr.Item("tDiv106208")))
                    TotBal(52) = CStr(If(IsDBNull(dr.Item("tDiv102325")), 0, dr.Item("tDiv102325")))
                    TotBal(53) = CStr(If(IsDBNull(dr.Item("tDiv106211R")), 0, dr.Item("tDiv106211R")))
                    TotBal(54) = CStr(If(IsDBNull(dr.Item("tDiv106208R")), 0, dr.Item("tDiv106208R")))
                    TotBal(55) = CStr(If(IsDBNull(dr.Item("tDiv102325R")), 0, dr.Item("tDiv102325R")))
                    TotBal(56) = CStr(If(IsDBNull(dr.Item("tDiv1112")), 0, dr.Item("tDiv1112")))

                    TotBal(57) = CStr(If(IsDBNull(dr.Item("tConDeuda")), 0, dr.Item("tConDeuda")))
                    TotBal(58) = CStr(If(IsDBNull(dr.Item("tGasRem1")), 0, dr.Item("tGasRem1")))
                    TotBal(59) = CStr(If(IsDBNull(dr.Item("tGasRem2")), 0, dr.Item("tGasRem2")))
                    TotBal(60) = CStr(If(IsDBNull(dr.Item("tPrimaSeg")), 0, dr.Item("tPrimaSeg")))
                    TotBal(61) = CStr(If(IsDBNull(dr.Item("tTelecomu")), 0, dr.Item("tTelecomu")))
                    TotBal(62) = CStr(If(IsDBNull(dr.Item("tAnuncios")), 0, dr.Item("tAnuncios")))
                    TotBal(63) = CStr(If(IsDBNull(dr.Item("tAportL48")), 0, dr.Item("tAportL48")))
                    TotBal(64) = CStr(If(IsDBNull(dr.Item("tResProvS")), 0, dr.Item("tResProvS")))
                    TotBal(65) = CStr(If(IsDBNull(dr.Item("tEnergiaEle")), 0, dr.Item("tEnergiaEle")))
                    TotBal(66) = CStr(If(IsDBNull(dr.Item("tAguaAlcant")), 0, dr.Item("tAguaAlcant")))
                    TotBal(67) = CStr(If(IsDBNull(dr.Item("tCuotasCole")), 0, dr.Item("tCuotasCole")))
                    TotBal(68) = CStr(If(IsDBNull(dr.Item("tEducProfOf")), 0, dr.Item("tEducProfOf")))
                    TotBal(69) = CStr(If(IsDBNull(dr.Item("tMantAsocCo")), 0, dr.Item("tMantAsocCo")))
                    TotBal(70) = CStr(If(IsDBNull(dr.Item("tDivLey1417")), 0, dr.Item("tDivLey1417")))
                    TotBal(71) = CStr(If(IsDBNull(dr.Item("tDiviSuj15p")), 0, dr.Item("tDiviSuj15p")))
                    TotBal(72) = CStr(If(IsDBNull(dr.Item("tContrIndep")), 0, dr.Item("tContrIndep")))
                    TotBal(73) = CStr(If(IsDBNull(dr.Item("tDivPrefe6B")), 0, dr.Item("tDivPrefe6B")))
                    TotBal(74) = CStr(If(IsDBNull(dr.Item("tDivPrefe6C")), 0, dr.Item("tDivPrefe6C")))
                    TotBal(75) = CStr(If(IsDBNull(dr.Item("tNoSujaReta")), 0, dr.Item("tNoSujaReta")))
                    TotBal(76) = CStr(If(IsDBNull(dr.Item("tNoSujaRetb")), 0, dr.Item("tNoSujaRetb")))
                    ' Slots 77 to 81 are the R columns of slots 70 to 74 in the same order, an
                    ' offset of 7.
                    TotBal(77) = CStr(If(IsDBNull(dr.Item("tDivLey1417R")), 0, dr.Item("tDivLey1417R")))
                    TotBal(78) = CStr(If(IsDBNull(dr.Item("tDiviSuj15pR")), 0, dr.Item("tDiviSuj15pR")))
                    TotBal(79) = CStr(If(IsDBNull(dr.Item("tContrIndepR")), 0, dr.Item("tContrIndepR")))
                    TotBal(80) = CStr(If(IsDBNull(dr.Item("tDivPrefe6BR")), 0, dr.Item("tDivPrefe6BR")))
                    TotBal(81) = CStr(If(IsDBNull(dr.Item("tDivPrefe6CR")), 0, dr.Item("tDivPrefe6CR")))

                    TotBal(82) = CStr(If(IsDBNull(dr.Item("tOtrosInter")), 0, dr.Item("tOtrosInter")))
                    ' Slot 83 is the upper bound set by the ReDim at the top. Adding a column
                    ' means raising that bound too, or the assignment throws
                    ' IndexOutOfRangeException.
                    TotBal(83) = CStr(If(IsDBNull(dr.Item("tHerramient")), 0, dr.Item("tHerramient")))
                End If
            End Using
        End Using


        Threading.Thread.CurrentThread.CurrentCulture = culturaAnterior
    End Sub
    ''' <summary>
    ''' Opens group box ug3 for editing the four export accounts. It fills each text box from
    ''' FilesDef.Compdata, brings the box to the front and shows it, then disables the other buttons
    ''' while leaving ub11 and ub12 usable.
    ''' </summary>
    Private Sub PrepareToCtaQBW()

        tbCtaQBW1.Text = FilesDef.Compdata.CtaQbw1
        tbCtaQBW2.Text = FilesDef.Compdata.CtaQbw2
        tbCtaQBW3.Text = FilesDef.Compdata.CtaQbw3
        tbCtaQBW4.Text = FilesDef.Compdata.CtaQbw4
        ug3.BringToFront()
        ug3.Visible = True
        ' Checked before the disabling calls below, so BOn holds ub7's state from before the panel
        ' opened.
        If ub7.Enabled Then
            BOn = True
        Else
            BOn = False
        End If
        SetDisableUpButtons()
        setDisableButtons()

        ' Enabled after the two disabling calls, so those calls cannot leave them switched off.
        ub11.Enabled = True
        ub12.Enabled = True

    End Sub

    ''' <summary>
    ''' Applies the date double-clicked in ListBox1 according to ModoEntry. It then sets the two
    ''' shared FilesDef.UC values from the year and hides panel up3.
    ''' </summary>
    Private Sub ListBox1_DoubleClick(sender As Object, e As EventArgs) Handles ListBox1.DoubleClick
        If FlagStart Then
            Exit Sub
        End If
        ' CStr of a missing selection (Nothing) gives an empty string, so the check below also
        ' covers a double-click with nothing selected.
        Variables.valor = CStr(ListBox1.SelectedItem)
        If Variables.valor = "" Then
            Exit Sub
        End If
        ' Cleared for every accepted pick, before the mode branches run.
        lbCodigos.Items.Clear()
        If ModoEntry = 4 Then
            ' In mode 4 the corrected date goes to Variables.valor8 only. Variables.valor keeps
            ' the text as picked, and that text is what the year check below reads.
            Variables.valor8 = CStr(DratavioFunctions.FechaCorrec(Variables.valor, 1))
            ShowCalendars()

        End If
        If ModoEntry = 5 Then
            ' In mode 5 Variables.valor itself is overwritten with the corrected form. The
            ' substrings below need it to be at least eight characters long; shorter text throws
            ' ArgumentOutOfRangeException.
            Variables.valor = CStr(DratavioFunctions.FechaCorrec(Variables.valor, 1))
            ' Swaps the two four-character halves. For "03152019" FechaEnUso becomes "2019" &
            ' "0315" = "20190315", and the text box below shows "03/15/2019".
            Variables.FechaEnUso = Variables.valor.Substring(4, 4) & Variables.valor.Substring(0, 4)
            tbFechaP.Text = Variables.valor.Substring(0, 2) & "/" & Variables.valor.Substring(2, 2) & "/" & Variables.valor.Substring(4, 4)
            ' The buttons are enabled again only once a date is in use, and only in mode 5.
            setEnableButtons()
            SetEnabledUpButtons()

        End If

        ' Runs for every mode, not just 4 and 5. The year is the last four characters of
        ' Variables.valor, both as picked (MM/dd/yyyy) and as corrected in mode 5 (MMddyyyy).
        ' 2018 and earlier select "7.00" and "1500", later years "10.00" and "500", as in ub18.
        If Val(Microsoft.VisualBasic.Right(Variables.valor, 4)) <= 2018 Then
            ' Both values are stored as text in the shared FilesDef.UC array rather than in this
            ' form, so they are visible wherever that array is read.
            FilesDef.UC(7) = "7.00"
            FilesDef.UC(8) = "1500"
        Else
            FilesDef.UC(7) = "10.00"
            FilesDef.UC(8) = "500"
        End If

        ' Hides panel up3 after any accepted pick, whatever the mode.
        up3.Visible = False

    End Sub

End Class
