Imports System.Data.SqlClient
Imports System.Math
Imports MySqlConnector
Imports AF = GarnoLix.DratavioFunctions
Imports AC = GarnoLix.ApiCfdiClient

Partial Public Class Pagos
    Inherits System.Windows.Forms.Form

#Region "ACCIONES"

    ''' <summary>
    ''' Loads the payment chosen in lbCodigos from the pagos table and spreads its one row across
    ''' the screen's text boxes, combos and the shared arrays vlc, vlr, vlp, FCol, CDF and
    ''' Variables.TotTmp. The Try block only reads and copies data. After it, the stored codes in
    ''' FCol pick the eight combo indices, and the percent boxes are filled from vlp. The totals
    ''' chain is then rebuilt from TotTmp and the text boxes, each total feeding the next: gross,
    ''' net after tbDesc7, net plus tbTotPA, then minus the fixed deductions. FlagStart is set True
    ''' for the whole load and is reset when the method reaches its end or finds no row.
    ''' </summary>
    Private Sub ReadPago()
        Dim Cnn As MySqlConnection = Nothing
        Dim MCmd As MySqlCommand = Nothing
        Try
            FlagStart = True
            ' ReDim without Preserve gives a fresh array with slots 0 to 83. Slots filled only for
            ' non-null columns below, and slot 0, which is never assigned, therefore start at the
            ' element type's default instead of keeping the previous payment's value.
            ReDim Variables.TotTmp(83)

            ' The connection serves just this one query; the rows are copied into a DataTable so
            ' it can be closed before any control is filled.
            Cnn = New MySqlConnection(Database.GetMariaConString)
            Cnn.Open()

            ' CTran is the position of the first selected entry in lbCodigos, and Trans is indexed
            ' by that same position to get the pID, so both lists must stay in the same order.
            ' With nothing selected this indexing throws, and the Catch shows the message.
            CTran = lbCodigos.SelectedIndices(0)
            ' pID goes in as a parameter rather than being joined into the SQL text; only the
            ' first returned row is used.
            MCmd = New MySqlCommand("SELECT last_modified, pagos.* FROM pagos WHERE pID=@pID", Cnn)
            MCmd.Parameters.AddWithValue("@pID", CStr(Trans(CTran)))
            Dim dtLocal As New DataTable()

            ' Load copies every row into dtLocal before the reader is disposed, which is what
            ' allows the connection to close on the next lines.
            Using reader As MySqlDataReader = MCmd.ExecuteReader()
                dtLocal.Load(reader)
            End Using

            MCmd.Dispose()
            Cnn.Close()

            ' With no matching row the method leaves here, with FlagStart cleared, before any control
            ' is filled and before the combo and totals steps that follow the Try.
            If dtLocal.Rows.Count = 0 Then FlagStart = False : Return

            Dim drLocal As DataRow = dtLocal.Rows(0)

            ' The timestamp is kept as text to millisecond precision, so a value at 14:05:07.123
            ' keeps its .123 part.
            LastModifiedOriginalPago = CDate(drLocal("last_modified")).ToString("yyyy-MM-dd HH:mm:ss.fff")

            ' These text columns are assigned without a DBNull check, so each must hold a value. A
            ' DBNull raises a conversion error that the Catch shows as a message, and the
            ' remaining fields are left unfilled.
            tbCodigo.Text = drLocal("codigo")
            tbNombre.Text = drLocal("pNombre")
            tbInicial.Text = drLocal("pInicial")
            tbApePat.Text = drLocal("pApePat")
            tbApeMat.Text = drLocal("pApeMat")

            ' Val reads the leading number of the column's text, and FormatNumber shows it with
            ' two decimals and digit grouping. For example, 1234.5 becomes 1,234.50 under a
            ' culture using those separators, and a non-numeric value shows as 0.00. The amount
            ' boxes and the hour rates go without grouping (TriState.False): the saves and the rate
            ' boxes' Leave read them back with Val.
            tbPHS1.Text = FormatNumber(Val(drLocal("pHrsSencA")), 2)
            tbPHS2.Text = FormatNumber(Val(drLocal("pHrsSencB")), 2)
            tbPHD1.Text = FormatNumber(Val(drLocal("pHrsDoblA")), 2)
            tbPHD2.Text = FormatNumber(Val(drLocal("pHrsDoblB")), 2)
            tbPHM1.Text = FormatNumber(Val(drLocal("pHrsTMeA")), 2)
            tbPHM2.Text = FormatNumber(Val(drLocal("pHrsTMeB")), 2)
            tbHSR1.Text = FormatNumber(Val(drLocal("pTipoHra1")), 2, , , TriState.False)
            tbHSR2.Text = FormatNumber(Val(drLocal("pTipoHra2")), 2, , , TriState.False)
            tbHDR1.Text = FormatNumber(Val(drLocal("pTipoHra3")), 2, , , TriState.False)
            tbHDR2.Text = FormatNumber(Val(drLocal("pTipoHra4")), 2, , , TriState.False)
            tbHMR1.Text = FormatNumber(Val(drLocal("pTipoHra5")), 2, , , TriState.False)
            tbHMR2.Text = FormatNumber(Val(drLocal("pTipoHra6")), 2, , , TriState.False)
            tbTHS1.Text = FormatNumber(Val(drLocal("pTotSenA")), 2, , , TriState.False)
            tbTHS2.Text = FormatNumber(Val(drLocal("pTotSenB")), 2, , , TriState.False)
            tbTHD1.Text = FormatNumber(Val(drLocal("pTotDobA")), 2, , , TriState.False)
            tbTHD2.Text = FormatNumber(Val(drLocal("pTotDobB")), 2, , , TriState.False)
            tbTHM1.Text = FormatNumber(Val(drLocal("pTotTMeA")), 2, , , TriState.False)
            tbTHM2.Text = FormatNumber(Val(drLocal("pTotTMeB")), 2, , , TriState.False)
            tbTotHora.Text = FormatNumber(Val(drLocal("pTotPHora")), 2, , , TriState.False)
            tb01.Text = FormatNumber(Val(drLocal("pServPres")), 2, , , TriState.False)
            tbTSp.Text = FormatNumber(Val(drLocal("pTServPres")), 2, , , TriState.False)
            ' vlc holds the category amounts from the non-R columns in slots 1 to 40, numbered in
            ' this read order. TotTmp numbers the same columns differently (pRegalias135 is
            ' vlc(11) but TotTmp(14)), so an index in one array does not carry over to the other.
            vlc(1) = drLocal("pSPresCorp")
            vlc(2) = drLocal("pComision")
            vlc(3) = drLocal("pRenta")
            vlc(4) = drLocal("pDividendos")
            vlc(5) = drLocal("pDistSocie")
            vlc(6) = drLocal("pOtrosPagos")
            vlc(7) = drLocal("pReditoBruto")
            vlc(8) = drLocal("pPagIndem")
            vlc(9) = drLocal("pVentaPropi")
            vlc(10) = drLocal("pRegalias")
            vlc(11) = drLocal("pRegalias135")
            vlc(12) = drLocal("pSalarJorn")
            vlc(13) = drLocal("pEspectaculos")
            vlc(14) = drLocal("pInt102305")
            vlc(15) = drLocal("pDivFoLey8")
            vlc(16) = drLocal("pDistPlnPen")
            vlc(17) = drLocal("pRemEqDep")
            vlc(18) = drLocal("pInt102304")

            ' pCanPorApl goes to tbDesc7, whose value is later subtracted from the gross total to
            ' give the net payment.
            tbDesc7.Text = FormatNumber(Val(drLocal("pCanPorApl")), 2, , , TriState.False)

            vlc(19) = drLocal("pDiv106211")
            vlc(20) = drLocal("pDiv106208")
            vlc(21) = drLocal("pDiv102325")

            ' From here on the columns may be null; a null one is skipped, and its vlc slot is not
            ' assigned by this method.
            If Not IsDBNull(drLocal("pDiv1112")) Then
                vlc(22) = drLocal("pDiv1112")
            End If

            If Not IsDBNull(drLocal("pConDeuda")) Then
                vlc(23) = drLocal("pConDeuda")
            End If

            If Not IsDBNull(drLocal("pPrimaSeg")) Then
                vlc(24) = drLocal("pPrimaSeg")
            End If

            If Not IsDBNull(drLocal("pTelecomu")) Then
                vlc(25) = drLocal("pTelecomu")
            End If

            If Not IsDBNull(drLocal("pAnuncios")) Then
                vlc(26) = drLocal("pAnuncios")
            End If

            ' These three nullable columns are shown directly in text boxes rather than stored in
            ' vlc.
            If Not IsDBNull(drLocal("pAportL48")) Then
                tb13.Text = FormatNumber(Val(drLocal("pAportL48")), 2, , , TriState.False)
            End If

            If Not IsDBNull(drLocal("pResProvS")) Then
                tb14.Text = FormatNumber(Val(drLocal("pResProvS")), 2, , , TriState.False)
            End If

            If Not IsDBNull(drLocal("pPorcRet")) Then
                tbPorcRet.Text = FormatNumber(Val(drLocal("pPorcRet")), 2)
            End If

            If Not IsDBNull(drLocal("pEnergiaEle")) Then
                vlc(27) = drLocal("pEnergiaEle")
            End If

            If Not IsDBNull(drLocal("pAguaAlcant")) Then
                vlc(28) = drLocal("pAguaAlcant")
            End If

            If Not IsDBNull(drLocal("pCuotasCole")) Then
                vlc(29) = drLocal("pCuotasCole")
            End If

            If Not IsDBNull(drLocal("pEducProfOf")) Then
                vlc(30) = drLocal("pEducProfOf")
            End If

            If Not IsDBNull(drLocal("pMantAsocCo")) Then
                vlc(31) = drLocal("pMantAsocCo")
            End If

            If Not IsDBNull(drLocal("pDivLey1417")) Then
                vlc(32) = drLocal("pDivLey1417")
            End If

            If Not IsDBNull(drLocal("pDiviSuj15p")) Then
                vlc(33) = drLocal("pDiviSuj15p")
            End If

            If Not IsDBNull(drLocal("pContrIndep")) Then
                vlc(34) = drLocal("pContrIndep")
            End If

            If Not IsDBNull(drLocal("pDivPrefe6B")) Then
                vlc(35) = drLocal("pDivPrefe6B")
            End If

            If Not IsDBNull(drLocal("pDivPrefe6C")) Then
                vlc(36) = drLocal("pDivPrefe6C")
            End If

            If Not IsDBNull(drLocal("pNoSujaReta")) Then
                vlc(37) = drLocal("pNoSujaReta")
            End If

            If Not IsDBNull(drLocal("pNoSujaRetb")) Then
                vlc(38) = drLocal("pNoSujaRetb")
            End If

            If Not IsDBNull(drLocal("pOtrosInter")) Then
                vlc(39) = drLocal("pOtrosInter")
            End If

            If Not IsDBNull(drLocal("pHerramient")) Then
                vlc(40) = drLocal("pHerramient")
            End If

            ' tbTotPA, filled from pPagNSujRet, is the amount later added to the net payment in
            ' the totals chain.
            tbSujRet.Text = FormatNumber(Val(drLocal("pPagSujRet")), 2, , , TriState.False) ' sin comas: CalMax lo lee con Val
            tbTotPA.Text = FormatNumber(Val(drLocal("pPagNSujRet")), 2, , , TriState.False)

            tbPA1.Text = FormatNumber(Val(drLocal("pPagAdic1")), 2, , , TriState.False)
            tbPA2.Text = FormatNumber(Val(drLocal("pPagAdic2")), 2, , , TriState.False)
            tbPA3.Text = FormatNumber(Val(drLocal("pPagAdic3")), 2, , , TriState.False)
            tbPA4.Text = FormatNumber(Val(drLocal("pPagAdic4")), 2, , , TriState.False)

            tbDF1.Text = FormatNumber(Val(drLocal("pDedFij1")), 2, , , TriState.False)
            tbDF2.Text = FormatNumber(Val(drLocal("pDedFij2")), 2, , , TriState.False)
            tbDF3.Text = FormatNumber(Val(drLocal("pDedFij3")), 2, , , TriState.False)
            tbDF4.Text = FormatNumber(Val(drLocal("pDedFij4")), 2, , , TriState.False)

            ' CDF keeps the four fixed deductions as Decimal alongside their formatted boxes; CDec
            ' fails on a null column, which the Catch reports.
            CDF(1) = CDec(drLocal("pDedFij1"))
            CDF(2) = CDec(drLocal("pDedFij2"))
            CDF(3) = CDec(drLocal("pDedFij3"))
            CDF(4) = CDec(drLocal("pDedFij4"))

            tbCtaPA1.Text = drLocal("pCtaPAdic1")
            tbCtaPA2.Text = drLocal("pCtaPAdic2")
            tbCtaPA3.Text = drLocal("pCtaPAdic3")
            tbCtaPA4.Text = drLocal("pCtaPAdic4")

            tbPADes1.Text = drLocal("pComPAdi1")
            tbPADes2.Text = drLocal("pComPAdi2")
            tbPADes3.Text = drLocal("pComPAdi3")
            tbPADes4.Text = drLocal("pComPAdi4")

            tbDFDes1.Text = drLocal("pDFiCom1")
            tbDFDes2.Text = drLocal("pDFiCom2")
            tbDFDes3.Text = drLocal("pDFiCom3")
            tbDFDes4.Text = drLocal("pDFiCom4")

            tbCom.Text = drLocal("pComAdic")
            tbCkNum.Text = drLocal("pNumeroCk")
            mbFecImp.Text = drLocal("pFecImp")

            ' vlr holds the R-suffixed columns in slots 1 to 26, and vlp holds the three
            ' percentage columns. vlp is later copied into the percent box next to whichever combo
            ' shows the matching category.
            tbR01.Text = FormatNumber(Val(drLocal("pServPresR")), 2, , , TriState.False)
            vlr(1) = drLocal("pSPresCorpR")
            vlr(2) = drLocal("pComisionR")
            vlr(3) = drLocal("pRentaR")
            vlr(4) = drLocal("pDividendosR")
            vlr(5) = drLocal("pDistSocieR")
            vlr(6) = drLocal("pOtrosPagosR")
            vlr(7) = drLocal("pReditoBrutoR")
            vlr(8) = drLocal("pPagIndemR")
            vlr(9) = drLocal("pVentaPropiR")
            vlr(10) = drLocal("pRegaliasR")
            vlr(11) = drLocal("pRegalias135R")
            vlr(12) = drLocal("pSalarJornR")
            vlr(13) = drLocal("pEspectaculosR")
            vlr(14) = drLocal("pInt102305R")
            vlr(15) = drLocal("pDivFoLey8R")
            vlr(16) = drLocal("pDistPlnPenR")
            vlr(17) = drLocal("pRemEqDepR")
            vlr(18) = drLocal("pInt102304R")
            vlr(19) = drLocal("pDiv106211R")
            vlr(20) = drLocal("pDiv106208R")
            vlr(21) = drLocal("pDiv102325R")
            vlr(22) = drLocal("pDivLey1417R")
            vlr(23) = drLocal("pDiviSuj15pR")
            vlr(24) = drLocal("pContrIndepR")
            vlr(25) = drLocal("pDivPrefe6BR")
            vlr(26) = drLocal("pDivPrefe6CR")
            vlp(1) = drLocal("pDivPrefe6Bp")
            vlp(2) = drLocal("pDivPrefe6Cp")
            vlp(3) = drLocal("pRegalia135p")

            ' FCol keeps all 19 stored label codes, but only the first eight are turned into combo
            ' indices after the Try.
            FCol(1) = drLocal("pLb01")
            FCol(2) = drLocal("pLb02")
            FCol(3) = drLocal("pLb03")
            FCol(4) = drLocal("pLb04")
            FCol(5) = drLocal("pLb05")
            FCol(6) = drLocal("pLb06")
            FCol(7) = drLocal("pLb07")
            FCol(8) = drLocal("pLb08")
            FCol(9) = drLocal("pLb09")
            FCol(10) = drLocal("pLb10")
            FCol(11) = drLocal("pLb11")
            FCol(12) = drLocal("pLb12")
            FCol(13) = drLocal("pLb13")
            FCol(14) = drLocal("pLb14")
            FCol(15) = drLocal("pLb15")
            FCol(16) = drLocal("pLb16")
            FCol(17) = drLocal("pLb17")
            FCol(18) = drLocal("pLb18")
            FCol(19) = drLocal("pLb19")

            cb1.Text = drLocal("pDepartamento")
            cb2.Text = drLocal("pProyecto")
            cb3.Text = drLocal("pCategoria")

            ' TotTmp layout: 1-19 category amounts, 20-23 extra payments, 24-27 fixed deductions,
            ' 28 pCanPorApl, 29-30 the subject and not-subject amounts, 31-49 the R columns of
            ' 1-19, and 50-55 the three Div columns with their R columns. The order differs from
            ' vlc at 12-14, and the totals loop sums only some of these ranges.
            Variables.TotTmp(1) = drLocal("pTServPres")
            Variables.TotTmp(2) = drLocal("pSPresCorp")
            Variables.TotTmp(3) = drLocal("pComision")
            Variables.TotTmp(4) = drLocal("pRenta")
            Variables.TotTmp(5) = drLocal("pDividendos")
            Variables.TotTmp(6) = drLocal("pDistSocie")
            Variables.TotTmp(7) = drLocal("pOtrosPagos")
            Variables.TotTmp(8) = drLocal("pReditoBruto")
            Variables.TotTmp(9) = drLocal("pPagIndem")
            Variables.TotTmp(10) = drLocal("pVentaPropi")
            Variables.TotTmp(11) = drLocal("pRegalias")
            Variables.TotTmp(12) = drLocal("pSalarJorn")
            Variables.TotTmp(13) = drLocal("pEspectaculos")
            Variables.TotTmp(14) = drLocal("pRegalias135")
            Variables.TotTmp(15) = drLocal("pInt102305")
            Variables.TotTmp(16) = drLocal("pDivFoLey8")
            Variables.TotTmp(17) = drLocal("pDistPlnPen")
            Variables.TotTmp(18) = drLocal("pRemEqDep")
            Variables.TotTmp(19) = drLocal("pInt102304")
            Variables.TotTmp(20) = drLocal("pPagAdic1")
            Variables.TotTmp(21) = drLocal("pPagAdic2")
            Variables.TotTmp(22) = drLocal("pPagAdic3")
            Variables.TotTmp(23) = drLocal("pPagAdic4")
            Variables.TotTmp(24) = drLocal("pDedFij1")
            Variables.TotTmp(25) = drLocal("pDedFij2")
            Variables.TotTmp(26) = drLocal("pDedFij3")
            Variables.TotTmp(27) = drLocal("pDedFij4")
            Variables.TotTmp(28) = drLocal("pCanPorApl")
            Variables.TotTmp(29) = drLocal("pPagSujRet")
            Variables.TotTmp(30) = drLocal("pPagNSujRet")
            Variables.TotTmp(31) = drLocal("pServPresR")
            Variables.TotTmp(32) = drLocal("pSPresCorpR")
            Variables.TotTmp(33) = drLocal("pComisionR")
            Variables.TotTmp(34) = drLocal("pRentaR")
            Variables.TotTmp(35) = drLocal("pDividendosR")
            Variables.TotTmp(36) = drLocal("pDistSocieR")
            Variables.TotTmp(37) = drLocal("pOtrosPagosR")
            Variables.TotTmp(38) = drLocal("pReditoBrutoR")
            Variables.TotTmp(39) = drLocal("pPagIndemR")
            Variables.TotTmp(40) = drLocal("pVentaPropiR")
            Variables.TotTmp(41) = drLocal("pRegaliasR")
            Variables.TotTmp(42) = drLocal("pSalarJornR")
            Variables.TotTmp(43) = drLocal("pEspectaculosR")
            Variables.TotTmp(44) = drLocal("pRegalias135R")
            Variables.TotTmp(45) = drLocal("pInt102305R")
            Variables.TotTmp(46) = drLocal("pDivFoLey8R")
            Variables.TotTmp(47) = drLocal("pDistPlnPenR")
            Variables.TotTmp(48) = drLocal("pRemEqDepR")
            Variables.TotTmp(49) = drLocal("pInt102304R")
            Variables.TotTmp(50) = drLocal("pDiv102325")
            Variables.TotTmp(51) = drLocal("pDiv106211")
            Variables.TotTmp(52) = drLocal("pDiv106208")
            Variables.TotTmp(53) = drLocal("pDiv102325R")
            Variables.TotTmp(54) = drLocal("pDiv106211R")
            Variables.TotTmp(55) = drLocal("pDiv106208R")
            ' Slots 56 to 83 come from nullable columns; a null column leaves its slot at the
            ' default set by the ReDim at the top.
            If Not IsDBNull(drLocal("pDiv1112")) Then
                Variables.TotTmp(56) = drLocal("pDiv1112")
            End If
            If Not IsDBNull(drLocal("pConDeuda")) Then
                Variables.TotTmp(57) = drLocal("pConDeuda")
            End If

            ' pGasRem1 and pGasRem2 fill both TotTmp(58), TotTmp(59) and the tbGR boxes; neither
            ' slot is part of the gross sum.
            If Not IsDBNull(drLocal("pGasRem1")) Then
                Variables.TotTmp(58) = drLocal("pGasRem1")
            End If
            If Not IsDBNull(drLocal("pGasRem2")) Then
                Variables.TotTmp(59) = drLocal("pGasRem2")
            End If

            If Not IsDBNull(drLocal("pGasRem1")) Then
                tbGR1.Text = FormatNumber(Val(drLocal("pGasRem1")), 2, , , TriState.False)
            End If
            If Not IsDBNull(drLocal("pGasRem2")) Then
                tbGR2.Text = FormatNumber(Val(drLocal("pGasRem2")), 2, , , TriState.False)
            End If

            If Not IsDBNull(drLocal("pPrimaSeg")) Then
                Variables.TotTmp(60) = drLocal("pPrimaSeg")
            End If
            If Not IsDBNull(drLocal("pTelecomu")) Then
                Variables.TotTmp(61) = drLocal("pTelecomu")
            End If
            If Not IsDBNull(drLocal("pAnuncios")) Then
                Variables.TotTmp(62) = drLocal("pAnuncios")
            End If
            If Not IsDBNull(drLocal("pAportL48")) Then
                Variables.TotTmp(63) = drLocal("pAportL48")
            End If
            If Not IsDBNull(drLocal("pResProvS")) Then
                Variables.TotTmp(64) = drLocal("pResProvS")
            End If
            If Not IsDBNull(drLocal("pEnergiaEle")) Then
                Variables.TotTmp(65) = drLocal("pEnergiaEle")
            End If
            If Not IsDBNull(drLocal("pAguaAlcant")) Then
                Variables.TotTmp(66) = drLocal("pAguaAlcant")
            End If
            If Not IsDBNull(drLocal("pCuotasCole")) Then
                Variables.TotTmp(67) = drLocal("pCuotasCole")
            End If
            If Not IsDBNull(drLocal("pEducProfOf")) Then
                Variables.TotTmp(68) = drLocal("pEducProfOf")
            End If
            If Not IsDBNull(drLocal("pMantAsocCo")) Then
                Variables.TotTmp(69) = drLocal("pMantAsocCo")
            End If
            If Not IsDBNull(drLocal("pDivLey1417")) Then
                Variables.TotTmp(70) = drLocal("pDivLey1417")
            End If
            If Not IsDBNull(drLocal("pDiviSuj15p")) Then
                Variables.TotTmp(71) = drLocal("pDiviSuj15p")
            End If
            If Not IsDBNull(drLocal("pContrIndep")) Then
                Variables.TotTmp(72) = drLocal("pContrIndep")
            End If
            If Not IsDBNull(drLocal("pDivPrefe6B")) Then
                Variables.TotTmp(73) = drLocal("pDivPrefe6B")
            End If
            If Not IsDBNull(drLocal("pDivPrefe6C")) Then
                Variables.TotTmp(74) = drLocal("pDivPrefe6C")
            End If
            If Not IsDBNull(drLocal("pNoSujaReta")) Then
                Variables.TotTmp(75) = drLocal("pNoSujaReta")
            End If
            If Not IsDBNull(drLocal("pNoSujaRetb")) Then
                Variables.TotTmp(76) = drLocal("pNoSujaRetb")
            End If
            ' pOtrosInter and pHerramient go into 82 and 83, after the R slots 77 to 81, and are
            ' added to the gross total on their own line.
            If Not IsDBNull(drLocal("pOtrosInter")) Then
                Variables.TotTmp(82) = drLocal("pOtrosInter")
            End If
            If Not IsDBNull(drLocal("pHerramient")) Then
                Variables.TotTmp(83) = drLocal("pHerramient")
            End If

            If Not IsDBNull(drLocal("pDivLey1417R")) Then
                Variables.TotTmp(77) = drLocal("pDivLey1417R")
            End If
            If Not IsDBNull(drLocal("pDiviSuj15pR")) Then
                Variables.TotTmp(78) = drLocal("pDiviSuj15pR")
            End If
            If Not IsDBNull(drLocal("pContrIndepR")) Then
                Variables.TotTmp(79) = drLocal("pContrIndepR")
            End If
            If Not IsDBNull(drLocal("pDivPrefe6BR")) Then
                Variables.TotTmp(80) = drLocal("pDivPrefe6BR")
            End If
            If Not IsDBNull(drLocal("pDivPrefe6CR")) Then
                Variables.TotTmp(81) = drLocal("pDivPrefe6CR")
            End If

            ' Exen becomes True only for the text "1", and any other non-null value makes it
            ' False; a null leaves Exen as it was.
            If Not IsDBNull(drLocal("pExenCode")) Then
                If drLocal("pExenCode") = "1" Then
                    Exen = True
                Else
                    Exen = False
                End If
            End If

        Catch ex As Exception
            ' Any failure in the reads above ends the method here, so the combo, percent and
            ' totals steps below do not run, and neither does the reset of FlagStart.
            MsgBox(ex.Message)
            Exit Sub
        Finally
            If MCmd IsNot Nothing Then MCmd.Dispose()
            If Cnn IsNot Nothing Then Cnn.Dispose()
        End Try

        ' From here on the code is outside the Try, so an exception in these steps is not caught
        ' by this method.
        CodigoEnUso = lbCodigos.SelectedItem
        ' Mid takes the two characters at positions 2 and 3 of the stored code, and implicit
        ' conversion turns them into the index: a code X07 selects index 7. A code that is too
        ' short, or not numeric there, throws.
        cbo01.SelectedIndex = Mid(FCol(1), 2, 2)
        cbo02.SelectedIndex = Mid(FCol(2), 2, 2)
        cbo03.SelectedIndex = Mid(FCol(3), 2, 2)
        cbo04.SelectedIndex = Mid(FCol(4), 2, 2)
        cbo05.SelectedIndex = Mid(FCol(5), 2, 2)
        cbo06.SelectedIndex = Mid(FCol(6), 2, 2)
        cbo07.SelectedIndex = Mid(FCol(7), 2, 2)
        cbo08.SelectedIndex = Mid(FCol(8), 2, 2)
        ' These three calls are made only after all eight combo indices have been set from FCol.
        ' ResetOnOrOff empties the withholding box of a blocked category, and Regalías and the
        ' 1023.04 and 1023.05(b) interest still carry one, so the boxes are filled after it.
        SetTbEnabledTrue()
        ResetOnOrOff()
        GetCamposYCantidadesOutput()

        ' Each combo cboNN fills the percent box one number higher, so cbo01 fills tbP02. 6B uses
        ' vlp(1), 6C uses vlp(2) and Regalías Ley 135 uses vlp(3), and since a combo shows one
        ' item, at most one of the three checks writes any given box.
        If cbo01.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6B)" Then tbP02.Text = vlp(1)
        If cbo02.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6B)" Then tbP03.Text = vlp(1)
        If cbo03.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6B)" Then tbP04.Text = vlp(1)
        If cbo04.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6B)" Then tbP05.Text = vlp(1)
        If cbo05.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6B)" Then tbP06.Text = vlp(1)
        If cbo06.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6B)" Then tbP07.Text = vlp(1)
        If cbo07.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6B)" Then tbP08.Text = vlp(1)
        If cbo08.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6B)" Then tbP09.Text = vlp(1)
        If cbo01.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6C)" Then tbP02.Text = vlp(2)
        If cbo02.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6C)" Then tbP03.Text = vlp(2)
        If cbo03.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6C)" Then tbP04.Text = vlp(2)
        If cbo04.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6C)" Then tbP05.Text = vlp(2)
        If cbo05.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6C)" Then tbP06.Text = vlp(2)
        If cbo06.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6C)" Then tbP07.Text = vlp(2)
        If cbo07.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6C)" Then tbP08.Text = vlp(2)
        If cbo08.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6C)" Then tbP09.Text = vlp(2)

        If cbo01.SelectedItem = "Regalías Ley 135" Then tbP02.Text = vlp(3)
        If cbo02.SelectedItem = "Regalías Ley 135" Then tbP03.Text = vlp(3)
        If cbo03.SelectedItem = "Regalías Ley 135" Then tbP04.Text = vlp(3)
        If cbo04.SelectedItem = "Regalías Ley 135" Then tbP05.Text = vlp(3)
        If cbo05.SelectedItem = "Regalías Ley 135" Then tbP06.Text = vlp(3)
        If cbo06.SelectedItem = "Regalías Ley 135" Then tbP07.Text = vlp(3)
        If cbo07.SelectedItem = "Regalías Ley 135" Then tbP08.Text = vlp(3)
        If cbo08.SelectedItem = "Regalías Ley 135" Then tbP09.Text = vlp(3)

        ' The gross total adds TotTmp 0 to 19, 50 to 52, 60 to 62, 65 to 76, 82 and 83. It leaves
        ' out the extra payments, the fixed deductions, slots 28 to 30, the R slots, 53 to 59 and
        ' 63 to 64. Val(b) converts the running value before each addition.
        b = 0
        For i = 0 To 19
            b = Val(b) + CDbl(Variables.TotTmp(i))
        Next
        For i = 50 To 52
            b = Val(b) + CDbl(Variables.TotTmp(i))
        Next
        For i = 60 To 62
            b = Val(b) + CDbl(Variables.TotTmp(i))
        Next
        For i = 65 To 76
            b = Val(b) + CDbl(Variables.TotTmp(i))
        Next
        b = Val(b) + CDbl(Variables.TotTmp(82)) + CDbl(Variables.TotTmp(83))

        ' Each box in this chain is written only when its figure is above zero; at zero or below,
        ' tbTPagos, tbTotPagNeto and tbPNMasAdic are not changed here.
        If b > 0 Then tbTPagos.Text = AF.SetCurrencyAmounts()
        ' Worked case, taking each box's value as the figure written into it: categories of 300
        ' and 200 give b = 500. tbDesc7 at 100 leaves a net of 400, and tbTotPA at 50 raises it to
        ' 450. Deductions of 20 and 30 total 50, so the final payment is 400.
        b = Val(b) - Val(tbDesc7.Text)
        If b > 0 Then tbTotPagNeto.Text = AF.SetCurrencyAmounts()
        ' From here the steps read figures back from the text boxes with Val rather than from b,
        ' so each uses the text the earlier step left there.
        b = Val(tbTotPagNeto.Text) + Val(tbTotPA.Text)
        If b > 0 Then tbPNMasAdic.Text = AF.SetCurrencyAmounts()
        b = Val(tbDF1.Text) + Val(tbDF2.Text) + Val(tbDF3.Text) + Val(tbDF4.Text)
        ' tbTotDedFija is blanked first, so with no deductions Val reads it as 0 in the final
        ' subtraction.
        tbTotDedFija.Text = ""
        If b > 0 Then tbTotDedFija.Text = AF.SetCurrencyAmounts()
        b = Val(tbPNMasAdic.Text) - Val(tbTotDedFija.Text)
        ' The final payment is written whatever its sign, including zero and negative values.
        tbTotPagoFinal.Text = AF.SetCurrencyAmounts()

        ' In ModoEntry 3, the department, project and category texts as loaded are kept in valor1
        ' to valor3.
        If ModoEntry = 3 Then
            valor1 = cb1.Text
            valor2 = cb2.Text
            valor3 = cb3.Text
        End If

        CleanScrWhenEdit()
        ' The code list is hidden once the chosen payment is on screen, and FlagStart drops to
        ' False only after all controls and totals are set.
        lbCodigos.Visible = False

        FlagStart = False

        tb01.Focus()

    End Sub

#End Region

End Class
