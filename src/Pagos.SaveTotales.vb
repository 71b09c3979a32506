Imports System.IO.Ports
Imports MySqlConnector
Imports nsoftware.InQB
Imports Gnostice.PDFOne
Imports Infragistics.Win
Imports System.IO.Compression
Partial Public Class Pagos
    Inherits Form

    ''' <summary>
    ''' Creates the totals row for month Fb and category rv when none exists, taking every amount
    ''' from the shared TotTmp array.
    ''' </summary>
    Private Sub SaveNewRep(conn As MySqlConnection, tran As MySqlTransaction)
        Try
            ' Values map to columns by position only: TotTmp 26–55 fill the 30 columns tServPres
            ' through tTotDFija4, 71–89 fill the 19 columns ending in R, and 113–146 fill the
            ' remaining 34 columns. Val turns non-numeric text into 0, so blank slots are stored
            ' as zero. The amounts are written with the invariant culture, so '.' is always the
            ' decimal separator in the SQL text.
            Dim prevCulture As System.Globalization.CultureInfo = System.Threading.Thread.CurrentThread.CurrentCulture
            Try
            System.Threading.Thread.CurrentThread.CurrentCulture = System.Globalization.CultureInfo.InvariantCulture
            sql = "INSERT INTO totales (" &
                "tAnoMes, tTipo, tServPres, tSPreCorp, tComision, tRenta, tDividendos, tDistrSoc, tOtrosPagos, tRedBruto, tPagosIndem, tVentProp, tRegalias, " &
                    "tSalarJorn, tEspectaculos, tRegalias135, tInt102305, tDivFoLey8, tDPlanPen, tRemEqDep, tInt102304, tCanPorApl, tPagSujRet, tPagNSujRet, " &
                    "tTotPagAd1, tTotPagAd2, tTotPagAd3, tTotPagAd4, tTotDFija1, tTotDFija2, tTotDFija3, tTotDFija4, " &
                "tServPresR, tSPreCorpR, tComisionR, tRentaR, tDividendosR, tDistrSocR, tOtrosPagosR, tRedBrutoR, tPagosIndemR, tVentPropR, tRegaliasR, tSalarJornR, " &
                    "tEspectaculosR, tRegalias135R, tInt102305R, tDivFoLey8R, tDPlanPenR, tRemEqDepR, tInt102304R, " &
                "tDiv106211, tDiv106208, tDiv102325, tDiv106211R, tDiv106208R, tDiv102325R, tDiv1112, tConDeuda, " &
                "tGasRem1, tGasRem2, tPrimaSeg, tTelecomu, tAnuncios, tAportL48, tResProvS, tEnergiaEle, tAguaAlcant, tCuotasCole, tEducProfOf, tMantAsocCo, " &
                "tDivLey1417, tDiviSuj15p, tContrIndep, tDivPrefe6B, tDivPrefe6C, tNoSujaReta, tNoSujaRetb, " &
                "tDivLey1417R, tDiviSuj15pR, tContrIndepR, tDivPrefe6BR, tDivPrefe6CR, tOtrosInter, tHerramient) " &
                "VALUES(" &
                "'" & CStr(Fb) & "',@tipo,'" & CStr(Val(TotTmp(26))) & "','" & CStr(Val(TotTmp(27))) & "','" & CStr(Val(TotTmp(28))) & "','" & CStr(Val(TotTmp(29))) & "','" & CStr(Val(TotTmp(30))) & "','" &
                    CStr(Val(TotTmp(31))) & "','" & CStr(Val(TotTmp(32))) & "','" & CStr(Val(TotTmp(33))) & "','" & CStr(Val(TotTmp(34))) & "','" & CStr(Val(TotTmp(35))) & "','" &
                    CStr(Val(TotTmp(36))) & "','" & CStr(Val(TotTmp(37))) & "','" & CStr(Val(TotTmp(38))) & "','" & CStr(Val(TotTmp(39))) & "','" & CStr(Val(TotTmp(40))) & "','" &
                    CStr(Val(TotTmp(41))) & "','" & CStr(Val(TotTmp(42))) & "','" & CStr(Val(TotTmp(43))) & "','" & CStr(Val(TotTmp(44))) & "','" & CStr(Val(TotTmp(45))) & "','" &
                    CStr(Val(TotTmp(46))) & "','" & CStr(Val(TotTmp(47))) & "','" & CStr(Val(TotTmp(48))) & "','" & CStr(Val(TotTmp(49))) & "','" & CStr(Val(TotTmp(50))) & "','" &
                    CStr(Val(TotTmp(51))) & "','" & CStr(Val(TotTmp(52))) & "','" & CStr(Val(TotTmp(53))) & "','" & CStr(Val(TotTmp(54))) & "','" &
                CStr(Val(TotTmp(55))) & "','" &
                    CStr(Val(TotTmp(71))) & "','" & CStr(Val(TotTmp(72))) & "','" & CStr(Val(TotTmp(73))) & "','" & CStr(Val(TotTmp(74))) & "','" & CStr(Val(TotTmp(75))) & "','" & CStr(Val(TotTmp(76))) & "','" &
                    CStr(Val(TotTmp(77))) & "','" & CStr(Val(TotTmp(78))) & "','" & CStr(Val(TotTmp(79))) & "','" & CStr(Val(TotTmp(80))) & "','" & CStr(Val(TotTmp(81))) & "','" & CStr(Val(TotTmp(82))) & "','" &
                    CStr(Val(TotTmp(83))) & "','" & CStr(Val(TotTmp(84))) & "','" & CStr(Val(TotTmp(85))) & "','" & CStr(Val(TotTmp(86))) & "','" & CStr(Val(TotTmp(87))) & "','" & CStr(Val(TotTmp(88))) & "','" &
                    CStr(Val(TotTmp(89))) & "','" &
                CStr(Val(TotTmp(113))) & "','" & CStr(Val(TotTmp(114))) & "','" & CStr(Val(TotTmp(115))) & "','" & CStr(Val(TotTmp(116))) & "','" & CStr(Val(TotTmp(117))) & "','" & CStr(Val(TotTmp(118))) & "','" &
                CStr(Val(TotTmp(119))) & "','" & CStr(Val(TotTmp(120))) & "','" & CStr(Val(TotTmp(121))) & "','" & CStr(Val(TotTmp(122))) & "','" & CStr(Val(TotTmp(123))) & "','" & CStr(Val(TotTmp(124))) & "','" &
                     CStr(Val(TotTmp(125))) & "','" & CStr(Val(TotTmp(126))) & "','" & CStr(Val(TotTmp(127))) & "','" & CStr(Val(TotTmp(128))) & "','" & CStr(Val(TotTmp(129))) & "','" & CStr(Val(TotTmp(130))) & "','" & CStr(Val(TotTmp(131))) & "','" &
                     CStr(Val(TotTmp(132))) & "','" & CStr(Val(TotTmp(133))) & "','" & CStr(Val(TotTmp(134))) & "','" & CStr(Val(TotTmp(135))) & "','" & CStr(Val(TotTmp(136))) & "','" & CStr(Val(TotTmp(137))) & "','" &
                     CStr(Val(TotTmp(138))) & "','" & CStr(Val(TotTmp(139))) & "','" & CStr(Val(TotTmp(140))) & "','" & CStr(Val(TotTmp(141))) & "','" & CStr(Val(TotTmp(142))) & "','" & CStr(Val(TotTmp(143))) & "','" &
                     CStr(Val(TotTmp(144))) & "','" & CStr(Val(TotTmp(148))) & "','" & CStr(Val(TotTmp(149))) & "')"
            Finally
                System.Threading.Thread.CurrentThread.CurrentCulture = prevCulture
            End Try
            Using cmd = New MySqlCommand(sql, conn, tran)
                ' The category goes in as a parameter, unlike the month and amounts.
                cmd.Parameters.AddWithValue("@tipo", rv)
                cmd.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            ' On any failure the error dialog is shown, answer is set to 97 and the exception is
            ' rethrown so the caller's transaction does not continue silently.
            MsgId = "ReconsTot"
            ErrMsgDialog.ShowDialog()
            answer = 97
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Runs once per payment save and applies it to the month's overall total and to each of its up
    ''' to three categories, all inside the caller's transaction.
    ''' </summary>
    Private Sub SaveTotales(conn As MySqlConnection, tran As MySqlTransaction)
        If ModoEntry = 2 Or ModoEntry = 3 Then
            ' Only the first six characters count, so "12345678" gives the key 123456.
            Fb = CInt(FechaEnUso.Substring(0, 6))
            ' The overall total is always adjusted first, before any category row.
            rv = "&TOTAL"
            RestarPagoATotales(conn, tran) : If answer = 97 Then Exit Sub
            ' In a single-line If every statement after Then is conditional, so the answer check
            ' runs only when the category was not empty.
            rv = Trim(valor1) : If rv <> "" Then RestarPagoATotales(conn, tran) : If answer = 97 Then Exit Sub
            rv = Trim(valor2) : If rv <> "" Then RestarPagoATotales(conn, tran) : If answer = 97 Then Exit Sub
            ' When the second category is empty the old amounts are taken off the "&SNP" row
            ' instead; this tests valor2 itself, not its trimmed value.
            If valor2 = "" Then rv = "&SNP" : RestarPagoATotales(conn, tran) : If answer = 97 Then Exit Sub
            rv = Trim(valor3) : If rv <> "" Then RestarPagoATotales(conn, tran) : If answer = 97 Then Exit Sub
            ' Likewise an empty third category subtracts from the "&SNC" row.
            If valor3 = "" Then rv = "&SNC" : RestarPagoATotales(conn, tran) : If answer = 97 Then Exit Sub
        End If
        ' Mode 3 only removes the old amounts, as for a deleted payment.
        If ModoEntry = 3 Then Exit Sub
        ' Adds the new amounts to the same rows the subtraction touched, overall total first.
        rv = "&TOTAL" : SavePagoATotales(conn, tran) : If answer = 97 Then Exit Sub
        rv = Trim(valor1) : If rv <> "" Then SavePagoATotales(conn, tran) : If answer = 97 Then Exit Sub
        rv = Trim(valor2) : If rv <> "" Then SavePagoATotales(conn, tran) : If answer = 97 Then Exit Sub
        If valor2 = "" Then rv = "&SNP" : SavePagoATotales(conn, tran) : If answer = 97 Then Exit Sub
        rv = Trim(valor3) : If rv <> "" Then SavePagoATotales(conn, tran) : If answer = 97 Then Exit Sub
        If valor3 = "" Then rv = "&SNC" : SavePagoATotales(conn, tran) : If answer = 97 Then Exit Sub
    End Sub
    ''' <summary>
    ''' Adds the payment to the row for category rv and the current month, creating the row if it
    ''' does not exist yet.
    ''' </summary>
    Private Sub SavePagoATotales(conn As MySqlConnection, tran As MySqlTransaction)
        Fb = CInt(FechaEnUso.Substring(0, 6))
        Dim found As Boolean = False
        ' Only existence matters here; SELECT 1 returns a row if one matches the category and
        ' month.
        Using cmd As New MySqlCommand("SELECT 1 FROM totales WHERE tTipo=@tipo AND tAnoMes='" & CStr(Fb) & "'", conn, tran)
            cmd.Parameters.AddWithValue("@tipo", rv)
            Using reader As MySqlDataReader = cmd.ExecuteReader()
                ' Read is True when at least one matching row exists.
                found = reader.Read
            End Using
        End Using
        If found = False Then
            ' Mode 4 writes through the Rep routines, which in SaveNewRep take their amounts from
            ' TotTmp.
            If ModoEntry = 4 Then
                SaveNewRep(conn, tran)
            Else
                ' The answer check stops the caller's sequence when SaveNew reports failure.
                SaveNew(conn, tran) : If answer = 97 Then Exit Sub
            End If
            ' Returning here keeps a newly inserted row from also being updated by the
            ' existing-row branch below.
            Exit Sub
        Else
            If ModoEntry = 4 Then
                SaveOldRep(conn, tran)
            Else
                SaveOld(conn, tran) : If answer = 97 Then Exit Sub
            End If
        End If
    End Sub
End Class
