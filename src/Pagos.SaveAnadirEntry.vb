Imports MySqlConnector

Partial Public Class Pagos
    Inherits System.Windows.Forms.Form

    Private Sub SaveAnadirEntry(conn As MySqlConnection, tran As MySqlTransaction)
        ' Both calls sit outside the Try, so an exception from either reaches the caller without
        ' answer being set to 97.
        SetNoDescCks()
        GetCamposYCantidadesInput()

        Try

            ' Unlike Valor2 and Valor3, no placeholder replaces an empty selection here. A missing
            ' item becomes "" only when the parameter is added.
            Valor1 = cb1.SelectedItem
            Valor2 = cb2.SelectedItem
            ' An empty or missing selection is saved as the placeholder &SNP rather than as an
            ' empty string. In a Visual Basic string compare, Nothing counts as equal to "", so a
            ' combo box with no selection also takes this branch.
            If Valor2 = "" Then
                Valor2 = "&SNP"
            End If
            Valor3 = cb3.SelectedItem
            If Valor3 = "" Then
                Valor3 = "&SNC"
            End If
            ' An empty mask text stores "" in pFecImp. Otherwise the text is saved exactly as the
            ' control returns it.
            If mbFecImp.Text <> "" Then
                Valor4 = mbFecImp.Text
            Else
                Valor4 = ""
            End If
            ' This call must stay before the query string is built, because TotSujRet is read
            ' while the string is concatenated.
            GetTotSujetoRet()

            ' Valor14 is bound to @exenCode, so pExenCode always holds either "0" or "1".
            Valor14 = "0"
            If Exen Then
                Valor14 = "1"
            End If

            ' Reorders FechaEnUso by character position: characters 5 to 8 come first, then 1 to
            ' 2, then 3 to 4. For example, "ABCDEFGH" becomes "EFGHABCD". The result goes to
            ' pFechaPag, while pFechaSer receives FechaEnUso unchanged.
            Dim FecI As String = Mid(FechaEnUso, 5, 4) + Mid(FechaEnUso, 1, 2) + Mid(FechaEnUso, 3, 2)
            ' Each inline value is Val of a control's text or an array element, so "12.5abc" is
            ' stored as 12.5, and "" or "abc" as 0. Val always reads '.' as the decimal point.
            ' pHrsSencC is always given the literal "0". Adding a column means inserting its value
            ' at the same position in the value list, because the numeric values are matched to
            ' columns only by order.
            ' The numeric literals are formatted with the invariant culture, so '.' is always the
            ' decimal separator in the SQL text.
            Dim queryString As String
            Dim prevCulture As System.Globalization.CultureInfo = System.Threading.Thread.CurrentThread.CurrentCulture
            System.Threading.Thread.CurrentThread.CurrentCulture = System.Globalization.CultureInfo.InvariantCulture
            Try
            queryString = "INSERT INTO pagos (codigo, pNombre, pInicial, pApePat, pApeMat, pFechaPag, pTipoPorc, pHrsSencA, pHrsSencB, " _
            + "pHrsSencC, pHrsDoblA, pHrsDoblB, pHrsTMeA, pHrsTMeB, pTipoHra1, pTipoHra2, pTipoHra3, pTipoHra4, pTipoHra5, pTipoHra6, " _
            + "pTotSenA, pTotSenB, pTotDobA, pTotDobB, pTotTMeA, pTotTMeB, pTotPHora, pServPres, pTServPres, pSPresCorp, pComision, " _
            + "pRenta, pDividendos, pDistSocie, pOtrosPagos, pReditoBruto, pPagIndem, pVentaPropi, pRegalias, pRegalias135, pSalarJorn, " _
            + "pEspectaculos, pInt102305, pDivFoLey8, pDistPlnPen, pRemEqDep, pInt102304, pCanPorApl, pPagSujRet, pPagNSujRet, pPagAdic1, " _
            + "pPagAdic2, pPagAdic3, pPagAdic4, pDedFij1, pDedFij2, pDedFij3, pDedFij4, pCtaPAdic1, pCtaPAdic2, pCtaPAdic3, pCtaPAdic4, " _
            + "pComPAdi1, pComPAdi2, pComPAdi3, pComPAdi4, pDFiCom1, pDFiCom2, pDFiCom3, pDFiCom4, pDepartamento, " _
            + "pProyecto, pCategoria, pComAdic, pNumeroCk, pFecImp, pServPresR, pSPresCorpR, pComisionR, pRentaR, pDividendosR, pDistSocieR, " _
            + "pOtrosPagosR, pReditoBrutoR, pPagIndemR, pVentaPropiR, pRegaliasR, pRegalias135R, pSalarJornR, pEspectaculosR, " _
            + "pInt102305R, pDivFoLey8R, pDistPlnPenR, pRemEqDepR, pInt102304R, pPagTotal, " _
            + "pLb01, pLb02, pLb03, pLb04, pLb05, pLb06, pLb07, pLb08, pLb09, pLb10, pLb11, pLb12, pLb13, pLb14, pLb15, pLb16, pLb17, " _
            + "pLb18, pLb19, pDiv106211, pDiv106208, pDiv102325, pDiv106211R, pDiv106208R, pDiv102325R, pDiv1112, pConDeuda, " _
            + "pGasRem1, pGasRem2, pFechaSer, pPrimaSeg, pTelecomu, pAnuncios, pAportL48, pResProvS, pPorcRet, pEnergiaEle, pAguaAlcant, " _
            + "pCuotasCole, pEducProfOf, pMantAsocCo, pDivLey1417, pDiviSuj15p, pContrIndep, pDivPrefe6B, pDivPrefe6C, pNoSujaReta, pNoSujaRetb, " _
            + "pDivLey1417R, pDiviSuj15pR, pContrIndepR, pDivPrefe6BR, pDivPrefe6CR, pDivPrefe6Bp, pDivPrefe6Cp, pRegalia135p, pOtrosInter, " _
            + "pHerramient, pExenCode) " _
            + "VALUES(@codigo, @nombre, @inicial, " _
            + "@apePat, @apeMat, @fecPag, @tipoPorc, '" + CStr(Val(tbPHS1.Text)) + "','" + CStr(Val(tbPHS2.Text)) + "','" _
            + "0" + "','" + CStr(Val(tbPHD1.Text)) + "','" + CStr(Val(tbPHD2.Text)) + "','" + CStr(Val(tbPHM1.Text)) + "','" + CStr(Val(tbPHM2.Text)) + "','" + CStr(Val(tbHSR1.Text)) + "','" + CStr(Val(tbHSR2.Text)) + "','" + CStr(Val(tbHDR1.Text)) + "','" _
            + CStr(Val(tbHDR2.Text)) + "','" + CStr(Val(tbHMR1.Text)) + "','" + CStr(Val(tbHMR2.Text)) + "','" + CStr(Val(tbTHS1.Text)) + "','" + CStr(Val(tbTHS2.Text)) + "','" + CStr(Val(tbTHD1.Text)) + "','" + CStr(Val(tbTHD2.Text)) + "','" + CStr(Val(tbTHM1.Text)) + "','" + CStr(Val(tbTHM2.Text)) + "','" _
            + CStr(Val(tbTotHora.Text)) + "','" + CStr(Val(tb01.Text)) + "','" + CStr(Val(tbTSp.Text)) + "','" + CStr(Val(vlc(1))) + "','" + CStr(Val(vlc(2))) + "','" + CStr(Val(vlc(3))) + "','" + CStr(Val(vlc(4))) + "','" + CStr(Val(vlc(5))) + "','" + CStr(Val(vlc(6))) + "','" _
            + CStr(Val(vlc(7))) + "','" + CStr(Val(vlc(8))) + "','" + CStr(Val(vlc(9))) + "','" + CStr(Val(vlc(10))) + "','" + CStr(Val(vlc(11))) + "','" + CStr(Val(vlc(12))) + "','" + CStr(Val(vlc(13))) + "','" + CStr(Val(vlc(14))) + "','" _
            + CStr(Val(vlc(15))) + "','" + CStr(Val(vlc(16))) + "','" + CStr(Val(vlc(17))) + "','" + CStr(Val(vlc(18))) + "','" + CStr(Val(tbDesc7.Text)) + "','" + CStr(TotSujRet) + "','" + CStr(Val(tbTotPA.Text)) + "','" + CStr(Val(tbPA1.Text)) + "','" + CStr(Val(tbPA2.Text)) + "','" + CStr(Val(tbPA3.Text)) + "','" + CStr(Val(tbPA4.Text)) + "','" + CStr(Val(tbDF1.Text)) + "','" _
            + CStr(Val(tbDF2.Text)) + "','" + CStr(Val(tbDF3.Text)) + "','" + CStr(Val(tbDF4.Text)) + "', @ctaPA1, @ctaPA2, @ctaPA3, @ctaPA4, @paDes1, @paDes2, @paDes3, @paDes4, @dfDes1, @dfDes2, " _
            + "@dfDes3, @dfDes4, @valor1, @valor2, @valor3, @com, @ckNum, @valor4, '" + CStr(Val(tbR01.Text)) + "','" _
            + CStr(Val(vlr(1))) + "','" + CStr(Val(vlr(2))) + "','" + CStr(Val(vlr(3))) + "','" + CStr(Val(vlr(4))) + "','" + CStr(Val(vlr(5))) + "','" + CStr(Val(vlr(6))) + "','" + CStr(Val(vlr(7))) + "','" + CStr(Val(vlr(8))) + "','" _
            + CStr(Val(vlr(9))) + "','" + CStr(Val(vlr(10))) + "','" + CStr(Val(vlr(11))) + "','" + CStr(Val(vlr(12))) + "','" + CStr(Val(vlr(13))) + "','" + CStr(Val(vlr(14))) + "','" + CStr(Val(vlr(15))) + "','" + CStr(Val(vlr(16))) + "','" + CStr(Val(vlr(17))) + "','" + CStr(Val(vlr(18))) + "','" _
            + CStr(Val(tbTotPagoFinal.Text)) + "', @lb01, @lb02, @lb03, @lb04, @lb05, @lb06, @lb07, @lb08, @lb09, @lb10, @lb11, @lb12, @lb13, @lb14, @lb15, @lb16, @lb17, " _
            + "@lb18, @lb19, '" + CStr(Val(vlc(19))) + "','" + CStr(Val(vlc(20))) + "','" + CStr(Val(vlc(21))) + "','" + CStr(Val(vlr(19))) + "','" + CStr(Val(vlr(20))) + "','" + CStr(Val(vlr(21))) + "','" + CStr(Val(vlc(22))) + "','" + CStr(Val(vlc(23))) + "','" + CStr(Val(tbGR1.Text)) + "','" + CStr(Val(tbGR2.Text)) + "', @fechaSer, '" + CStr(Val(vlc(24))) + "','" + CStr(Val(vlc(25))) + "','" + CStr(Val(vlc(26))) + "','" + CStr(Val(tb13.Text)) + "','" + CStr(Val(tb14.Text)) + "','" + CStr(Val(tbPorcRet.Text)) + "','" + CStr(Val(vlc(27))) + "','" _
            + CStr(Val(vlc(28))) + "','" + CStr(Val(vlc(29))) + "','" + CStr(Val(vlc(30))) + "','" + CStr(Val(vlc(31))) + "','" + CStr(Val(vlc(32))) + "','" + CStr(Val(vlc(33))) + "','" + CStr(Val(vlc(34))) + "','" + CStr(Val(vlc(35))) + "','" _
            + CStr(Val(vlc(36))) + "','" + CStr(Val(vlc(37))) + "','" + CStr(Val(vlc(38))) + "','" + CStr(Val(vlr(22))) + "','" + CStr(Val(vlr(23))) + "','" + CStr(Val(vlr(24))) + "','" + CStr(Val(vlr(25))) + "','" + CStr(Val(vlr(26))) + "','" + CStr(Val(vlp(1))) + "','" _
            + CStr(Val(vlp(2))) + "','" + CStr(Val(vlp(3))) + "','" + CStr(Val(vlc(39))) + "','" + CStr(Val(vlc(40))) + "', @exenCode)"
            Finally
                System.Threading.Thread.CurrentThread.CurrentCulture = prevCulture
            End Try

            ' The command is enlisted in the caller's transaction and is not committed here, so
            ' the row only persists if the caller commits. The Using block disposes the command
            ' even when ExecuteNonQuery throws.
            Using cmd10 As New MySqlCommand(queryString, conn, tran)
                ' Each If(x, "") turns Nothing into an empty string, so these columns receive ""
                ' rather than a null value.
                cmd10.Parameters.AddWithValue("@codigo", If(CodigoEnUso, ""))
                cmd10.Parameters.AddWithValue("@nombre", tbNombre.Text)
                cmd10.Parameters.AddWithValue("@inicial", tbInicial.Text)
                cmd10.Parameters.AddWithValue("@apePat", tbApePat.Text)
                cmd10.Parameters.AddWithValue("@apeMat", tbApeMat.Text)
                cmd10.Parameters.AddWithValue("@fecPag", FecI)
                ' When UC(7) is Nothing, pTipoPorc stores an empty string.
                cmd10.Parameters.AddWithValue("@tipoPorc", If(UC(7), ""))
                cmd10.Parameters.AddWithValue("@ctaPA1", tbCtaPA1.Text)
                cmd10.Parameters.AddWithValue("@ctaPA2", tbCtaPA2.Text)
                cmd10.Parameters.AddWithValue("@ctaPA3", tbCtaPA3.Text)
                cmd10.Parameters.AddWithValue("@ctaPA4", tbCtaPA4.Text)
                cmd10.Parameters.AddWithValue("@paDes1", tbPADes1.Text)
                cmd10.Parameters.AddWithValue("@paDes2", tbPADes2.Text)
                cmd10.Parameters.AddWithValue("@paDes3", tbPADes3.Text)
                cmd10.Parameters.AddWithValue("@paDes4", tbPADes4.Text)
                cmd10.Parameters.AddWithValue("@dfDes1", tbDFDes1.Text)
                cmd10.Parameters.AddWithValue("@dfDes2", tbDFDes2.Text)
                cmd10.Parameters.AddWithValue("@dfDes3", tbDFDes3.Text)
                cmd10.Parameters.AddWithValue("@dfDes4", tbDFDes4.Text)
                cmd10.Parameters.AddWithValue("@valor1", If(Valor1, ""))
                cmd10.Parameters.AddWithValue("@valor2", If(Valor2, ""))
                cmd10.Parameters.AddWithValue("@valor3", If(Valor3, ""))
                cmd10.Parameters.AddWithValue("@com", tbCom.Text)
                cmd10.Parameters.AddWithValue("@ckNum", tbCkNum.Text)
                cmd10.Parameters.AddWithValue("@valor4", If(Valor4, ""))
                ' i.ToString("00") produces @lb01 through @lb19, which match the placeholders in
                ' the value list. Changing the loop range without changing the SQL leaves either
                ' placeholders without values or parameters that are never used.
                For i As Integer = 1 To 19
                    cmd10.Parameters.AddWithValue("@lb" & i.ToString("00"), If(FCol(i), ""))
                Next
                ' The raw FechaEnUso goes to pFechaSer, in contrast to the reordered FecI stored
                ' in pFechaPag.
                cmd10.Parameters.AddWithValue("@fechaSer", If(FechaEnUso, ""))
                cmd10.Parameters.AddWithValue("@exenCode", If(Valor14, ""))
                ' Runs the insert and ignores the returned affected-row count.
                cmd10.ExecuteNonQuery()
            End Using

            ' Runs only after the insert has succeeded, on the same connection and transaction, so
            ' both writes belong to one transaction that the caller commits or rolls back.
            SaveContratadoPagosId(conn, tran)

        Catch ex As Exception
            ' Records 97 in answer for any failure inside the Try. The bare Throw then rethrows
            ' the original exception with its stack trace intact, and the transaction is left for
            ' the caller to handle.
            answer = 97
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Fills TotSujRet, the payments subject to withholding that CalMax sums for the year: the
    ''' services line tbTSp and each of tb02 to tb09 whose type carries withholding
    ''' (VerifySiLlevaRetencion), as CalculatePercent adds them to Max, also while under the threshold.
    ''' </summary>
    Private Sub GetTotSujetoRet()
        Dim montos() As TextBox = {tbTSp, tb02, tb03, tb04, tb05, tb06, tb07, tb08, tb09}
        TotSujRet = CDec(Val(Replace(tbTSp.Text, ",", "")))
        For k As Integer = 1 To 8
            ib = k + 1
            VerifySiLlevaRetencion()
            If valz <> -1 Then TotSujRet += CDec(Val(Replace(montos(k).Text, ",", "")))
        Next
    End Sub

End Class
