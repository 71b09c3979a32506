Imports MySqlConnector
Partial Public Class MostrandoPagosParaBorrar
    Inherits Form

    ' ─── Tabla auxiliar: acumula los pagos positivos de un readerM en el array
    ' (posiciones 1..83) del tipo de pago indicado. Si el tipo aún no está en el
    ' diccionario lo crea con un array nuevo de 84 ceros.
    Private Sub AcumularPagoEnTipo(dic As Dictionary(Of String, Decimal()),
                                   tipo As String, readerM As MySqlDataReader)
        Dim totales As Decimal(), t As String
        ' A Nothing type is turned into the empty string before it is used as a key, because a
        ' Dictionary throws on a Nothing key; payments with no type and with an empty type
        ' therefore share one set of totals.
        If tipo Is Nothing Then tipo = ""
        ' In Visual Basic the 83 is the upper bound, so the array has slots 0 through 83. This
        ' method only writes slots 1 through 83, so slot 0 stays zero. If a column is ever added
        ' past slot 83, this bound must be raised, or the new line throws
        ' IndexOutOfRangeException.
        If Not dic.ContainsKey(tipo) Then dic(tipo) = New Decimal(83) {}
        ' Arrays are reference types, so totales is the same array the dictionary holds. The
        ' additions below update the dictionary's totals directly, and nothing needs to be stored
        ' back.
        totales = dic(tipo)
        ' Each pair of lines sets t to a column name, then reads that column twice: once to test
        ' it and once to add it. Val returns a Double, and the test "Not ... <= 0" keeps only
        ' values above zero. For example, 125.50 becomes Val 125.5 and is added as 125.5D, while 0
        ' or -40 leaves the slot unchanged. The query that fills readerM must return every column
        ' named here. Otherwise the indexer throws partway through, and the slots already added
        ' for this record keep their new values.
        t = "pTServPres"
        If Not Val(readerM.Item(t)) <= 0 Then totales(1) = totales(1) + CDec(Val(readerM.Item(t)))
        ' Slots 1 through 19, from pTServPres to pInt102304, are taken in a fixed order. Slots 31
        ' through 49 repeat that same order for the columns ending in R, so slot n here pairs with
        ' slot n+30 below.
        t = "pSPresCorp"
        If Not Val(readerM.Item(t)) <= 0 Then totales(2) = totales(2) + CDec(Val(readerM.Item(t)))
        t = "pComision"
        If Not Val(readerM.Item(t)) <= 0 Then totales(3) = totales(3) + CDec(Val(readerM.Item(t)))
        t = "pRenta"
        If Not Val(readerM.Item(t)) <= 0 Then totales(4) = totales(4) + CDec(Val(readerM.Item(t)))
        t = "pDividendos"
        If Not Val(readerM.Item(t)) <= 0 Then totales(5) = totales(5) + CDec(Val(readerM.Item(t)))
        t = "pDistSocie"
        If Not Val(readerM.Item(t)) <= 0 Then totales(6) = totales(6) + CDec(Val(readerM.Item(t)))
        t = "pOtrosPagos"
        If Not Val(readerM.Item(t)) <= 0 Then totales(7) = totales(7) + CDec(Val(readerM.Item(t)))
        t = "pReditoBruto"
        If Not Val(readerM.Item(t)) <= 0 Then totales(8) = totales(8) + CDec(Val(readerM.Item(t)))
        t = "pPagIndem"
        If Not Val(readerM.Item(t)) <= 0 Then totales(9) = totales(9) + CDec(Val(readerM.Item(t)))
        t = "pVentaPropi"
        If Not Val(readerM.Item(t)) <= 0 Then totales(10) = totales(10) + CDec(Val(readerM.Item(t)))
        t = "pRegalias"
        If Not Val(readerM.Item(t)) <= 0 Then totales(11) = totales(11) + CDec(Val(readerM.Item(t)))
        t = "pSalarJorn"
        If Not Val(readerM.Item(t)) <= 0 Then totales(12) = totales(12) + CDec(Val(readerM.Item(t)))
        t = "pEspectaculos"
        If Not Val(readerM.Item(t)) <= 0 Then totales(13) = totales(13) + CDec(Val(readerM.Item(t)))
        t = "pRegalias135"
        If Not Val(readerM.Item(t)) <= 0 Then totales(14) = totales(14) + CDec(Val(readerM.Item(t)))
        t = "pInt102305"
        If Not Val(readerM.Item(t)) <= 0 Then totales(15) = totales(15) + CDec(Val(readerM.Item(t)))
        t = "pDivFoLey8"
        If Not Val(readerM.Item(t)) <= 0 Then totales(16) = totales(16) + CDec(Val(readerM.Item(t)))
        t = "pDistPlnPen"
        If Not Val(readerM.Item(t)) <= 0 Then totales(17) = totales(17) + CDec(Val(readerM.Item(t)))
        t = "pRemEqDep"
        If Not Val(readerM.Item(t)) <= 0 Then totales(18) = totales(18) + CDec(Val(readerM.Item(t)))
        t = "pInt102304"
        If Not Val(readerM.Item(t)) <= 0 Then totales(19) = totales(19) + CDec(Val(readerM.Item(t)))
        ' Slots 20 through 23 take the four pPagAdic columns in number order.
        t = "pPagAdic1"
        If Not Val(readerM.Item(t)) <= 0 Then totales(20) = totales(20) + CDec(Val(readerM.Item(t)))
        t = "pPagAdic2"
        If Not Val(readerM.Item(t)) <= 0 Then totales(21) = totales(21) + CDec(Val(readerM.Item(t)))
        t = "pPagAdic3"
        If Not Val(readerM.Item(t)) <= 0 Then totales(22) = totales(22) + CDec(Val(readerM.Item(t)))
        t = "pPagAdic4"
        If Not Val(readerM.Item(t)) <= 0 Then totales(23) = totales(23) + CDec(Val(readerM.Item(t)))
        ' Slots 24 through 27 take the four pDedFij columns in number order. Any code that reads
        ' the totals by position relies on this numbering.
        t = "pDedFij1"
        If Not Val(readerM.Item(t)) <= 0 Then totales(24) = totales(24) + CDec(Val(readerM.Item(t)))
        t = "pDedFij2"
        If Not Val(readerM.Item(t)) <= 0 Then totales(25) = totales(25) + CDec(Val(readerM.Item(t)))
        t = "pDedFij3"
        If Not Val(readerM.Item(t)) <= 0 Then totales(26) = totales(26) + CDec(Val(readerM.Item(t)))
        t = "pDedFij4"
        If Not Val(readerM.Item(t)) <= 0 Then totales(27) = totales(27) + CDec(Val(readerM.Item(t)))
        ' Slots 28 through 30 are single columns that have no R counterpart in this method.
        t = "pCanPorApl"
        If Not Val(readerM.Item(t)) <= 0 Then totales(28) = totales(28) + CDec(Val(readerM.Item(t)))
        t = "pPagSujRet"
        If Not Val(readerM.Item(t)) <= 0 Then totales(29) = totales(29) + CDec(Val(readerM.Item(t)))
        t = "pPagNSujRet"
        If Not Val(readerM.Item(t)) <= 0 Then totales(30) = totales(30) + CDec(Val(readerM.Item(t)))
        ' The R columns start here at slot 31. pServPresR lines up with pTServPres in slot 1, even
        ' though the two names differ by more than the R.
        t = "pServPresR"
        If Not Val(readerM.Item(t)) <= 0 Then totales(31) = totales(31) + CDec(Val(readerM.Item(t)))
        t = "pSPresCorpR"
        If Not Val(readerM.Item(t)) <= 0 Then totales(32) = totales(32) + CDec(Val(readerM.Item(t)))
        t = "pComisionR"
        If Not Val(readerM.Item(t)) <= 0 Then totales(33) = totales(33) + CDec(Val(readerM.Item(t)))
        t = "pRentaR"
        If Not Val(readerM.Item(t)) <= 0 Then totales(34) = totales(34) + CDec(Val(readerM.Item(t)))
        t = "pDividendosR"
        If Not Val(readerM.Item(t)) <= 0 Then totales(35) = totales(35) + CDec(Val(readerM.Item(t)))
        t = "pDistSocieR"
        If Not Val(readerM.Item(t)) <= 0 Then totales(36) = totales(36) + CDec(Val(readerM.Item(t)))
        t = "pOtrosPagosR"
        If Not Val(readerM.Item(t)) <= 0 Then totales(37) = totales(37) + CDec(Val(readerM.Item(t)))
        t = "pReditoBrutoR"
        If Not Val(readerM.Item(t)) <= 0 Then totales(38) = totales(38) + CDec(Val(readerM.Item(t)))
        t = "pPagIndemR"
        If Not Val(readerM.Item(t)) <= 0 Then totales(39) = totales(39) + CDec(Val(readerM.Item(t)))
        t = "pVentaPropiR"
        If Not Val(readerM.Item(t)) <= 0 Then totales(40) = totales(40) + CDec(Val(readerM.Item(t)))
        ' This stays on the offset of 30: pRegaliasR goes to slot 41, matching pRegalias in slot
        ' 11.
        t = "pRegaliasR"
        If Not Val(readerM.Item(t)) <= 0 Then totales(41) = totales(41) + CDec(Val(readerM.Item(t)))
        t = "pSalarJornR"
        If Not Val(readerM.Item(t)) <= 0 Then totales(42) = totales(42) + CDec(Val(readerM.Item(t)))
        t = "pEspectaculosR"
        If Not Val(readerM.Item(t)) <= 0 Then totales(43) = totales(43) + CDec(Val(readerM.Item(t)))
        t = "pRegalias135R"
        If Not Val(readerM.Item(t)) <= 0 Then totales(44) = totales(44) + CDec(Val(readerM.Item(t)))
        t = "pInt102305R"
        If Not Val(readerM.Item(t)) <= 0 Then totales(45) = totales(45) + CDec(Val(readerM.Item(t)))
        t = "pDivFoLey8R"
        If Not Val(readerM.Item(t)) <= 0 Then totales(46) = totales(46) + CDec(Val(readerM.Item(t)))
        t = "pDistPlnPenR"
        If Not Val(readerM.Item(t)) <= 0 Then totales(47) = totales(47) + CDec(Val(readerM.Item(t)))
        t = "pRemEqDepR"
        If Not Val(readerM.Item(t)) <= 0 Then totales(48) = totales(48) + CDec(Val(readerM.Item(t)))
        ' pInt102304R in slot 49 closes the R block that mirrors slots 1 through 19.
        t = "pInt102304R"
        If Not Val(readerM.Item(t)) <= 0 Then totales(49) = totales(49) + CDec(Val(readerM.Item(t)))
        ' Slots 50 through 52 take three pDiv columns. Their R versions follow in slots 53 through
        ' 55 in the same order, an offset of 3 rather than 30.
        t = "pDiv106211"
        If Not Val(readerM.Item(t)) <= 0 Then totales(50) = totales(50) + CDec(Val(readerM.Item(t)))
        t = "pDiv106208"
        If Not Val(readerM.Item(t)) <= 0 Then totales(51) = totales(51) + CDec(Val(readerM.Item(t)))
        t = "pDiv102325"
        If Not Val(readerM.Item(t)) <= 0 Then totales(52) = totales(52) + CDec(Val(readerM.Item(t)))
        t = "pDiv106211R"
        If Not Val(readerM.Item(t)) <= 0 Then totales(53) = totales(53) + CDec(Val(readerM.Item(t)))
        t = "pDiv106208R"
        If Not Val(readerM.Item(t)) <= 0 Then totales(54) = totales(54) + CDec(Val(readerM.Item(t)))
        t = "pDiv102325R"
        If Not Val(readerM.Item(t)) <= 0 Then totales(55) = totales(55) + CDec(Val(readerM.Item(t)))
        ' Slots 56 through 69 are single columns with no R counterpart here, added under the same
        ' positive-only rule.
        t = "pDiv1112"
        If Not Val(readerM.Item(t)) <= 0 Then totales(56) = totales(56) + CDec(Val(readerM.Item(t)))
        t = "pConDeuda"
        If Not Val(readerM.Item(t)) <= 0 Then totales(57) = totales(57) + CDec(Val(readerM.Item(t)))
        t = "pGasRem1"
        If Not Val(readerM.Item(t)) <= 0 Then totales(58) = totales(58) + CDec(Val(readerM.Item(t)))
        t = "pGasRem2"
        If Not Val(readerM.Item(t)) <= 0 Then totales(59) = totales(59) + CDec(Val(readerM.Item(t)))
        t = "pPrimaSeg"
        If Not Val(readerM.Item(t)) <= 0 Then totales(60) = totales(60) + CDec(Val(readerM.Item(t)))
        t = "pTelecomu"
        If Not Val(readerM.Item(t)) <= 0 Then totales(61) = totales(61) + CDec(Val(readerM.Item(t)))
        t = "pAnuncios"
        If Not Val(readerM.Item(t)) <= 0 Then totales(62) = totales(62) + CDec(Val(readerM.Item(t)))
        t = "pAportL48"
        If Not Val(readerM.Item(t)) <= 0 Then totales(63) = totales(63) + CDec(Val(readerM.Item(t)))
        t = "pResProvS"
        If Not Val(readerM.Item(t)) <= 0 Then totales(64) = totales(64) + CDec(Val(readerM.Item(t)))
        t = "pEnergiaEle"
        If Not Val(readerM.Item(t)) <= 0 Then totales(65) = totales(65) + CDec(Val(readerM.Item(t)))
        t = "pAguaAlcant"
        If Not Val(readerM.Item(t)) <= 0 Then totales(66) = totales(66) + CDec(Val(readerM.Item(t)))
        t = "pCuotasCole"
        If Not Val(readerM.Item(t)) <= 0 Then totales(67) = totales(67) + CDec(Val(readerM.Item(t)))
        t = "pEducProfOf"
        If Not Val(readerM.Item(t)) <= 0 Then totales(68) = totales(68) + CDec(Val(readerM.Item(t)))
        t = "pMantAsocCo"
        If Not Val(readerM.Item(t)) <= 0 Then totales(69) = totales(69) + CDec(Val(readerM.Item(t)))
        ' Slots 70 through 74 take five columns whose R versions sit in slots 77 through 81. The
        ' order is not a plain offset: pDivLey1417 (70) pairs with slot 78, and pDiviSuj15p (71)
        ' pairs with slot 77. From pContrIndep (72) onward, the offset is 7.
        t = "pDivLey1417"
        If Not Val(readerM.Item(t)) <= 0 Then totales(70) = totales(70) + CDec(Val(readerM.Item(t)))
        t = "pDiviSuj15p"
        If Not Val(readerM.Item(t)) <= 0 Then totales(71) = totales(71) + CDec(Val(readerM.Item(t)))
        t = "pContrIndep"
        If Not Val(readerM.Item(t)) <= 0 Then totales(72) = totales(72) + CDec(Val(readerM.Item(t)))
        t = "pDivPrefe6B"
        If Not Val(readerM.Item(t)) <= 0 Then totales(73) = totales(73) + CDec(Val(readerM.Item(t)))
        t = "pDivPrefe6C"
        If Not Val(readerM.Item(t)) <= 0 Then totales(74) = totales(74) + CDec(Val(readerM.Item(t)))
        ' Slots 75 and 76 sit between the two groups and have no R counterpart here.
        t = "pNoSujaReta"
        If Not Val(readerM.Item(t)) <= 0 Then totales(75) = totales(75) + CDec(Val(readerM.Item(t)))
        t = "pNoSujaRetb"
        If Not Val(readerM.Item(t)) <= 0 Then totales(76) = totales(76) + CDec(Val(readerM.Item(t)))
        ' pDiviSuj15pR comes before pDivLey1417R, the reverse of their order in slots 70 and 71.
        ' Keep this order if code elsewhere reads slots 77 and 78 by position.
        t = "pDiviSuj15pR"
        If Not Val(readerM.Item(t)) <= 0 Then totales(77) = totales(77) + CDec(Val(readerM.Item(t)))
        t = "pDivLey1417R"
        If Not Val(readerM.Item(t)) <= 0 Then totales(78) = totales(78) + CDec(Val(readerM.Item(t)))
        t = "pContrIndepR"
        If Not Val(readerM.Item(t)) <= 0 Then totales(79) = totales(79) + CDec(Val(readerM.Item(t)))
        t = "pDivPrefe6BR"
        If Not Val(readerM.Item(t)) <= 0 Then totales(80) = totales(80) + CDec(Val(readerM.Item(t)))
        t = "pDivPrefe6CR"
        If Not Val(readerM.Item(t)) <= 0 Then totales(81) = totales(81) + CDec(Val(readerM.Item(t)))
        ' Slots 82 and 83 are the last two columns. Slot 83 is the array's upper bound set where a
        ' new type is created.
        t = "pOtrosInter"
        If Not Val(readerM.Item(t)) <= 0 Then totales(82) = totales(82) + CDec(Val(readerM.Item(t)))
        ' This is the final addition. Nothing else is returned, because the caller sees the result
        ' through the array held in dic.
        t = "pHerramient"
        If Not Val(readerM.Item(t)) <= 0 Then totales(83) = totales(83) + CDec(Val(readerM.Item(t)))
    End Sub

End Class
