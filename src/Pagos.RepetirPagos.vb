Imports System.Data.SqlTypes
Imports ServProEntities
Imports System.Windows.Forms
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.FormattedLinkLabel
Imports System.Runtime.InteropServices
Imports System.Data.SqlClient
Imports MySqlConnector

Partial Public Class Pagos
    Inherits System.Windows.Forms.Form

#Region "Variables"
#End Region

#Region "Procesos"

    ''' <summary>
    ''' Reposts every stored payment whose pFechaPag equals valor8 under the date typed in tbFechaP.
    ''' All rows are read first, then each one is recalculated and saved inside one transaction, so
    ''' either every row is reposted or none is.
    ''' </summary>
    Private Sub RepetirPagos()
        ' Each row below passes through CodigoEnUso, so the contractor held on screen is released
        ' first and no row's code is left in it afterwards.
        If CodigoEnUso <> "" Then UnlockContratado(CodigoEnUso)
        Try
            ' Slots 1 to 149 receive the columns of one payment row, and slot 0 is never filled
            ' here. ReDim without Preserve also clears whatever an earlier run left in the array.
            ReDim TotTmp(149)

            ' The read and every write use this single connection, and each helper receives the
            ' same transaction, so all their commands belong to one unit of work.
            Using cn As New MySqlConnection(Database.GetMariaConString())
                cn.Open()

                ' The transaction is opened before the SELECT so that the rows read and the rows
                ' written are handled under the same transaction.
                Dim tx As MySqlTransaction = cn.BeginTransaction()

                Try
                    ' Contadores
                    UltNum = 0

                    ' Leer registros de la fecha de pago
                    Dim registros As New List(Of Dictionary(Of String, Object))

                    ' Rows are copied into dictionaries and the reader is closed before any write.
                    ' MySqlConnector allows only one open reader per connection, and the helpers
                    ' below run their own commands on cn.
                    Using cmd = New MySqlCommand("SELECT * FROM pagos WHERE pFechaPag=@f", cn, tx)

                        ' The old date valor8 is the only filter. If no row matches, the loop does
                        ' nothing, the commit is empty and UltNum stays 0.
                        cmd.Parameters.AddWithValue("@f", valor8)
                        Using rd = cmd.ExecuteReader()
                            While rd.Read()

                                Dim r As New Dictionary(Of String, Object)()
                                For i As Integer = 0 To rd.FieldCount - 1
                                    ' Values are keyed by column name, so the mapping below does
                                    ' not depend on the column order that SELECT * returns.
                                    r(rd.GetName(i)) = rd.GetValue(i)
                                Next
                                registros.Add(r)
                            End While
                        End Using
                    End Using

                    ' Procesar y insertar
                    For Each row In registros

                        ' Each CStr throws if a column holds NULL (DBNull), and the dictionary
                        ' lookup throws if a column name is not in the result. Either error stops
                        ' the whole run and rolls back the rows already saved. The slot each
                        ' column lands in is fixed only by this list.
                        TotTmp(1) = CStr(row("codigo"))
                        TotTmp(2) = CStr(row("pNombre"))
                        TotTmp(3) = CStr(row("pInicial"))
                        TotTmp(4) = CStr(row("pApePat"))
                        TotTmp(5) = CStr(row("pApeMat"))
                        TotTmp(6) = CStr(row("pHrsSencA"))
                        TotTmp(7) = CStr(row("pHrsSencB"))
                        TotTmp(8) = CStr(row("pHrsDoblA"))
                        TotTmp(9) = CStr(row("pHrsDoblB"))
                        TotTmp(10) = CStr(row("pHrsTMeA"))
                        TotTmp(11) = CStr(row("pHrsTMeB"))
                        TotTmp(12) = CStr(row("pTipoHra1"))
                        TotTmp(13) = CStr(row("pTipoHra2"))
                        TotTmp(14) = CStr(row("pTipoHra3"))
                        TotTmp(15) = CStr(row("pTipoHra4"))
                        TotTmp(16) = CStr(row("pTipoHra5"))
                        TotTmp(17) = CStr(row("pTipoHra6"))

                        TotTmp(18) = CStr(row("pTotSenA"))
                        TotTmp(19) = CStr(row("pTotSenB"))
                        TotTmp(20) = CStr(row("pTotDobA"))
                        TotTmp(21) = CStr(row("pTotDobB"))
                        TotTmp(22) = CStr(row("pTotTMeA"))
                        TotTmp(23) = CStr(row("pTotTMeB"))
                        TotTmp(24) = CStr(row("pTotPHora"))

                        ' Slots 25 to 44 hold the payment amounts by type. Slots 71 to 89 further
                        ' down hold the matching columns whose names end in R, in the same order.
                        TotTmp(25) = CStr(row("pServPres"))
                        TotTmp(26) = CStr(row("pTServPres"))
                        TotTmp(27) = CStr(row("pSPresCorp"))
                        TotTmp(28) = CStr(row("pComision"))
                        TotTmp(29) = CStr(row("pRenta"))
                        TotTmp(30) = CStr(row("pDividendos"))
                        TotTmp(31) = CStr(row("pDistSocie"))
                        TotTmp(32) = CStr(row("pOtrosPagos"))
                        TotTmp(33) = CStr(row("pReditoBruto"))
                        TotTmp(34) = CStr(row("pPagIndem"))
                        TotTmp(35) = CStr(row("pVentaPropi"))
                        TotTmp(36) = CStr(row("pRegalias"))
                        TotTmp(37) = CStr(row("pSalarJorn"))
                        TotTmp(38) = CStr(row("pEspectaculos"))
                        TotTmp(39) = CStr(row("pRegalias135"))
                        TotTmp(40) = CStr(row("pInt102305"))
                        TotTmp(41) = CStr(row("pDivFoLey8"))
                        TotTmp(42) = CStr(row("pDistPlnPen"))
                        TotTmp(43) = CStr(row("pRemEqDep"))
                        TotTmp(44) = CStr(row("pInt102304"))

                        ' Slots 45 to 47 are the amount columns for applied, subject and
                        ' not-subject payments.
                        TotTmp(45) = CStr(row("pCanPorApl"))
                        TotTmp(46) = CStr(row("pPagSujRet"))
                        TotTmp(47) = CStr(row("pPagNSujRet"))

                        TotTmp(48) = CStr(row("pPagAdic1"))
                        TotTmp(49) = CStr(row("pPagAdic2"))
                        TotTmp(50) = CStr(row("pPagAdic3"))
                        TotTmp(51) = CStr(row("pPagAdic4"))
                        TotTmp(52) = CStr(row("pDedFij1"))
                        TotTmp(53) = CStr(row("pDedFij2"))
                        TotTmp(54) = CStr(row("pDedFij3"))
                        TotTmp(55) = CStr(row("pDedFij4"))
                        TotTmp(56) = CStr(row("pCtaPAdic1"))
                        TotTmp(57) = CStr(row("pCtaPAdic2"))
                        TotTmp(58) = CStr(row("pCtaPAdic3"))
                        TotTmp(59) = CStr(row("pCtaPAdic4"))
                        TotTmp(60) = CStr(row("pComPAdi1"))
                        TotTmp(61) = CStr(row("pComPAdi2"))
                        TotTmp(62) = CStr(row("pComPAdi3"))
                        TotTmp(63) = CStr(row("pComPAdi4"))
                        TotTmp(64) = CStr(row("pDFiCom1"))
                        TotTmp(65) = CStr(row("pDFiCom2"))
                        TotTmp(66) = CStr(row("pDFiCom3"))
                        TotTmp(67) = CStr(row("pDFiCom4"))

                        TotTmp(68) = CStr(row("pComAdic"))
                        TotTmp(69) = CStr(row("pNumeroCk"))
                        TotTmp(70) = CStr(row("pFecImp"))

                        TotTmp(71) = CStr(row("pServPresR"))
                        TotTmp(72) = CStr(row("pSPresCorpR"))
                        TotTmp(73) = CStr(row("pComisionR"))
                        TotTmp(74) = CStr(row("pRentaR"))
                        TotTmp(75) = CStr(row("pDividendosR"))
                        TotTmp(76) = CStr(row("pDistSocieR"))
                        TotTmp(77) = CStr(row("pOtrosPagosR"))
                        TotTmp(78) = CStr(row("pReditoBrutoR"))
                        TotTmp(79) = CStr(row("pPagIndemR"))
                        TotTmp(80) = CStr(row("pVentaPropiR"))
                        TotTmp(81) = CStr(row("pRegaliasR"))
                        TotTmp(82) = CStr(row("pSalarJornR"))
                        TotTmp(83) = CStr(row("pEspectaculosR"))
                        TotTmp(84) = CStr(row("pRegalias135R"))
                        TotTmp(85) = CStr(row("pInt102305R"))
                        TotTmp(86) = CStr(row("pDivFoLey8R"))
                        TotTmp(87) = CStr(row("pDistPlnPenR"))
                        TotTmp(88) = CStr(row("pRemEqDepR"))
                        TotTmp(89) = CStr(row("pInt102304R"))

                        TotTmp(90) = CStr(row("pPagTotal"))

                        ' Department, project and category land in slots 91 to 93. They are copied
                        ' into valor1 to valor3 below to choose the settings for this row.
                        TotTmp(91) = CStr(row("pDepartamento"))
                        TotTmp(92) = CStr(row("pProyecto"))
                        TotTmp(93) = CStr(row("pCategoria"))

                        TotTmp(94) = CStr(row("pLb01"))
                        TotTmp(95) = CStr(row("pLb02"))
                        TotTmp(96) = CStr(row("pLb03"))
                        TotTmp(97) = CStr(row("pLb04"))
                        TotTmp(98) = CStr(row("pLb05"))
                        TotTmp(99) = CStr(row("pLb06"))
                        TotTmp(100) = CStr(row("pLb07"))
                        TotTmp(101) = CStr(row("pLb08"))
                        TotTmp(102) = CStr(row("pLb09"))
                        TotTmp(103) = CStr(row("pLb10"))
                        TotTmp(104) = CStr(row("pLb11"))
                        TotTmp(105) = CStr(row("pLb12"))
                        TotTmp(106) = CStr(row("pLb13"))
                        TotTmp(107) = CStr(row("pLb14"))
                        TotTmp(108) = CStr(row("pLb15"))
                        TotTmp(109) = CStr(row("pLb16"))
                        TotTmp(110) = CStr(row("pLb17"))
                        TotTmp(111) = CStr(row("pLb18"))
                        TotTmp(112) = CStr(row("pLb19"))

                        TotTmp(113) = CStr(row("pDiv106211"))
                        TotTmp(114) = CStr(row("pDiv106208"))
                        TotTmp(115) = CStr(row("pDiv102325"))
                        TotTmp(116) = CStr(row("pDiv106211R"))
                        TotTmp(117) = CStr(row("pDiv106208R"))
                        TotTmp(118) = CStr(row("pDiv102325R"))

                        TotTmp(119) = CStr(row("pDiv1112"))

                        TotTmp(120) = CStr(row("pConDeuda"))

                        TotTmp(121) = CStr(row("pGasRem1"))
                        TotTmp(122) = CStr(row("pGasRem2"))

                        TotTmp(123) = CStr(row("pPrimaSeg"))
                        TotTmp(124) = CStr(row("pTelecomu"))
                        TotTmp(125) = CStr(row("pAnuncios"))
                        TotTmp(126) = CStr(row("pAportL48"))
                        TotTmp(127) = CStr(row("pResProvS"))
                        TotTmp(128) = CStr(row("pEnergiaEle"))
                        TotTmp(129) = CStr(row("pAguaAlcant"))
                        TotTmp(130) = CStr(row("pCuotasCole"))
                        TotTmp(131) = CStr(row("pEducProfOf"))
                        TotTmp(132) = CStr(row("pMantAsocCo"))

                        TotTmp(133) = CStr(row("pDivLey1417"))
                        TotTmp(134) = CStr(row("pDiviSuj15p"))
                        TotTmp(135) = CStr(row("pContrIndep"))
                        TotTmp(136) = CStr(row("pDivPrefe6B"))
                        TotTmp(137) = CStr(row("pDivPrefe6C"))

                        TotTmp(138) = CStr(row("pNoSujaReta"))
                        TotTmp(139) = CStr(row("pNoSujaRetb"))

                        TotTmp(140) = CStr(row("pDivLey1417R"))
                        TotTmp(141) = CStr(row("pDiviSuj15pR"))
                        TotTmp(142) = CStr(row("pContrIndepR"))
                        TotTmp(143) = CStr(row("pDivPrefe6BR"))
                        TotTmp(144) = CStr(row("pDivPrefe6CR"))

                        TotTmp(145) = CStr(row("pDivPrefe6Bp"))
                        TotTmp(146) = CStr(row("pDivPrefe6Cp"))

                        TotTmp(147) = CStr(row("pRegalia135p"))

                        TotTmp(148) = CStr(row("pOtrosInter"))
                        TotTmp(149) = CStr(row("pHerramient"))   ' Campo NO "HerraMient"

                        ' The exemption code is kept in valor14 rather than in TotTmp.
                        valor14 = CStr(row("pExenCode"))

                        ' valor12 is cleared for each row so that no value from the previous row
                        ' carries into this row's calculation.
                        valor12 = ""
                        ' The screen date is read again on every pass, so all rows get the same
                        ' new date unless the text changes while the loop is running.
                        valor9 = tbFechaP.Text
                        ' The year comes from characters 7 to 10; "03/15/2021" gives "2021".
                        AnoInUse = Mid(valor9, 7, 4)
                        FPag = Mid(valor9, 1, 2) & Mid(valor9, 4, 2) & AnoInUse
                        FSer = AnoInUse & Mid(valor9, 1, 2) & Mid(valor9, 4, 2)
                        ' The text year is compared with 2018 as a number. "2018" gives a rate of
                        ' "07.00" and "2019" gives "10.00". A year that is not numeric throws
                        ' here, and the whole run is rolled back.
                        If AnoInUse <= 2018 Then ' Tasa de ISR según el año
                            valor4 = "07.00"
                        Else
                            valor4 = "10.00"
                        End If

                        ' The row's codigo becomes the code in use before the settings lookup
                        ' runs.
                        CodigoEnUso = TotTmp(1)
                        valor1 = TotTmp(91)
                        valor2 = TotTmp(92)
                        valor3 = TotTmp(93)
                        ' The order is fixed: the settings lookup first, then the calculation,
                        ' then the two saves. Each call that receives cn and tx writes inside the
                        ' same transaction, so a failure in any of them undoes every row.
                        CalMaxModeEntry(cn, tx) 'Una vez definidos los valores de valor1,2 y 3 se determina si tiene configuraciones
                        'especiales de exentos, porcentaje de isr, etc..., para ese departamento, proyecto y categoria de servicios

                        CalculateNewRetencion()
                        ' Saving takes place only after CalculateNewRetencion has run for this
                        ' row, and it uses the same connection and transaction.
                        SaveTransRep(cn, tx)
                        SaveTotales(cn, tx)
                        ' UltNum is raised only after SaveTotales returns, so an exception in
                        ' either save leaves the count at the rows that were fully processed.
                        UltNum += 1

                    Next row

                    ' The commit happens once, after every row has been processed. Until then,
                    ' none of the reposted rows are committed.
                    tx.Commit()
                Catch
                    ' Any error from reading, converting, calculating or saving lands here. Every
                    ' row written in this run is rolled back, and Throw passes the original
                    ' exception to the outer handler.
                    tx.Rollback()
                    Throw
                End Try
            End Using

            ' These lines run only when the commit succeeds. On an error the outer Catch shows the
            ' message and skips both calls.
            setEnableButtons()
            SetEnabledUpButtons()
        Catch ex As Exception
            ' Database errors and conversion errors both end here as a message box, and nothing is
            ' rethrown to the caller.
            MsgBox(ex.Message)
        End Try
        CodigoEnUso = ""
    End Sub

#End Region

End Class
