Imports MySqlConnector
Partial Public Class Pagos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs inside the caller's transaction, so this update commits or rolls back together with the
    ''' caller's other statements.
    ''' </summary>
    Private Sub SaveOldRep(ByVal conn As MySqlConnection, ByVal tran As MySqlTransaction)
        ' Both calls run before the SQL is built, so the arrays it reads are in place when each
        ' column's new value is computed.
        GetTotalesEnTabla(conn, tran)
        GetTotSujetoRet()
        Try
            ' Each column gets its stored total plus the current amount. Because + binds tighter
            ' than &, each pair is added as numbers before it is joined into the text. For
            ' example, Val("150.5") + Val("49.5") gives 200, so '200' is written. The pairs are
            ' fixed per column, not by position: TotBal 20 to 27 go with TotTmp 48 to 55, while
            ' TotBal 28 to 30 go with TotTmp 45 to 47.
            Dim prevCulture As System.Globalization.CultureInfo = System.Threading.Thread.CurrentThread.CurrentCulture
            Try
            System.Threading.Thread.CurrentThread.CurrentCulture = System.Globalization.CultureInfo.InvariantCulture
            sql = "UPDATE totales SET tServPres='" & Val(TotBal(1)) + Val(TotTmp(26)) & "', tSPreCorp='" & Val(TotBal(2)) + Val(TotTmp(27)) & "', tComision='" & Val(TotBal(3)) + Val(TotTmp(28)) & "', tRenta='" & Val(TotBal(4)) + Val(TotTmp(29)) & "', tDividendos='" & Val(TotBal(5)) + Val(TotTmp(30)) & "', tDistrSoc='" & Val(TotBal(6)) + Val(TotTmp(31)) & "', tOtrosPagos='" & Val(TotBal(7)) + Val(TotTmp(32)) & "', tRedBruto='" & Val(TotBal(8)) + Val(TotTmp(33)) & "', tPagosIndem='" & Val(TotBal(9)) + Val(TotTmp(34)) & "', tVentProp='" & Val(TotBal(10)) + Val(TotTmp(35)) & "', tRegalias='" & Val(TotBal(11)) + Val(TotTmp(36)) & "', tSalarJorn='" & Val(TotBal(12)) + Val(TotTmp(37)) & "', tEspectaculos='" & Val(TotBal(13)) + Val(TotTmp(38)) & "', tRegalias135='" & Val(TotBal(14)) + Val(TotTmp(39)) & "', tInt102305='" & Val(TotBal(15)) + Val(TotTmp(40)) & "', tDivFoLey8='" & Val(TotBal(16)) + Val(TotTmp(41)) & "', tDPlanPen='" & Val(TotBal(17)) + Val(TotTmp(42)) & "', tRemEqDep='" & Val(TotBal(18)) + Val(TotTmp(43)) & "', tInt102304='" & Val(TotBal(19)) + Val(TotTmp(44)) & "', tCanPorApl='" & Val(TotBal(28)) + Val(TotTmp(45)) & "', tPagSujRet='" & Val(TotBal(29)) + Val(TotTmp(46)) & "', tPagNSujRet='" & Val(TotBal(30)) + Val(TotTmp(47)) & "', tTotPagAd1='" & Val(TotBal(20)) + Val(TotTmp(48)) & "', tTotPagAd2='" & Val(TotBal(21)) + Val(TotTmp(49)) & "', tTotPagAd3='" & Val(TotBal(22)) + Val(TotTmp(50)) & "', tTotPagAd4='" & Val(TotBal(23)) + Val(TotTmp(51)) & "', tTotDFija1='" & Val(TotBal(24)) + Val(TotTmp(52)) & "', tTotDFija2='" & Val(TotBal(25)) + Val(TotTmp(53)) & "', tTotDFija3='" & Val(TotBal(26)) + Val(TotTmp(54)) & "', tTotDFija4='" & Val(TotBal(27)) + Val(TotTmp(55)) & "', tServPresR='" & Val(TotBal(31)) + Val(TotTmp(71)) & "', tSPreCorpR='" & Val(TotBal(32)) + Val(TotTmp(72)) & "', tComisionR='" & Val(TotBal(33)) + Val(TotTmp(73)) & "', tRentaR='" & Val(TotBal(34)) + Val(TotTmp(74)) & "', tDividendosR='" & Val(TotBal(35)) + Val(TotTmp(75)) & "', tDistrSocR='" & Val(TotBal(36)) + Val(TotTmp(76)) & "', tOtrosPagosR='" & Val(TotBal(37)) + Val(TotTmp(77)) & "', tRedBrutoR='" & Val(TotBal(38)) + Val(TotTmp(78)) & "', tPagosIndemR='" & Val(TotBal(39)) + Val(TotTmp(79)) & "', tVentPropR='" & Val(TotBal(40)) + Val(TotTmp(80)) & "', tRegaliasR='" & Val(TotBal(41)) + Val(TotTmp(81)) & "', tSalarJornR='" & Val(TotBal(42)) + Val(TotTmp(82)) & "', tEspectaculosR='" & Val(TotBal(43)) + Val(TotTmp(83)) & "', tRegalias135R='" & Val(TotBal(44)) + Val(TotTmp(84)) & "', tInt102305R='" & Val(TotBal(45)) + Val(TotTmp(85)) & "', tDivFoLey8R='" & Val(TotBal(46)) + Val(TotTmp(86)) & "', tDPlanPenR='" & Val(TotBal(47)) + Val(TotTmp(87)) & "', tRemEqDepR='" & Val(TotBal(48)) + Val(TotTmp(88)) & "', tInt102304R='" & Val(TotBal(49)) + Val(TotTmp(89)) & "', tDiv106211='" & Val(TotBal(50)) + Val(TotTmp(113)) & "', tDiv106208='" & Val(TotBal(51)) + Val(TotTmp(114)) & "', tDiv102325='" & Val(TotBal(52)) + Val(TotTmp(115)) & "', tDiv106211R='" & Val(TotBal(53)) + Val(TotTmp(116)) & "', tDiv106208R='" & Val(TotBal(54)) + Val(TotTmp(117)) & "', tDiv102325R='" & Val(TotBal(55)) + Val(TotTmp(118)) & "', tDiv1112='" & Val(TotBal(56)) + Val(TotTmp(119)) & "', tConDeuda='" & Val(TotBal(57)) + Val(TotTmp(120)) & "', tGasRem1='" & Val(TotBal(58)) + Val(TotTmp(121)) & "', tGasRem2='" & Val(TotBal(59)) + Val(TotTmp(122)) & "', tPrimaSeg='" & Val(TotBal(60)) + Val(TotTmp(123)) & "', tTelecomu='" & Val(TotBal(61)) + Val(TotTmp(124)) & "', tAnuncios='" & Val(TotBal(62)) + Val(TotTmp(125)) & "', tAportL48='" & Val(TotBal(63)) + Val(TotTmp(126)) & "', tResProvS='" & Val(TotBal(64)) + Val(TotTmp(127)) & "', tEnergiaEle='" & Val(TotBal(65)) + Val(TotTmp(128)) & "', tAguaAlcant='" & Val(TotBal(66)) + Val(TotTmp(129)) & "', tCuotasCole='" & Val(TotBal(67)) + Val(TotTmp(130)) & "', tEducProfOf='" & Val(TotBal(68)) + Val(TotTmp(131)) & "', tMantAsocCo='" & Val(TotBal(69)) + Val(TotTmp(132)) & "', tDivLey1417='" & Val(TotBal(70)) + Val(TotTmp(133)) & "', tDiviSuj15p='" & Val(TotBal(71)) + Val(TotTmp(134)) & "', tContrIndep='" & Val(TotBal(72)) + Val(TotTmp(135)) & "', tDivPrefe6B='" & Val(TotBal(73)) + Val(TotTmp(136)) & "', tDivPrefe6C='" & Val(TotBal(74)) + Val(TotTmp(137)) & "', tNoSujaReta='" & Val(TotBal(75)) + Val(TotTmp(138)) & "', tNoSujaRetb='" & Val(TotBal(76)) + Val(TotTmp(139)) & "', tDivLey1417R='" & Val(TotBal(77)) + Val(TotTmp(140)) & "', tDiviSuj15pR='" & Val(TotBal(78)) + Val(TotTmp(141)) & "', tContrIndepR='" & Val(TotBal(79)) + Val(TotTmp(142)) & "', tDivPrefe6BR='" & Val(TotBal(80)) + Val(TotTmp(143)) & "', tDivPrefe6CR='" & Val(TotBal(81)) + Val(TotTmp(144)) & "', tOtrosInter='" & Val(TotBal(82)) + Val(TotTmp(148)) & "', tHerramient='" & Val(TotBal(83)) + Val(TotTmp(149)) & "' WHERE tAnoMes='" & Fb & "' AND tTipo=@tTipo"
            Finally
                System.Threading.Thread.CurrentThread.CurrentCulture = prevCulture
            End Try
            Using cm As New MySqlCommand(sql, conn, tran)
                ' If(..., String.Empty) passes an empty string instead of Nothing when no value is
                ' set.
                cm.Parameters.AddWithValue("@tTipo", If(rv, String.Empty))
                ' An UPDATE that matches no row is not an error; the returned count is ignored, so
                ' a missing totales row goes unnoticed.
                cm.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            ' The message id is set before the dialog opens, so the dialog can show the text for
            ' this failure.
            MsgId = "ReconsTot"
            ErrMsgDialog.ShowDialog()
            ' Sets the shared answer to 97 before rethrowing, so code that reads answer can see
            ' this failure.
            answer = 97
            ' Throw keeps the original exception and stack, so the caller that owns conn and tran
            ' decides what happens to the transaction.
            Throw
        End Try
    End Sub

    Private Sub SaveContratadoPagosId(ByVal conn As MySqlConnection, ByVal tran As MySqlTransaction)
        Try
            ' SelectedIndex is the position in each list, not the item's text, so the stored value
            ' changes if the list order changes. An empty selection is stored as -1.
            sql = "UPDATE contratados SET cPagoId1='" & cbo01.SelectedIndex & "', cPagoId2='" & cbo02.SelectedIndex & "', cPagoId3='" & cbo03.SelectedIndex & "', cPagoId4='" & cbo04.SelectedIndex & "', cPagoId5='" & cbo05.SelectedIndex & "', cPagoId6='" & cbo06.SelectedIndex & "', cPagoId7='" & cbo07.SelectedIndex & "', cPagoId8='" & cbo08.SelectedIndex & "' WHERE codigo=@codigo"
            Using cm As New MySqlCommand(sql, conn, tran)
                cm.Parameters.AddWithValue("@codigo", If(CodigoEnUso, String.Empty))
                ' Uses the same transaction as the totals update, so the contractor's choices and
                ' the totals can be committed together.
                cm.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            ' Uses a different message id from the totals update, so the dialog tells the two
            ' failures apart. The answer = 97 and rethrow after it work the same way as in
            ' SaveOldRep.
            MsgId = "ErrorSystemaEmp"
            ErrMsgDialog.ShowDialog()
            answer = 97
            Throw
        End Try
    End Sub
End Class
