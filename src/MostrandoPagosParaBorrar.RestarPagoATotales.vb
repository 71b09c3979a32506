Partial Public Class MostrandoPagosParaBorrar
    Inherits Form

    ''' <summary>
    ''' Subtracts the amounts of the payment being deleted from the stored totals row for one period
    ''' and type, on the caller's connection and transaction. Each of the 83 category amounts is
    ''' first computed in memory, then the whole row is written back in a single UPDATE. The method
    ''' neither commits nor rolls back, so the caller decides whether the change stands.
    ''' </summary>
    Private Sub RestarPagoATotales(ByVal conn As MySqlConnector.MySqlConnection, ByVal tran As MySqlConnector.MySqlTransaction)
        ' Runs on the same connection and transaction before any TotBal or TotTmp element is read.
        ' The subtraction below reads both arrays only after this call returns. Any exception
        ' raised here occurs outside the Try block, so it is not logged or shown by this method.
        GetTotalesEnTabla(conn, tran)
        ' The differences are kept as text and then joined into the SQL, both with '.' as the
        ' decimal separator whatever the user's culture.
        Dim culturaAnterior As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.InvariantCulture
        ' Val parses each element as a number with a period as the decimal separator and returns 0
        ' for text that does not start with a number. For example, with TotBal(3) = "150.25" and
        ' TotTmp(3) = "50", TotBal(3) becomes 100.25. A value such as "1,500" is read as 1, and an
        ' empty element is read as 0.
        TotBal(1) = Val(TotBal(1)) - Val(TotTmp(1))
        TotBal(2) = Val(TotBal(2)) - Val(TotTmp(2))
        TotBal(3) = Val(TotBal(3)) - Val(TotTmp(3))
        TotBal(4) = Val(TotBal(4)) - Val(TotTmp(4))
        TotBal(5) = Val(TotBal(5)) - Val(TotTmp(5))
        TotBal(6) = Val(TotBal(6)) - Val(TotTmp(6))
        TotBal(7) = Val(TotBal(7)) - Val(TotTmp(7))
        TotBal(8) = Val(TotBal(8)) - Val(TotTmp(8))
        TotBal(9) = Val(TotBal(9)) - Val(TotTmp(9))
        TotBal(10) = Val(TotBal(10)) - Val(TotTmp(10))
        TotBal(11) = Val(TotBal(11)) - Val(TotTmp(11))
        TotBal(12) = Val(TotBal(12)) - Val(TotTmp(12))
        TotBal(13) = Val(TotBal(13)) - Val(TotTmp(13))
        TotBal(14) = Val(TotBal(14)) - Val(TotTmp(14))
        TotBal(15) = Val(TotBal(15)) - Val(TotTmp(15))
        TotBal(16) = Val(TotBal(16)) - Val(TotTmp(16))
        TotBal(17) = Val(TotBal(17)) - Val(TotTmp(17))
        TotBal(18) = Val(TotBal(18)) - Val(TotTmp(18))
        TotBal(19) = Val(TotBal(19)) - Val(TotTmp(19))
        TotBal(20) = Val(TotBal(20)) - Val(TotTmp(20))
        TotBal(21) = Val(TotBal(21)) - Val(TotTmp(21))
        TotBal(22) = Val(TotBal(22)) - Val(TotTmp(22))
        TotBal(23) = Val(TotBal(23)) - Val(TotTmp(23))
        TotBal(24) = Val(TotBal(24)) - Val(TotTmp(24))
        TotBal(25) = Val(TotBal(25)) - Val(TotTmp(25))
        TotBal(26) = Val(TotBal(26)) - Val(TotTmp(26))
        TotBal(27) = Val(TotBal(27)) - Val(TotTmp(27))
        TotBal(28) = Val(TotBal(28)) - Val(TotTmp(28))
        TotBal(29) = Val(TotBal(29)) - Val(TotTmp(29))
        TotBal(30) = Val(TotBal(30)) - Val(TotTmp(30))
        TotBal(31) = Val(TotBal(31)) - Val(TotTmp(31))
        TotBal(32) = Val(TotBal(32)) - Val(TotTmp(32))
        TotBal(33) = Val(TotBal(33)) - Val(TotTmp(33))
        TotBal(34) = Val(TotBal(34)) - Val(TotTmp(34))
        TotBal(35) = Val(TotBal(35)) - Val(TotTmp(35))
        TotBal(36) = Val(TotBal(36)) - Val(TotTmp(36))
        TotBal(37) = Val(TotBal(37)) - Val(TotTmp(37))
        TotBal(38) = Val(TotBal(38)) - Val(TotTmp(38))
        TotBal(39) = Val(TotBal(39)) - Val(TotTmp(39))
        TotBal(40) = Val(TotBal(40)) - Val(TotTmp(40))
        TotBal(41) = Val(TotBal(41)) - Val(TotTmp(41))
        TotBal(42) = Val(TotBal(42)) - Val(TotTmp(42))
        TotBal(43) = Val(TotBal(43)) - Val(TotTmp(43))
        TotBal(44) = Val(TotBal(44)) - Val(TotTmp(44))
        TotBal(45) = Val(TotBal(45)) - Val(TotTmp(45))
        TotBal(46) = Val(TotBal(46)) - Val(TotTmp(46))
        TotBal(47) = Val(TotBal(47)) - Val(TotTmp(47))
        TotBal(48) = Val(TotBal(48)) - Val(TotTmp(48))
        TotBal(49) = Val(TotBal(49)) - Val(TotTmp(49))
        TotBal(50) = Val(TotBal(50)) - Val(TotTmp(50))
        TotBal(51) = Val(TotBal(51)) - Val(TotTmp(51))
        TotBal(52) = Val(TotBal(52)) - Val(TotTmp(52))
        TotBal(53) = Val(TotBal(53)) - Val(TotTmp(53))
        TotBal(54) = Val(TotBal(54)) - Val(TotTmp(54))
        TotBal(55) = Val(TotBal(55)) - Val(TotTmp(55))
        TotBal(56) = Val(TotBal(56)) - Val(TotTmp(56))
        TotBal(57) = Val(TotBal(57)) - Val(TotTmp(57))
        TotBal(58) = Val(TotBal(58)) - Val(TotTmp(58))
        TotBal(59) = Val(TotBal(59)) - Val(TotTmp(59))
        TotBal(60) = Val(TotBal(60)) - Val(TotTmp(60))
        TotBal(61) = Val(TotBal(61)) - Val(TotTmp(61))
        TotBal(62) = Val(TotBal(62)) - Val(TotTmp(62))
        TotBal(63) = Val(TotBal(63)) - Val(TotTmp(63))
        TotBal(64) = Val(TotBal(64)) - Val(TotTmp(64))
        TotBal(65) = Val(TotBal(65)) - Val(TotTmp(65))
        TotBal(66) = Val(TotBal(66)) - Val(TotTmp(66))
        TotBal(67) = Val(TotBal(67)) - Val(TotTmp(67))
        TotBal(68) = Val(TotBal(68)) - Val(TotTmp(68))
        TotBal(69) = Val(TotBal(69)) - Val(TotTmp(69))
        TotBal(70) = Val(TotBal(70)) - Val(TotTmp(70))
        TotBal(71) = Val(TotBal(71)) - Val(TotTmp(71))
        TotBal(72) = Val(TotBal(72)) - Val(TotTmp(72))
        TotBal(73) = Val(TotBal(73)) - Val(TotTmp(73))
        TotBal(74) = Val(TotBal(74)) - Val(TotTmp(74))
        TotBal(75) = Val(TotBal(75)) - Val(TotTmp(75))
        TotBal(76) = Val(TotBal(76)) - Val(TotTmp(76))
        TotBal(77) = Val(TotBal(77)) - Val(TotTmp(77))
        TotBal(78) = Val(TotBal(78)) - Val(TotTmp(78))
        TotBal(79) = Val(TotBal(79)) - Val(TotTmp(79))
        TotBal(80) = Val(TotBal(80)) - Val(TotTmp(80))
        TotBal(81) = Val(TotBal(81)) - Val(TotTmp(81))
        TotBal(82) = Val(TotBal(82)) - Val(TotTmp(82))
        ' Only indices 1 through 83 are used, and element 0 is never touched. The index at which
        ' each category is subtracted must match the position of its column in the SET list below.
        ' To add a category, extend both blocks at the same index. TotBal already holds the
        ' reduced values at this point, even if the UPDATE later fails.
        TotBal(83) = Val(TotBal(83)) - Val(TotTmp(83))

        Try
            Using cmd As MySqlConnector.MySqlCommand = conn.CreateCommand
                ' MySqlConnector requires a command to carry the connection's active transaction.
                ' Without this assignment, executing the command raises an exception instead of
                ' taking part in the caller's transaction.
                cmd.Transaction = tran

                ' Each column receives the TotBal element at its position in the list. For
                ' example, 1 is tServPres, 31 is tServPresR, and 83 is tHerramient. The amounts
                ' are concatenated into the text as quoted values, while only the two key columns
                ' are passed as parameters.
                sql = "UPDATE Totales SET tServPres='" & Val(TotBal(1)) _
                & "', tSPreCorp='" & Val(TotBal(2)) & "', tComision='" & Val(TotBal(3)) _
                & "', tRenta='" & Val(TotBal(4)) & "', tDividendos='" & Val(TotBal(5)) _
                & "', tDistrSoc='" & Val(TotBal(6)) & "', tOtrosPagos='" & Val(TotBal(7)) _
                & "', tRedBruto='" & Val(TotBal(8)) & "', tPagosIndem='" & Val(TotBal(9)) _
                & "', tVentProp='" & Val(TotBal(10)) & "', tRegalias='" & Val(TotBal(11)) _
                & "', tSalarJorn='" & Val(TotBal(12)) & "', tEspectaculos='" & Val(TotBal(13)) _
                & "', tRegalias135='" & Val(TotBal(14)) & "', tInt102305='" & Val(TotBal(15)) _
                & "', tDivFoLey8='" & Val(TotBal(16)) & "', tDPlanPen='" & Val(TotBal(17)) _
                & "', tRemEqDep='" & Val(TotBal(18)) & "', tInt102304='" & Val(TotBal(19)) _
                & "', tTotPagAd1='" & Val(TotBal(20)) & "', tTotPagAd2='" & Val(TotBal(21)) _
                & "', tTotPagAd3='" & Val(TotBal(22)) & "', tTotPagAd4='" & Val(TotBal(23)) _
                & "', tTotDFija1='" & Val(TotBal(24)) & "', tTotDFija2='" & Val(TotBal(25)) _
                & "', tTotDFija3='" & Val(TotBal(26)) & "', tTotDFija4='" & Val(TotBal(27)) _
                & "', tCanPorApl='" & Val(TotBal(28)) & "', tPagSujRet='" & Val(TotBal(29)) _
                & "', tPagNSujRet='" & Val(TotBal(30)) & "', tServPresR='" & Val(TotBal(31)) _
                & "', tSPreCorpR='" & Val(TotBal(32)) & "', tComisionR='" & Val(TotBal(33)) _
                & "', tRentaR='" & Val(TotBal(34)) & "', tDividendosR='" & Val(TotBal(35)) _
                & "', tDistrSocR='" & Val(TotBal(36)) & "', tOtrosPagosR='" & Val(TotBal(37)) _
                & "', tRedBrutoR='" & Val(TotBal(38)) & "', tPagosIndemR='" & Val(TotBal(39)) _
                & "', tVentPropR='" & Val(TotBal(40)) & "', tRegaliasR='" & Val(TotBal(41)) _
                & "', tSalarJornR='" & Val(TotBal(42)) & "', tEspectaculosR='" & Val(TotBal(43)) _
                & "', tRegalias135R='" & Val(TotBal(44)) & "', tInt102305R='" & Val(TotBal(45)) _
                & "', tDivFoLey8R='" & Val(TotBal(46)) & "', tDPlanPenR='" & Val(TotBal(47)) _
                & "', tRemEqDepR='" & Val(TotBal(48)) & "', tInt102304R='" & Val(TotBal(49)) _
                & "', tDiv106211='" & Val(TotBal(50)) & "', tDiv106208='" & Val(TotBal(51)) _
                & "', tDiv102325='" & Val(TotBal(52)) & "', tDiv106211R='" & Val(TotBal(53)) _
                & "', tDiv106208R='" & Val(TotBal(54)) & "', tDiv102325R='" & Val(TotBal(55)) _
                & "', tDiv1112='" & Val(TotBal(56)) & "', tConDeuda='" & Val(TotBal(57)) _
                & "', tGasRem1='" & Val(TotBal(58)) & "', tGasRem2='" & Val(TotBal(59)) _
                & "', tPrimaSeg='" & Val(TotBal(60)) & "', tTelecomu='" & Val(TotBal(61)) _
                & "', tAnuncios='" & Val(TotBal(62)) & "', tAportL48='" & Val(TotBal(63)) _
                & "', tResProvS='" & Val(TotBal(64)) & "', tEnergiaEle='" & Val(TotBal(65)) _
                & "', tAguaAlcant='" & Val(TotBal(66)) & "', tCuotasCole='" & Val(TotBal(67)) _
                & "', tEducProfOf='" & Val(TotBal(68)) & "', tMantAsocCo='" & Val(TotBal(69)) _
                & "', tDivLey1417='" & Val(TotBal(70)) & "', tDiviSuj15p='" & Val(TotBal(71)) _
                & "', tContrIndep='" & Val(TotBal(72)) & "', tDivPrefe6B='" & Val(TotBal(73)) _
                & "', tDivPrefe6C='" & Val(TotBal(74)) & "', tNoSujaReta='" & Val(TotBal(75)) _
                & "', tNoSujaRetb='" & Val(TotBal(76)) & "', tDivLey1417R='" & Val(TotBal(77)) _
                & "', tDiviSuj15pR='" & Val(TotBal(78)) & "', tContrIndepR='" & Val(TotBal(79)) _
                & "', tDivPrefe6BR='" & Val(TotBal(80)) & "', tDivPrefe6CR='" & Val(TotBal(81)) _
                & "', tOtrosInter='" & Val(TotBal(82)) & "', tHerramient='" & Val(TotBal(83)) _
                & "' WHERE tAnoMes=@tAnoMes AND tTipo=@tTipo"
                Threading.Thread.CurrentThread.CurrentCulture = culturaAnterior

                cmd.CommandText = sql
                ' FB and rv select the row through tAnoMes and tTipo. Only a row matching both
                ' values is changed.
                cmd.Parameters.AddWithValue("@tAnoMes", FB)
                cmd.Parameters.AddWithValue("@tTipo", rv)
                ' When no row matches the period and type, this statement updates nothing and
                ' raises no error. The totals are then left unchanged without notice.
                cmd.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            ' The message is stored in valor before WriteErrorLog is called. Nothing else from the
            ' exception is kept.
            valor = ex.Message
            WriteErrorLog()
            ' MsgId is set before ErrMsgDialog is shown. This is the only path in the method that
            ' sets answer, and it sets it to 97. The transaction is left open for the caller, and
            ' the in-memory TotBal values stay reduced even though the database row was not
            ' updated.
            MsgId = "ErrorSystemaEmp" : ErrMsgDialog.ShowDialog() : answer = 97 : Exit Sub
        End Try

    End Sub

End Class
