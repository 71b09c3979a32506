Partial Public Class Pagos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Removes a payment's amounts from the stored totals for one period and type. It reads the
    ''' shared arrays TotBal and TotTmp, subtracts slots 1 to 83 pairwise, then writes all 83
    ''' results back in a single UPDATE. It runs on the caller's connection and transaction, so it
    ''' neither opens nor commits anything itself. Slot 0 of both arrays is never read or changed
    ''' here.
    ''' </summary>
    Private Sub RestarPagoATotales(conn As MySqlConnector.MySqlConnection, tran As MySqlConnector.MySqlTransaction)
        ' The subtraction below reads TotBal and TotTmp right after this call, so whatever this
        ' call leaves in them is what gets subtracted and saved. It must stay first and must
        ' receive the same connection and transaction.
        Call GetTotalesEnTabla(conn, tran)
        ' The differences are kept as text and then joined into the SQL, both with '.' as the
        ' decimal separator whatever the user's culture.
        Dim culturaAnterior As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.InvariantCulture

        ' Each slot becomes the stored total minus the removed payment's amount for the same slot.
        ' Val parses leading numeric text with a period as the decimal mark and yields 0 for text
        ' that does not start with a number. For example, "150.75" minus "50.25" gives 100.5, and
        ' a blank TotTmp slot leaves the total unchanged.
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
        ' The 83 lines share one pattern and differ only in the index. Index n must match the nth
        ' column of the UPDATE below, so adding, removing or reordering a slot means changing both
        ' places together.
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
        ' Nothing keeps a result from going below zero: a payment amount larger than the stored
        ' total is saved as a negative total.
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
        ' This is the last slot. Any slot beyond 83 would be neither subtracted nor saved, since
        ' the UPDATE below also stops at 83.
        TotBal(83) = Val(TotBal(83)) - Val(TotTmp(83))
        ' Builds one UPDATE that sets every total column from the TotBal slot at the same
        ' position, 1 to 83, each written as a quoted literal from Val. Only the period and the
        ' type are bound as parameters. The text is kept in the shared sql field and run by the
        ' command below.
        sql = "UPDATE totales SET tServPres='" & Val(TotBal(1)) &
            "', tSPreCorp='" & Val(TotBal(2)) &
            "', tComision='" & Val(TotBal(3)) &
            "', tRenta='" & Val(TotBal(4)) &
            "', tDividendos='" & Val(TotBal(5)) &
            "', tDistrSoc='" & Val(TotBal(6)) &
            "', tOtrosPagos='" & Val(TotBal(7)) &
            "', tRedBruto='" & Val(TotBal(8)) &
            "', tPagosIndem='" & Val(TotBal(9)) &
            "', tVentProp='" & Val(TotBal(10)) &
            "', tRegalias='" & Val(TotBal(11)) &
            "', tSalarJorn='" & Val(TotBal(12)) &
            "', tEspectaculos='" & Val(TotBal(13)) &
            "', tRegalias135='" & Val(TotBal(14)) &
            "', tInt102305='" & Val(TotBal(15)) &
            "', tDivFoLey8='" & Val(TotBal(16)) &
            "', tDPlanPen='" & Val(TotBal(17)) &
            "', tRemEqDep='" & Val(TotBal(18)) &
            "', tInt102304='" & Val(TotBal(19)) &
            "', tTotPagAd1='" & Val(TotBal(20)) &
            "', tTotPagAd2='" & Val(TotBal(21)) &
            "', tTotPagAd3='" & Val(TotBal(22)) &
            "', tTotPagAd4='" & Val(TotBal(23)) &
            "', tTotDFija1='" & Val(TotBal(24)) &
            "', tTotDFija2='" & Val(TotBal(25)) &
            "', tTotDFija3='" & Val(TotBal(26)) &
            "', tTotDFija4='" & Val(TotBal(27)) &
            "', tCanPorApl='" & Val(TotBal(28)) &
            "', tPagSujRet='" & Val(TotBal(29)) &
            "', tPagNSujRet='" & Val(TotBal(30)) &
            "', tServPresR='" & Val(TotBal(31)) &
            "', tSPreCorpR='" & Val(TotBal(32)) &
            "', tComisionR='" & Val(TotBal(33)) &
            "', tRentaR='" & Val(TotBal(34)) &
            "', tDividendosR='" & Val(TotBal(35)) &
            "', tDistrSocR='" & Val(TotBal(36)) &
            "', tOtrosPagosR='" & Val(TotBal(37)) &
            "', tRedBrutoR='" & Val(TotBal(38)) &
            "', tPagosIndemR='" & Val(TotBal(39)) &
            "', tVentPropR='" & Val(TotBal(40)) &
            "', tRegaliasR='" & Val(TotBal(41)) &
            "', tSalarJornR='" & Val(TotBal(42)) &
            "', tEspectaculosR='" & Val(TotBal(43)) &
            "', tRegalias135R='" & Val(TotBal(44)) &
            "', tInt102305R='" & Val(TotBal(45)) &
            "', tDivFoLey8R='" & Val(TotBal(46)) &
            "', tDPlanPenR='" & Val(TotBal(47)) &
            "', tRemEqDepR='" & Val(TotBal(48)) &
            "', tInt102304R='" & Val(TotBal(49)) &
            "', tDiv106211='" & Val(TotBal(50)) &
            "', tDiv106208='" & Val(TotBal(51)) &
            "', tDiv102325='" & Val(TotBal(52)) &
            "', tDiv106211R='" & Val(TotBal(53)) &
            "', tDiv106208R='" & Val(TotBal(54)) &
            "', tDiv102325R='" & Val(TotBal(55)) &
            "', tDiv1112='" & Val(TotBal(56)) &
            "', tConDeuda='" & Val(TotBal(57)) &
            "', tGasRem1='" & Val(TotBal(58)) &
            "', tGasRem2='" & Val(TotBal(59)) &
            "', tPrimaSeg='" & Val(TotBal(60)) &
            "', tTelecomu='" & Val(TotBal(61)) &
            "', tAnuncios='" & Val(TotBal(62)) &
            "', tAPortL48='" & Val(TotBal(63)) &
            "', tResProvS='" & Val(TotBal(64)) &
            "', tEnergiaEle='" & Val(TotBal(65)) &
            "', tAguaAlcant='" & Val(TotBal(66)) &
            "', tCuotasCole='" & Val(TotBal(67)) &
            "', tEducProfOf='" & Val(TotBal(68)) &
            "', tMantAsocCo='" & Val(TotBal(69)) &
            "', tDivLey1417='" & Val(TotBal(70)) &
            "', tDiviSuj15p='" & Val(TotBal(71)) &
            "', tContrIndep='" & Val(TotBal(72)) &
            "', tDivPrefe6B='" & Val(TotBal(73)) &
            "', tDivPrefe6C='" & Val(TotBal(74)) &
            "', tNoSujaReta='" & Val(TotBal(75)) &
            "', tNoSujaRetb='" & Val(TotBal(76)) &
            "', tDivLey1417R='" & Val(TotBal(77)) &
            "', tDiviSuj15pR='" & Val(TotBal(78)) &
            "', tContrIndepR='" & Val(TotBal(79)) &
            "', tDivPrefe6BR='" & Val(TotBal(80)) &
            "', tDivPrefe6CR='" & Val(TotBal(81)) &
            "', tOtrosInter='" & Val(TotBal(82)) &
            "', tHerramient='" & Val(TotBal(83)) &
            "' WHERE tAnoMes=@tAnoMes AND tTipo=@tTipo"
        Threading.Thread.CurrentThread.CurrentCulture = culturaAnterior
        ' The command joins the caller's open connection and transaction, so this update commits
        ' or rolls back with the rest of the caller's work. Using disposes only the command, not
        ' the connection or the transaction.
        Using comm As New MySqlConnector.MySqlCommand(sql, conn, tran)
            ' Fb is turned into text with CStr and must equal the stored tAnoMes exactly, or no
            ' row will match.
            comm.Parameters.AddWithValue("@tAnoMes", CStr(Fb))
            ' If rv is Nothing, it is sent as an empty string rather than a database null, because
            ' a null would never satisfy the equality test in the WHERE clause.
            comm.Parameters.AddWithValue("@tTipo", If(rv, ""))
            ' Every row matching both the period and the type gets the same values. If no row
            ' matches, nothing changes and no error is raised, because the returned row count is
            ' not checked.
            comm.ExecuteNonQuery()
        End Using
    End Sub
End Class
