Imports MySqlConnector

Partial Public Class Pagos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Leaves opening, committing and disposing conn and tran to the caller.
    ''' </summary>
    Private Sub SaveOld(conn As MySqlConnection, tran As MySqlTransaction)
        ' Both helpers run before the statement is built, because the statement reads TotBal and
        ' TotSujRet.
        GetTotalesEnTabla(conn, tran)
        GetTotSujetoRet()
        Try
            ' In each pair, + binds tighter than &, so the two values are summed first and then
            ' written as quoted text. Val reads the leading number of a string and gives 0 for
            ' empty or non-numeric text, so a blank box leaves its total unchanged. For example,
            ' TotBal(1)="100.5" and tbTSp.Text="20" give tServPres='120.5'. Columns ending in R
            ' take vlr or tbR01, and the others take vlc or text boxes. tb13 is added to both
            ' tAportL48 and tResProvS.
            Dim prevCulture As System.Globalization.CultureInfo = System.Threading.Thread.CurrentThread.CurrentCulture
            Try
            System.Threading.Thread.CurrentThread.CurrentCulture = System.Globalization.CultureInfo.InvariantCulture
            Database.sql = "UPDATE totales " &
                  "SET tServPres='" & Val(TotBal(1)) + Val(tbTSp.Text) & "'" & ", tSPreCorp='" & Val(TotBal(2)) + Val(vlc(1)) & "'" & ", tComision='" & Val(TotBal(3)) + Val(vlc(2)) & "'" & ", tRenta='" & Val(TotBal(4)) + Val(vlc(3)) & "'" & ", tDividendos='" & Val(TotBal(5)) + Val(vlc(4)) & "'" & ", tDistrSoc='" & Val(TotBal(6)) + Val(vlc(5)) & "'" &
                  ", tOtrosPagos='" & Val(TotBal(7)) + Val(vlc(6)) & "'" & ", tRedBruto='" & Val(TotBal(8)) + Val(vlc(7)) & "'" & ", tPagosIndem='" & Val(TotBal(9)) + Val(vlc(8)) & "'" & ", tVentProp='" & Val(TotBal(10)) + Val(vlc(9)) & "'" & ", tRegalias='" & Val(TotBal(11)) + Val(vlc(10)) & "'" & ", tRegalias135='" & Val(TotBal(14)) + Val(vlc(11)) & "'" &
                  ", tSalarJorn='" & Val(TotBal(12)) + Val(vlc(12)) & "'" & ", tEspectaculos='" & Val(TotBal(13)) + Val(vlc(13)) & "'" & ", tInt102305='" & Val(TotBal(15)) + Val(vlc(14)) & "'" & ", tDivFoLey8='" & Val(TotBal(16)) + Val(vlc(15)) & "'" & ", tDPlanPen='" & Val(TotBal(17)) + Val(vlc(16)) & "'" & ", tRemEqDep='" & Val(TotBal(18)) + Val(vlc(17)) & "'" &
                  ", tInt102304='" & Val(TotBal(19)) + Val(vlc(18)) & "'" &
                  ", tTotPagAd1='" & Val(TotBal(20)) + Val(tbPA1.Text) & "'" & ", tTotPagAd2='" & Val(TotBal(21)) + Val(tbPA2.Text) & "'" & ", tTotPagAd3='" & Val(TotBal(22)) + Val(tbPA3.Text) & "'" & ", tTotPagAd4='" & Val(TotBal(23)) + Val(tbPA4.Text) & "'" &
                  ", tTotDFija1='" & Val(TotBal(24)) + Val(tbDF1.Text) & "'" & ", tTotDFija2='" & Val(TotBal(25)) + Val(tbDF2.Text) & "'" & ", tTotDFija3='" & Val(TotBal(26)) + Val(tbDF3.Text) & "'" & ", tTotDFija4='" & Val(TotBal(27)) + Val(tbDF4.Text) & "'" &
                  ", tCanPorApl='" & Val(TotBal(28)) + Val(tbDesc7.Text) & "'" & ", tPagSujRet='" & Val(TotBal(29)) + TotSujRet & "'" & ", tPagNSujRet='" & Val(TotBal(30)) + Val(tbTotPA.Text) & "'" &
                  ", tDiv106211='" & Val(TotBal(50)) + Val(vlc(19)) & "'" & ", tDiv106208='" & Val(TotBal(51)) + Val(vlc(20)) & "'" & ", tDiv102325='" & Val(TotBal(52)) + Val(vlc(21)) & "'" &
                  ", tServPresR='" & Val(TotBal(31)) + Val(tbR01.Text) & "'" & ", tSPreCorpR='" & Val(TotBal(32)) + Val(vlr(1)) & "'" & ", tComisionR='" & Val(TotBal(33)) + Val(vlr(2)) & "'" & ", tRentaR='" & Val(TotBal(34)) + Val(vlr(3)) & "'" & ", tDividendosR='" & Val(TotBal(35)) + Val(vlr(4)) & "'" & ", tDistrSocR='" & Val(TotBal(36)) + Val(vlr(5)) & "'" &
                  ", tOtrosPagosR='" & Val(TotBal(37)) + Val(vlr(6)) & "'" & ", tRedBrutoR='" & Val(TotBal(38)) + Val(vlr(7)) & "'" & ", tPagosIndemR='" & Val(TotBal(39)) + Val(vlr(8)) & "'" & ", tVentPropR='" & Val(TotBal(40)) + Val(vlr(9)) & "'" & ", tRegaliasR='" & Val(TotBal(41)) + Val(vlr(10)) & "'" & ", tRegalias135R='" & Val(TotBal(44)) + Val(vlr(11)) & "'" &
                  ", tSalarJornR='" & Val(TotBal(42)) + Val(vlr(12)) & "'" & ", tEspectaculosR='" & Val(TotBal(43)) + Val(vlr(13)) & "'" & ", tInt102305R='" & Val(TotBal(45)) + Val(vlr(14)) & "'" & ", tDivFoLey8R='" & Val(TotBal(46)) + Val(vlr(15)) & "'" & ", tDPlanPenR='" & Val(TotBal(47)) + Val(vlr(16)) & "'" & ", tRemEqDepR='" & Val(TotBal(48)) + Val(vlr(17)) & "'" &
                  ", tInt102304R='" & Val(TotBal(49)) + Val(vlr(18)) & "'" &
                  ", tDiv106211R='" & Val(TotBal(53)) + Val(vlr(19)) & "'" & ", tDiv106208R='" & Val(TotBal(54)) + Val(vlr(20)) & "'" & ", tDiv102325R='" & Val(TotBal(55)) + Val(vlr(21)) & "'" &
                  ", tDiv1112='" & Val(TotBal(56)) + Val(vlc(22)) & "'" &
                  ", tConDeuda='" & Val(TotBal(57)) + Val(vlc(23)) & "'" &
                  ", tGasRem1='" & Val(TotBal(58)) + Val(tbGR1.Text) & "'" & ", tGasRem2='" & Val(TotBal(59)) + Val(tbGR2.Text) & "'" &
                  ", tPrimaSeg='" & Val(TotBal(60)) + Val(vlc(24)) & "'" & ", tTelecomu='" & Val(TotBal(61)) + Val(vlc(25)) & "'" & ", tAnuncios='" & Val(TotBal(62)) + Val(vlc(26)) & "'" &
                  ", tAportL48='" & Val(TotBal(63)) + Val(tb13.Text) & "'" & ", tResProvS='" & Val(TotBal(64)) + Val(tb13.Text) & "'" &
                  ", tEnergiaEle='" & Val(TotBal(65)) + Val(vlc(27)) & "'" & ", tAguaAlcant='" & Val(TotBal(66)) + Val(vlc(28)) & "'" & ", tCuotasCole='" & Val(TotBal(67)) + Val(vlc(29)) & "'" & ", tEducProfOf='" & Val(TotBal(68)) + Val(vlc(30)) & "'" & ", tMantAsocCo='" & Val(TotBal(69)) + Val(vlc(31)) & "'" &
                  ", tDivLey1417='" & Val(TotBal(70)) + Val(vlc(32)) & "'" & ", tDiviSuj15p='" & Val(TotBal(71)) + Val(vlc(33)) & "'" & ", tContrIndep='" & Val(TotBal(72)) + Val(vlc(34)) & "'" & ", tDivPrefe6B='" & Val(TotBal(73)) + Val(vlc(35)) & "'" & ", tDivPrefe6C='" & Val(TotBal(74)) + Val(vlc(36)) & "'" &
                  ", tNoSujaReta='" & Val(TotBal(75)) + Val(vlc(37)) & "'" & ", tNoSujaRetb='" & Val(TotBal(76)) + Val(vlc(38)) & "'" &
                  ", tDivLey1417R='" & Val(TotBal(77)) + Val(vlr(22)) & "'" & ", tDiviSuj15pR='" & Val(TotBal(78)) + Val(vlr(23)) & "'" & ", tContrIndepR='" & Val(TotBal(79)) + Val(vlr(24)) & "'" & ", tDivPrefe6BR='" & Val(TotBal(80)) + Val(vlr(25)) & "'" & ", tDivPrefe6CR='" & Val(TotBal(81)) + Val(vlr(26)) & "'" &
                  ", tOtrosInter='" & Val(TotBal(82)) + Val(vlc(39)) & "'" & ", tHerramient='" & Val(TotBal(83)) + Val(vlc(40)) & "'" &
                  " WHERE tAnoMes=@tAnoMes AND tTipo=@tTipo"
            Finally
                System.Threading.Thread.CurrentThread.CurrentCulture = prevCulture
            End Try
            ' Using disposes only the command. The connection and transaction stay open for the
            ' caller.
            Using cmdSave As New MySqlCommand(Database.sql, conn, tran)
                cmdSave.Parameters.AddWithValue("@tAnoMes", CStr(Fb))
                ' The two-argument If sends rv, or an empty string when rv is Nothing, so the
                ' parameter is never null.
                cmdSave.Parameters.AddWithValue("@tTipo", If(rv, String.Empty))
                ' The affected-row count is ignored. If no row matches the month and type, nothing
                ' changes and no error is raised.
                cmdSave.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            ' The dialog is modal, so the rethrow waits until the user closes it. Throw keeps the
            ' original exception and stack for the caller, after MsgId and answer are set.
            MsgId = "ReconsTot"
            ErrMsgDialog.ShowDialog()
            answer = 97
            Throw
        End Try
    End Sub

End Class
