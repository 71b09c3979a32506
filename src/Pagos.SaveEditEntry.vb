Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports MySqlConnector
Partial Public Class Pagos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the edited payment inside the caller's transaction. The work runs in this order: the
    ''' two preparation calls, combo and date values, then one UPDATE guarded by pID and
    ''' last_modified, then SaveContratadoPagosId. On a last_modified mismatch it sets answer to 98
    ''' and returns without throwing. On any exception it sets answer to 97 and rethrows, so the
    ''' caller must check answer as well as catch.
    ''' </summary>
    Private Sub SaveEditEntry(ByVal conn As MySqlConnection, ByVal tran As MySqlTransaction)
        ' These two calls run before any vlc, vlr, vlp or FCol element is read, so the arrays hold
        ' whatever state these calls leave behind.
        SetNoDescCks()

        GetCamposYCantidadesInput()

        Try
            ' CStr of an unselected item gives Nothing, and in VB Nothing = "" is True, so the
            ' checks below treat no selection the same as an empty item.
            valor1 = CStr(cb1.SelectedItem)
            valor2 = CStr(cb2.SelectedItem)
            valor3 = CStr(cb3.SelectedItem)
            ' Project and category are never saved empty: a missing value becomes "&SNP" or
            ' "&SNC". The department gets no placeholder, and Nothing is sent as "".
            If valor2 = "" Then
                valor2 = "&SNP"
            End If
            If valor3 = "" Then
                valor3 = "&SNC"
            End If
            ' An empty mask text saves as "", so clearing the box clears the stored value.
            If mbFecImp.Text <> "" Then
                valor4 = mbFecImp.Text
            Else
                valor4 = ""
            End If

            ' Must run before TotSujRet is bound to @pPagSujRet further down.
            GetTotSujetoRet()
            ' Exen is stored as text, "1" or "0", not as a Boolean.
            valor14 = "0"
            If Exen Then
                valor14 = "1"
            End If

            ' Rearranges FechaEnUso by character position: characters 5 to 8, then 1 to 2, then 3
            ' to 4. For example, "12345678" becomes "56781234". The result goes to pFechaPag,
            ' while FechaEnUso itself is saved unchanged as pFechaSer.
            Dim FechaGuardar As String = Mid(FechaEnUso, 5, 4) & Mid(FechaEnUso, 1, 2) & Mid(FechaEnUso, 3, 2)

            ' Every column of the payment is rewritten in one statement. The WHERE clause needs
            ' both the id and the last_modified value read earlier, so a row that someone else
            ' changed matches nothing and is left alone.
            sql = "UPDATE pagos SET codigo=@codigo, pNombre=@pNombre, pInicial=@pInicial, pApePat=@pApePat, " & _
                    "pApeMat=@pApeMat, pFechaPag=@pFechaPag, pTipoPorc=@pTipoPorc, pHrsSencA=@pHrsSencA, " & _
                    "pHrsSencB=@pHrsSencB, pHrsDoblA=@pHrsDoblA, pHrsDoblB=@pHrsDoblB, " & _
                    "pHrsTMeA=@pHrsTMeA, pHrsTMeB=@pHrsTMeB, pTipoHra1=@pTipoHra1, " & _
                    "pTipoHra2=@pTipoHra2, pTipoHra3=@pTipoHra3, pTipoHra4=@pTipoHra4, " & _
                    "pTipoHra5=@pTipoHra5, pTipoHra6=@pTipoHra6, pTotDobB=@pTotDobB, " & _
                    "pTotTMeA=@pTotTMeA, pTotTMeB=@pTotTMeB, pServPres=@pServPres, " & _
                    "pTServPres=@pTServPres, pSPresCorp=@pSPresCorp, pComision=@pComision, " & _
                    "pRenta=@pRenta, pDividendos=@pDividendos, pDistSocie=@pDistSocie, " & _
                    "pOtrosPagos=@pOtrosPagos, pReditoBruto=@pReditoBruto, pPagIndem=@pPagIndem, " & _
                    "pVentaPropi=@pVentaPropi, pRegalias=@pRegalias, pRegalias135=@pRegalias135, " & _
                    "pSalarJorn=@pSalarJorn, pEspectaculos=@pEspectaculos, pInt102305=@pInt102305, " & _
                    "pDivFoLey8=@pDivFoLey8, pDistPlnPen=@pDistPlnPen, pRemEqDep=@pRemEqDep, " & _
                    "pInt102304=@pInt102304, pCanPorApl=@pCanPorApl, pPagSujRet=@pPagSujRet, " & _
                    "pPagNSujRet=@pPagNSujRet, pPagAdic1=@pPagAdic1, pPagAdic2=@pPagAdic2, " & _
                    "pPagAdic3=@pPagAdic3, pPagAdic4=@pPagAdic4, pDedFij1=@pDedFij1, " & _
                    "pDedFij2=@pDedFij2, pDedFij3=@pDedFij3, pDedFij4=@pDedFij4, " & _
                    "pCtaPAdic1=@pCtaPAdic1, pCtaPAdic2=@pCtaPAdic2, pCtaPAdic3=@pCtaPAdic3, pCtaPAdic4=@pCtaPAdic4, " & _
                    "pComPAdi1=@pComPAdi1, pComPAdi2=@pComPAdi2, pComPAdi3=@pComPAdi3, pComPAdi4=@pComPAdi4, " & _
                    "pDFiCom1=@pDFiCom1, pDFiCom2=@pDFiCom2, pDFiCom3=@pDFiCom3, pDFiCom4=@pDFiCom4, " & _
                    "pDepartamento=@pDepartamento, pProyecto=@pProyecto, pCategoria=@pCategoria, pComAdic=@pComAdic, " & _
                    "pNumeroCk=@pNumeroCk, pFecImp=@pFecImp, pServPresR=@pServPresR, pSPresCorpR=@pSPresCorpR, " & _
                    "pComisionR=@pComisionR, pRentaR=@pRentaR, pDividendosR=@pDividendosR, pDistSocieR=@pDistSocieR, " & _
                    "pOtrosPagosR=@pOtrosPagosR, pReditoBrutoR=@pReditoBrutoR, pPagIndemR=@pPagIndemR, pVentaPropiR=@pVentaPropiR, " & _
                    "pRegaliasR=@pRegaliasR, pRegalias135R=@pRegalias135R, pSalarJornR=@pSalarJornR, pEspectaculosR=@pEspectaculosR, " & _
                    "pInt102305R=@pInt102305R, pDivFoLey8R=@pDivFoLey8R, pDistPlnPenR=@pDistPlnPenR, pRemEqDepR=@pRemEqDepR, " & _
                    "pInt102304R=@pInt102304R, pPagTotal=@pPagTotal, pLb01=@pLb01, pLb02=@pLb02, " & _
                    "pLb03=@pLb03, pLb04=@pLb04, pLb05=@pLb05, pLb06=@pLb06, pLb07=@pLb07, " & _
                    "pLb08=@pLb08, pLb09=@pLb09, pLb10=@pLb10, pLb11=@pLb11, pLb12=@pLb12, " & _
                    "pLb13=@pLb13, pLb14=@pLb14, pLb15=@pLb15, pLb16=@pLb16, pLb17=@pLb17, " & _
                    "pLb18=@pLb18, pLb19=@pLb19, pFechaSer=@pFechaSer, pDiv106211=@pDiv106211, " & _
                    "pDiv106208=@pDiv106208, pDiv102325=@pDiv102325, pDiv106211R=@pDiv106211R, " & _
                    "pDiv106208R=@pDiv106208R, pDiv102325R=@pDiv102325R, pDiv1112=@pDiv1112, pConDeuda=@pConDeuda, " & _
                    "pGasRem1=@pGasRem1, pGasRem2=@pGasRem2, pPrimaSeg=@pPrimaSeg, pTelecomu=@pTelecomu, " & _
                    "pAnuncios=@pAnuncios, pAportL48=@pAportL48, pResProvS=@pResProvS, pPorcRet=@pPorcRet, " & _
                    "pEnergiaEle=@pEnergiaEle, pAguaAlcant=@pAguaAlcant, pCuotasCole=@pCuotasCole, pEducProfOf=@pEducProfOf, " & _
                    "pMantAsocCo=@pMantAsocCo, pDivLey1417=@pDivLey1417, pDiviSuj15p=@pDiviSuj15p, pContrIndep=@pContrIndep, " & _
                    "pDivPrefe6B=@pDivPrefe6B, pDivPrefe6C=@pDivPrefe6C, pNoSujaReta=@pNoSujaReta, pNoSujaRetb=@pNoSujaRetb, " & _
                    "pDivLey1417R=@pDivLey1417R, pDiviSuj15pR=@pDiviSuj15pR, pContrIndepR=@pContrIndepR, pDivPrefe6BR=@pDivPrefe6BR, " & _
                    "pDivPrefe6CR=@pDivPrefe6CR, pDivPrefe6Bp=@pDivPrefe6Bp, pDivPrefe6Cp=@pDivPrefe6Cp, pRegalia135p=@pRegalia135p, " & _
                    "pOtrosInter=@pOtrosInter, pHerramient=@pHerramient, pExenCode=@pExenCode WHERE pID=@pID AND last_modified=@lastModified"

            ' The command joins the caller's transaction, so this UPDATE and SaveContratadoPagosId
            ' commit or roll back together.
            Using cmd As New MySqlCommand(sql, conn, tran)
                ' Each parameter name must match a placeholder in the SQL text above; a
                ' placeholder with no parameter makes ExecuteNonQuery fail, and that failure goes
                ' to the Catch.
                cmd.Parameters.AddWithValue("@codigo", If(CodigoEnUso, ""))
                cmd.Parameters.AddWithValue("@pNombre", tbNombre.Text)
                cmd.Parameters.AddWithValue("@pInicial", tbInicial.Text)
                cmd.Parameters.AddWithValue("@pApePat", tbApePat.Text)
                cmd.Parameters.AddWithValue("@pApeMat", tbApeMat.Text)
                ' FechaGuardar is built with &, which treats Nothing as an empty string, so it is
                ' never Nothing at this point.
                cmd.Parameters.AddWithValue("@pFechaPag", If(FechaGuardar, ""))
                cmd.Parameters.AddWithValue("@pTipoPorc", If(CStr(UC(7)), ""))
                ' Numeric boxes go through Val, which reads the leading number and stops at the
                ' first character it cannot use. "12.5 h" gives 12.5, "" gives 0, and "1,200"
                ' gives 1. The Double result is then sent to the database as text through CStr.
                cmd.Parameters.AddWithValue("@pHrsSencA", CStr(Val(tbPHS1.Text)))
                cmd.Parameters.AddWithValue("@pHrsSencB", CStr(Val(tbPHS2.Text)))
                cmd.Parameters.AddWithValue("@pHrsDoblA", CStr(Val(tbPHD1.Text)))
                cmd.Parameters.AddWithValue("@pHrsDoblB", CStr(Val(tbPHD2.Text)))
                cmd.Parameters.AddWithValue("@pHrsTMeA", CStr(Val(tbPHM1.Text)))
                cmd.Parameters.AddWithValue("@pHrsTMeB", CStr(Val(tbPHM2.Text)))
                ' The pTipoHra columns are not filled in the order of their boxes' names: 1 to 6
                ' take HSR1, HSR2, HDR1, HDR2, HMR1 and THD1, and pTotDobB takes THD2. Any change
                ' to the layout must keep this pairing.
                cmd.Parameters.AddWithValue("@pTipoHra1", CStr(Val(tbHSR1.Text)))
                cmd.Parameters.AddWithValue("@pTipoHra2", CStr(Val(tbHSR2.Text)))
                cmd.Parameters.AddWithValue("@pTipoHra3", CStr(Val(tbHDR1.Text)))
                cmd.Parameters.AddWithValue("@pTipoHra4", CStr(Val(tbHDR2.Text)))
                cmd.Parameters.AddWithValue("@pTipoHra5", CStr(Val(tbHMR1.Text)))
                cmd.Parameters.AddWithValue("@pTipoHra6", CStr(Val(tbTHD1.Text)))
                cmd.Parameters.AddWithValue("@pTotDobB", CStr(Val(tbTHD2.Text)))
                cmd.Parameters.AddWithValue("@pTotTMeA", CStr(Val(tbTHM1.Text)))
                cmd.Parameters.AddWithValue("@pTotTMeB", CStr(Val(tbTHM2.Text)))
                cmd.Parameters.AddWithValue("@pServPres", CStr(Val(tb01.Text)))
                cmd.Parameters.AddWithValue("@pTServPres", CStr(Val(tbTSp.Text)))
                ' vlc(1) through vlc(18) map in order onto the category columns; the matching
                ' withholding columns later read vlr at the same indexes.
                cmd.Parameters.AddWithValue("@pSPresCorp", CStr(Val(vlc(1))))
                cmd.Parameters.AddWithValue("@pComision", CStr(Val(vlc(2))))
                cmd.Parameters.AddWithValue("@pRenta", CStr(Val(vlc(3))))
                cmd.Parameters.AddWithValue("@pDividendos", CStr(Val(vlc(4))))
                cmd.Parameters.AddWithValue("@pDistSocie", CStr(Val(vlc(5))))
                cmd.Parameters.AddWithValue("@pOtrosPagos", CStr(Val(vlc(6))))
                cmd.Parameters.AddWithValue("@pReditoBruto", CStr(Val(vlc(7))))
                cmd.Parameters.AddWithValue("@pPagIndem", CStr(Val(vlc(8))))
                cmd.Parameters.AddWithValue("@pVentaPropi", CStr(Val(vlc(9))))
                cmd.Parameters.AddWithValue("@pRegalias", CStr(Val(vlc(10))))
                cmd.Parameters.AddWithValue("@pRegalias135", CStr(Val(vlc(11))))
                cmd.Parameters.AddWithValue("@pSalarJorn", CStr(Val(vlc(12))))
                cmd.Parameters.AddWithValue("@pEspectaculos", CStr(Val(vlc(13))))
                cmd.Parameters.AddWithValue("@pInt102305", CStr(Val(vlc(14))))
                cmd.Parameters.AddWithValue("@pDivFoLey8", CStr(Val(vlc(15))))
                cmd.Parameters.AddWithValue("@pDistPlnPen", CStr(Val(vlc(16))))
                cmd.Parameters.AddWithValue("@pRemEqDep", CStr(Val(vlc(17))))
                cmd.Parameters.AddWithValue("@pInt102304", CStr(Val(vlc(18))))
                cmd.Parameters.AddWithValue("@pCanPorApl", CStr(Val(tbDesc7.Text)))
                cmd.Parameters.AddWithValue("@pPagSujRet", CStr(TotSujRet))
                ' The total of the additional payments box is what is saved as the amount not
                ' subject to withholding.
                cmd.Parameters.AddWithValue("@pPagNSujRet", CStr(Val(tbTotPA.Text)))
                cmd.Parameters.AddWithValue("@pPagAdic1", CStr(Val(tbPA1.Text)))
                cmd.Parameters.AddWithValue("@pPagAdic2", CStr(Val(tbPA2.Text)))
                cmd.Parameters.AddWithValue("@pPagAdic3", CStr(Val(tbPA3.Text)))
                cmd.Parameters.AddWithValue("@pPagAdic4", CStr(Val(tbPA4.Text)))
                cmd.Parameters.AddWithValue("@pDedFij1", CStr(Val(tbDF1.Text)))
                cmd.Parameters.AddWithValue("@pDedFij2", CStr(Val(tbDF2.Text)))
                cmd.Parameters.AddWithValue("@pDedFij3", CStr(Val(tbDF3.Text)))
                cmd.Parameters.AddWithValue("@pDedFij4", CStr(Val(tbDF4.Text)))
                ' Account numbers, descriptions, comments and the check number are saved as raw
                ' text, with no Val conversion.
                cmd.Parameters.AddWithValue("@pCtaPAdic1", tbCtaPA1.Text)
                cmd.Parameters.AddWithValue("@pCtaPAdic2", tbCtaPA2.Text)
                cmd.Parameters.AddWithValue("@pCtaPAdic3", tbCtaPA3.Text)
                cmd.Parameters.AddWithValue("@pCtaPAdic4", tbCtaPA4.Text)
                cmd.Parameters.AddWithValue("@pComPAdi1", tbPADes1.Text)
                cmd.Parameters.AddWithValue("@pComPAdi2", tbPADes2.Text)
                cmd.Parameters.AddWithValue("@pComPAdi3", tbPADes3.Text)
                cmd.Parameters.AddWithValue("@pComPAdi4", tbPADes4.Text)
                cmd.Parameters.AddWithValue("@pDFiCom1", tbDFDes1.Text)
                cmd.Parameters.AddWithValue("@pDFiCom2", tbDFDes2.Text)
                cmd.Parameters.AddWithValue("@pDFiCom3", tbDFDes3.Text)
                cmd.Parameters.AddWithValue("@pDFiCom4", tbDFDes4.Text)
                cmd.Parameters.AddWithValue("@pDepartamento", If(valor1, ""))
                cmd.Parameters.AddWithValue("@pProyecto", If(valor2, ""))
                cmd.Parameters.AddWithValue("@pCategoria", If(valor3, ""))
                cmd.Parameters.AddWithValue("@pComAdic", tbCom.Text)
                cmd.Parameters.AddWithValue("@pNumeroCk", tbCkNum.Text)
                cmd.Parameters.AddWithValue("@pFecImp", If(valor4, ""))
                cmd.Parameters.AddWithValue("@pServPresR", CStr(Val(tbR01.Text)))
                cmd.Parameters.AddWithValue("@pSPresCorpR", CStr(Val(vlr(1))))
                cmd.Parameters.AddWithValue("@pComisionR", CStr(Val(vlr(2))))
                cmd.Parameters.AddWithValue("@pRentaR", CStr(Val(vlr(3))))
                cmd.Parameters.AddWithValue("@pDividendosR", CStr(Val(vlr(4))))
                cmd.Parameters.AddWithValue("@pDistSocieR", CStr(Val(vlr(5))))
                cmd.Parameters.AddWithValue("@pOtrosPagosR", CStr(Val(vlr(6))))
                cmd.Parameters.AddWithValue("@pReditoBrutoR", CStr(Val(vlr(7))))
                cmd.Parameters.AddWithValue("@pPagIndemR", CStr(Val(vlr(8))))
                cmd.Parameters.AddWithValue("@pVentaPropiR", CStr(Val(vlr(9))))
                cmd.Parameters.AddWithValue("@pRegaliasR", CStr(Val(vlr(10))))
                cmd.Parameters.AddWithValue("@pRegalias135R", CStr(Val(vlr(11))))
                cmd.Parameters.AddWithValue("@pSalarJornR", CStr(Val(vlr(12))))
                cmd.Parameters.AddWithValue("@pEspectaculosR", CStr(Val(vlr(13))))
                cmd.Parameters.AddWithValue("@pInt102305R", CStr(Val(vlr(14))))
                cmd.Parameters.AddWithValue("@pDivFoLey8R", CStr(Val(vlr(15))))
                cmd.Parameters.AddWithValue("@pDistPlnPenR", CStr(Val(vlr(16))))
                cmd.Parameters.AddWithValue("@pRemEqDepR", CStr(Val(vlr(17))))
                cmd.Parameters.AddWithValue("@pInt102304R", CStr(Val(vlr(18))))
                cmd.Parameters.AddWithValue("@pPagTotal", CStr(Val(tbTotPagoFinal.Text)))
                cmd.Parameters.AddWithValue("@pLb01", If(FCol(1), ""))
                cmd.Parameters.AddWithValue("@pLb02", If(FCol(2), ""))
                cmd.Parameters.AddWithValue("@pLb03", If(FCol(3), ""))
                cmd.Parameters.AddWithValue("@pLb04", If(FCol(4), ""))
                cmd.Parameters.AddWithValue("@pLb05", If(FCol(5), ""))
                cmd.Parameters.AddWithValue("@pLb06", If(FCol(6), ""))
                cmd.Parameters.AddWithValue("@pLb07", If(FCol(7), ""))
                cmd.Parameters.AddWithValue("@pLb08", If(FCol(8), ""))
                cmd.Parameters.AddWithValue("@pLb09", If(FCol(9), ""))
                cmd.Parameters.AddWithValue("@pLb10", If(FCol(10), ""))
                cmd.Parameters.AddWithValue("@pLb11", If(FCol(11), ""))
                cmd.Parameters.AddWithValue("@pLb12", If(FCol(12), ""))
                cmd.Parameters.AddWithValue("@pLb13", If(FCol(13), ""))
                cmd.Parameters.AddWithValue("@pLb14", If(FCol(14), ""))
                cmd.Parameters.AddWithValue("@pLb15", If(FCol(15), ""))
                cmd.Parameters.AddWithValue("@pLb16", If(FCol(16), ""))
                cmd.Parameters.AddWithValue("@pLb17", If(FCol(17), ""))
                cmd.Parameters.AddWithValue("@pLb18", If(FCol(18), ""))
                cmd.Parameters.AddWithValue("@pLb19", If(FCol(19), ""))
                cmd.Parameters.AddWithValue("@pFechaSer", If(FechaEnUso, ""))
                ' vlc continues at index 19 here and runs to 40 further down; vlr 19 to 21 pair
                ' with these three.
                cmd.Parameters.AddWithValue("@pDiv106211", CStr(Val(vlc(19))))
                cmd.Parameters.AddWithValue("@pDiv106208", CStr(Val(vlc(20))))
                cmd.Parameters.AddWithValue("@pDiv102325", CStr(Val(vlc(21))))
                cmd.Parameters.AddWithValue("@pDiv106211R", CStr(Val(vlr(19))))
                cmd.Parameters.AddWithValue("@pDiv106208R", CStr(Val(vlr(20))))
                cmd.Parameters.AddWithValue("@pDiv102325R", CStr(Val(vlr(21))))
                cmd.Parameters.AddWithValue("@pDiv1112", CStr(Val(vlc(22))))
                cmd.Parameters.AddWithValue("@pConDeuda", CStr(Val(vlc(23))))
                cmd.Parameters.AddWithValue("@pGasRem1", CStr(Val(tbGR1.Text)))
                cmd.Parameters.AddWithValue("@pGasRem2", CStr(Val(tbGR2.Text)))
                cmd.Parameters.AddWithValue("@pPrimaSeg", CStr(Val(vlc(24))))
                cmd.Parameters.AddWithValue("@pTelecomu", CStr(Val(vlc(25))))
                cmd.Parameters.AddWithValue("@pAnuncios", CStr(Val(vlc(26))))
                cmd.Parameters.AddWithValue("@pAportL48", CStr(Val(tb13.Text)))
                cmd.Parameters.AddWithValue("@pResProvS", CStr(Val(tb14.Text)))
                cmd.Parameters.AddWithValue("@pPorcRet", CStr(Val(tbPorcRet.Text)))
                cmd.Parameters.AddWithValue("@pEnergiaEle", CStr(Val(vlc(27))))
                cmd.Parameters.AddWithValue("@pAguaAlcant", CStr(Val(vlc(28))))
                cmd.Parameters.AddWithValue("@pCuotasCole", CStr(Val(vlc(29))))
                cmd.Parameters.AddWithValue("@pEducProfOf", CStr(Val(vlc(30))))
                cmd.Parameters.AddWithValue("@pMantAsocCo", CStr(Val(vlc(31))))
                cmd.Parameters.AddWithValue("@pDivLey1417", CStr(Val(vlc(32))))
                cmd.Parameters.AddWithValue("@pDiviSuj15p", CStr(Val(vlc(33))))
                cmd.Parameters.AddWithValue("@pContrIndep", CStr(Val(vlc(34))))
                cmd.Parameters.AddWithValue("@pDivPrefe6B", CStr(Val(vlc(35))))
                cmd.Parameters.AddWithValue("@pDivPrefe6C", CStr(Val(vlc(36))))
                cmd.Parameters.AddWithValue("@pNoSujaReta", CStr(Val(vlc(37))))
                cmd.Parameters.AddWithValue("@pNoSujaRetb", CStr(Val(vlc(38))))
                ' vlr jumps to index 22 for the withholdings of vlc 32 to 36, so vlr has no index
                ' that matches vlc 22 to 31 or 37 to 40.
                cmd.Parameters.AddWithValue("@pDivLey1417R", CStr(Val(vlr(22))))
                cmd.Parameters.AddWithValue("@pDiviSuj15pR", CStr(Val(vlr(23))))
                cmd.Parameters.AddWithValue("@pContrIndepR", CStr(Val(vlr(24))))
                cmd.Parameters.AddWithValue("@pDivPrefe6BR", CStr(Val(vlr(25))))
                cmd.Parameters.AddWithValue("@pDivPrefe6CR", CStr(Val(vlr(26))))
                cmd.Parameters.AddWithValue("@pDivPrefe6Bp", CStr(Val(vlp(1))))
                cmd.Parameters.AddWithValue("@pDivPrefe6Cp", CStr(Val(vlp(2))))
                cmd.Parameters.AddWithValue("@pRegalia135p", CStr(Val(vlp(3))))
                cmd.Parameters.AddWithValue("@pOtrosInter", CStr(Val(vlc(39))))
                cmd.Parameters.AddWithValue("@pHerramient", CStr(Val(vlc(40))))
                cmd.Parameters.AddWithValue("@pExenCode", If(valor14, ""))
                ' Trans(CTran) is evaluated here. An out-of-range CTran or a Nothing Trans throws
                ' before ExecuteNonQuery, and the Catch sets answer to 97.
                cmd.Parameters.AddWithValue("@pID", CStr(Trans(CTran)))
                ' A Nothing value becomes "", so the row matches only if its stored last_modified
                ' is also an empty string.
                cmd.Parameters.AddWithValue("@lastModified", If(LastModifiedOriginalPago, ""))

                ' Zero rows means no row had both this pID and the remembered last_modified.
                ' MySqlConnector reports matched rows by default, so saving a payment with nothing
                ' changed still returns 1.
                Dim rowsAffected As Integer = cmd.ExecuteNonQuery()
                'Verificar si algún registro fue modificado
                If rowsAffected = 0 Then
                    ' Conflict path: the user is shown the message, answer becomes 98, and the sub
                    ' returns without throwing. SaveContratadoPagosId is skipped, and ending or
                    ' rolling back the transaction is left to the caller.
                    MsgId = "PagoFueModificadoPorOtroUsuario"
                    ErrMsgDialog.ShowDialog()
                    answer = 98
                    Exit Sub
                End If
            End Using

            ' Runs only after exactly this payment row was updated, and uses the same connection
            ' and transaction.
            SaveContratadoPagosId(conn, tran)
        Catch ex As Exception
            ' The raw exception text is shown first, then the general error dialog.
            MsgBox(ex.Message)
            MsgId = "ErrorSystemaEmp"

            ErrMsgDialog.ShowDialog()
            ' The answer code 97 marks a failure, while 98 marks a concurrency conflict, so the
            ' caller can tell the two apart. The bare Throw that follows keeps the original stack
            ' trace.
            answer = 97

            'Throw para el rollback
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Flags a contractor for deletion by setting cBorrar to '1' on every contratados row whose
    ''' codigo equals CodigoEnUso; no row is removed. It runs in the caller's transaction, does not
    ''' check the row count, and does not catch errors, so a code that matches nothing is silently a
    ''' no-op and any exception goes straight to the caller.
    ''' </summary>
    Private Sub SaveBorrarNOCont(ByVal conn As MySqlConnection, ByVal tran As MySqlTransaction)

        sql = "UPDATE contratados SET cBorrar='1' WHERE codigo=@codigo"
        Using cmd As New MySqlCommand(sql, conn, tran)
            ' A Nothing CodigoEnUso becomes "", so the update then targets rows whose codigo is an
            ' empty string.
            cmd.Parameters.AddWithValue("@codigo", If(CodigoEnUso, ""))
            cmd.ExecuteNonQuery()
        End Using


    End Sub
End Class
