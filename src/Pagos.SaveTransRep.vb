Imports System.Data.Sql
Imports MySqlConnector
Imports System.Drawing.Printing
Imports Gnostice.PDFOne
Imports Gnostice.PDFOne.PDFPrinter
Imports nsoftware.InQB
Imports Newtonsoft.Json
Imports System.Net.Http

Partial Public Class Pagos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Inserts one pagos row on the caller's connection and transaction. It neither commits nor
    ''' rolls back, so the caller owns both. Values come from the TotTmp slots plus CodigoEnUso,
    ''' FPag, FSer, UC(7) and the valor fields, so all of them must be filled before the call.
    ''' </summary>
    Private Sub SaveTransRep(ByVal conn As MySqlConnection, ByVal tran As MySqlTransaction)
        Try
            'Inserta Factura
            Dim valores() As String = {CodigoEnUso, TotTmp(2), TotTmp(3), TotTmp(4), TotTmp(5), FPag, UC(7), TotTmp(6),
                TotTmp(7), TotTmp(8), TotTmp(9), TotTmp(10), TotTmp(11), TotTmp(12), TotTmp(13), TotTmp(14),
                TotTmp(15), TotTmp(16), TotTmp(17), TotTmp(18), TotTmp(19), TotTmp(20), TotTmp(21),
                TotTmp(22), TotTmp(23), TotTmp(24), Val(TotTmp(25)), Val(TotTmp(26)), Val(TotTmp(27)),
                Val(TotTmp(28)), Val(TotTmp(29)), Val(TotTmp(30)), Val(TotTmp(31)), Val(TotTmp(32)), Val(TotTmp(33)),
                Val(TotTmp(34)), Val(TotTmp(35)), Val(TotTmp(36)), Val(TotTmp(37)), Val(TotTmp(38)), Val(TotTmp(39)),
                Val(TotTmp(40)), Val(TotTmp(41)), Val(TotTmp(42)), Val(TotTmp(43)), Val(TotTmp(44)), Val(TotTmp(45)),
                Val(TotTmp(46)), Val(TotTmp(47)), Val(TotTmp(48)), Val(TotTmp(49)), Val(TotTmp(50)), Val(TotTmp(51)),
                Val(TotTmp(52)), Val(TotTmp(53)), Val(TotTmp(54)), Val(TotTmp(55)), TotTmp(56), TotTmp(57),
                TotTmp(58), TotTmp(59), TotTmp(60), TotTmp(61), TotTmp(62), TotTmp(63), TotTmp(64),
                TotTmp(65), TotTmp(66), TotTmp(67), valor1, valor2, valor3,
                TotTmp(68), valor12, valor12, Val(TotTmp(71)),
                Val(TotTmp(72)), Val(TotTmp(73)),
                Val(TotTmp(74)), Val(TotTmp(75)), Val(TotTmp(76)), Val(TotTmp(77)), Val(TotTmp(78)), Val(TotTmp(79)),
                Val(TotTmp(80)), Val(TotTmp(81)), Val(TotTmp(82)), Val(TotTmp(83)), Val(TotTmp(84)), Val(TotTmp(85)),
                Val(TotTmp(86)), Val(TotTmp(87)), Val(TotTmp(88)), Val(TotTmp(89)), Val(TotTmp(90)), TotTmp(94),
                TotTmp(95), TotTmp(96), TotTmp(97), TotTmp(98), TotTmp(99), TotTmp(100),
                TotTmp(101), TotTmp(102), TotTmp(103), TotTmp(104), TotTmp(105), TotTmp(106), TotTmp(107),
                TotTmp(108), TotTmp(109), TotTmp(110), TotTmp(111), TotTmp(112),
                Val(TotTmp(113)), Val(TotTmp(114)), Val(TotTmp(115)),
                Val(TotTmp(116)), Val(TotTmp(117)),
                Val(TotTmp(118)), Val(TotTmp(119)), Val(TotTmp(120)),
                Val(TotTmp(121)), Val(TotTmp(122)), FSer, Val(TotTmp(123)), Val(TotTmp(124)), Val(TotTmp(125)), Val(TotTmp(126)), Val(TotTmp(127)),
                valor4, Val(TotTmp(128)), Val(TotTmp(129)), Val(TotTmp(130)), Val(TotTmp(131)), Val(TotTmp(132)),
                Val(TotTmp(136)), Val(TotTmp(137)), Val(TotTmp(133)),
                Val(TotTmp(134)), Val(TotTmp(135)),
                Val(TotTmp(138)), Val(TotTmp(139)), Val(TotTmp(140)),
                Val(TotTmp(141)), Val(TotTmp(142)), Val(TotTmp(143)), Val(TotTmp(144)), Val(TotTmp(145)),
                Val(TotTmp(146)), Val(TotTmp(147)), Val(TotTmp(148)), Val(TotTmp(149)),
                valor14}
            ' Position i in valores becomes parameter @pi and fills the i-th column of the INSERT.
            ' A value added or removed here must be added or removed at the same position in the
            ' column list: the placeholder count follows the array, but the column list does not.
            ' For example, TotTmp(26) lands in pTServPres, its computed result TotTmp(71) lands in
            ' pServPresR, and the flag TotTmp(94) lands in pLb01. Slots 133 to 137 hold pDivLey1417,
            ' pDiviSuj15p, pContrIndep, pDivPrefe6B and pDivPrefe6C, so 136 and 137 come first here.
            Dim marcadores As New List(Of String)
            ' Builds the names @p0, @p1 and so on, up to one less than the value count, matching
            ' the indices used when binding below.
            For i As Integer = 0 To valores.Length - 1
                marcadores.Add("@p" & i)
            Next
            ' Val entries reach the array as numbers turned back into text. Val reads the leading
            ' number and stops at the first character it cannot use, so "" is stored as "0" and
            ' "12abc" as "12", while plain TotTmp entries are stored exactly as typed. sql is not
            ' declared here, so this assignment replaces whatever text it held.
            sql = "INSERT INTO pagos (codigo, pNombre, pInicial, pApePat, pApeMat, pFechaPag, pTipoPorc, pHrsSencA, pHrsSencB, pHrsDoblA, pHrsDoblB, pHrsTMeA, pHrsTMeB, pTipoHra1, pTipoHra2, pTipoHra3, pTipoHra4, pTipoHra5, pTipoHra6, pTotSenA, pTotSenB, pTotDobA, pTotDobB, pTotTMeA, pTotTMeB, pTotPHora, pServPres, pTServPres, pSPresCorp, pComision, pRenta, pDividendos, pDistSocie, pOtrosPagos, pReditoBruto, pPagIndem, pVentaPropi, pRegalias, pSalarJorn, pEspectaculos, pRegalias135, pInt102305, pDivFoLey8, pDistPlnPen, pRemEqDep, pInt102304, pCanPorApl, pPagSujRet, pPagNSujRet, pPagAdic1, pPagAdic2, pPagAdic3, pPagAdic4, pDedFij1, pDedFij2, pDedFij3, pDedFij4, pCtaPAdic1, pCtaPAdic2, pCtaPAdic3, pCtaPAdic4, pComPAdi1, pComPAdi2, pComPAdi3, pComPAdi4, pDFiCom1, pDFiCom2, pDFiCom3, pDFiCom4, pDepartamento, pProyecto, pCategoria, pComAdic, pNumeroCk, pFecImp, pServPresR, pSPresCorpR, pComisionR, pRentaR, pDividendosR, pDistSocieR, pOtrosPagosR, pReditoBrutoR, pPagIndemR, pVentaPropiR, pRegaliasR, pSalarJornR, pEspectaculosR, pRegalias135R, pInt102305R, pDivFoLey8R, pDistPlnPenR, pRemEqDepR, pInt102304R, pPagTotal, pLb01, pLb02, pLb03, pLb04, pLb05, pLb06, pLb07, pLb08, pLb09, pLb10, pLb11, pLb12, pLb13, pLb14, pLb15, pLb16, pLb17, pLb18, pLb19, pDiv106211, pDiv106208, pDiv102325, pDiv106211R, pDiv106208R, pDiv102325R, pDiv1112, pConDeuda, pGasRem1, pGasRem2, pFechaSer, pPrimaSeg, pTelecomu, pAnuncios, pAportL48, pResProvS, pPorcRet, pEnergiaEle, pAguaAlcant, pCuotasCole, pEducProfOf, pMantAsocCo, pDivPrefe6B, pDivPrefe6C, pDivLey1417, pDiviSuj15p, pContrIndep, pNoSujaReta, pNoSujaRetb, pDivLey1417R, pDiviSuj15pR, pContrIndepR, pDivPrefe6BR, pDivPrefe6CR, pDivPrefe6Bp, pDivPrefe6Cp, pRegalia135p, pOtrosInter, pHerramient, pExenCode) " & _
                "VALUES(" & String.Join(",", marcadores) & ")"
            ' The command enlists in tran, so the insert is undone if the caller rolls the
            ' transaction back.
            Using cmd As New MySqlConnector.MySqlCommand(sql, conn, tran)
                For i As Integer = 0 To valores.Length - 1
                    ' Appending "" turns a Nothing entry into an empty string, so no parameter is
                    ' bound as null. Every parameter is bound as a string, and the server converts
                    ' it to the column's type.
                    cmd.Parameters.AddWithValue("@p" & i, valores(i) & "")
                Next
                ' Any failure here, such as a constraint, a type conversion or a lost connection,
                ' goes to the Catch below.
                cmd.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            ' answer is set to 97 before rethrowing, so the caller sees both this value and the
            ' original exception.
            answer = 97
            ' Throw without an argument keeps the original stack trace. The transaction is still
            ' open at this point, and the caller has to roll it back.
            Throw

        End Try
    End Sub
    ''' <summary>
    ''' Fills a withholding slot only when its flag slot holds exactly the text "0"; any other flag
    ''' text, including "" or "0.00", leaves that slot as it is. The results reach the database only
    ''' if this runs before SaveTransRep, which reads TotTmp(71) to (89), (116) to (118) and (140)
    ''' to (142).
    ''' </summary>
    Private Sub CalculateNewRetencion()
        'Calcular retencion nueva sobre la que se esta teniendo incongruencia
        If TotTmp(94) = "0" Then 'si esta en cero se realiza la retencion de lo que contine en pSenaA
            ' The percent helpers take their input through valcal instead of a parameter and leave
            ' their output in shared state, so each block must keep its set, call, read order. The
            ' slots move in step: flag TotTmp(94+k) selects input TotTmp(26+k) and output
            ' TotTmp(71+k), for k from 0 to 7.
            valcal = Val(TotTmp(26)) 'Se carga el valor a calcular retencion
            CalculatePercent() 'Se manda a calcular el porcentaje
            ' Example: if TotTmp(94) is "0", the amount in TotTmp(26) is computed and the result
            ' is written to TotTmp(71), which SaveTransRep stores as pServPresR.
            TotTmp(71) = b 'Se le asigna el valor obtenido
        End If
        If TotTmp(95) = "0" Then 'si esta en cero se realiza la retencion de lo que contine en pSenaB
            valcal = Val(TotTmp(27)) 'Se carga el valor a calcular retencion
            CalculatePercent() 'Se manda a calcular el porcentaje
            TotTmp(72) = b 'Se le asigna el valor obtenido
        End If
        If TotTmp(96) = "0" Then 'si esta en cero se realiza la retencion de lo que contine en pDoblA
            valcal = Val(TotTmp(28)) 'Se carga el valor a calcular retencion
            CalculatePercent() 'Se manda a calcular el porcentaje
            TotTmp(73) = b 'Se le asigna el valor obtenido
        End If
        If TotTmp(97) = "0" Then 'si esta en cero se realiza la retencion
            valcal = Val(TotTmp(29)) 'Se carga el valor a calcular retencion
            CalculatePercent() 'Se manda a calcular el porcentaje
            TotTmp(74) = b 'Se le asigna el valor obtenido
        End If
        If TotTmp(98) = "0" Then 'si esta en cero se realiza la retencion
            valcal = Val(TotTmp(30)) 'Se carga el valor a calcular retencion
            CalculatePercent() 'Se manda a calcular el porcentaje
            TotTmp(75) = b 'Se le asigna el valor obtenido
        End If
        If TotTmp(99) = "0" Then 'si esta en cero se realiza la retencion
            valcal = Val(TotTmp(31)) 'Se carga el valor a calcular retencion
            CalculatePercent() 'Se manda a calcular el porcentaje
            TotTmp(76) = b 'Se le asigna el valor obtenido
        End If
        If TotTmp(100) = "0" Then 'si esta en cero se realiza la retencion
            valcal = Val(TotTmp(32)) 'Se carga el valor a calcular retencion
            CalculatePercent() 'Se manda a calcular el porcentaje
            TotTmp(77) = b 'Se le asigna el valor obtenido
        End If
        If TotTmp(101) = "0" Then 'si esta en cero se realiza la retencion
            valcal = Val(TotTmp(33)) 'Se carga el valor a calcular retencion
            CalculatePercent() 'Se manda a calcular el porcentaje
            TotTmp(78) = b 'Se le asigna el valor obtenido
        End If
        ' The copy keeps the source's withholding on pPagIndem to pInt102304 (Regalías, Ley 135...): their
        ' flags, pLb09 to pLb19, hold "0" on every saved payment, and CalculatePercent reads the screen.
        '----------------------------------------Reporte ISR 2024------------------------------------------
        If TotTmp(113) = "0" Then 'si esta en cero se realiza la retencion
            ' From here on, the same slot is both tested and read as input, the helper is
            ' CalculatePercentage instead of CalculatePercent, and the output slot sits three
            ' places later: 113 to 116, 114 to 117, 115 to 118.
            valcal = Val(TotTmp(113)) 'Se carga el valor a calcular retencion
            CalculatePercentage() 'Se manda a calcular el porcentaje
            TotTmp(116) = b 'Se le asigna el valor obtenido
        End If
        If TotTmp(114) = "0" Then 'si esta en cero se realiza la retencion
            valcal = Val(TotTmp(114)) 'Se carga el valor a calcular retencion
            CalculatePercentage() 'Se manda a calcular el porcentaje
            TotTmp(117) = b 'Se le asigna el valor obtenido
        End If
        If TotTmp(115) = "0" Then 'si esta en cero se realiza la retencion
            valcal = Val(TotTmp(115)) 'Se carga el valor a calcular retencion
            CalculatePercentage() 'Se manda a calcular el porcentaje
            TotTmp(118) = b 'Se le asigna el valor obtenido
        End If
        ' The last three pairs sit five places apart: 135 to 140, 136 to 141, 137 to 142.
        ' SaveTransRep stores these outputs as pDivLey1417R, pDiviSuj15pR and pContrIndepR.
        If TotTmp(135) = "0" Then 'si esta en cero se realiza la retencion
            valcal = Val(TotTmp(135)) 'Se carga el valor a calcular retencion
            CalculatePercentage() 'Se manda a calcular el porcentaje
            TotTmp(140) = b 'Se le asigna el valor obtenido
        End If
        If TotTmp(136) = "0" Then 'si esta en cero se realiza la retencion
            valcal = Val(TotTmp(136)) 'Se carga el valor a calcular retencion
            CalculatePercentage() 'Se manda a calcular el porcentaje
            TotTmp(141) = b 'Se le asigna el valor obtenido
        End If
        If TotTmp(137) = "0" Then 'si esta en cero se realiza la retencion
            valcal = Val(TotTmp(137)) 'Se carga el valor a calcular retencion
            CalculatePercentage() 'Se manda a calcular el porcentaje
            TotTmp(142) = b 'Se le asigna el valor obtenido
        End If
    End Sub

    ''' <summary>
    ''' Keeps cbo02 to cbo08 from holding the same choice as cbo01 and shows tbP02 for three
    ''' specific items. It then empties the entry boxes so a new amount can be typed.
    ''' </summary>
    Private Sub cbo01_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbo01.SelectedIndexChanged
        ' Assigning SelectedIndex below raises SelectedIndexChanged again. While FlagStart is
        ' True, those nested calls stop here and do nothing.
        If FlagStart = True Then
            Exit Sub
        End If
        ' rv holds cbo01's index for the comparisons below. When cbo01 has no selection it is -1,
        ' and only boxes already at -1 match.
        rv = cbo01.SelectedIndex
        ' Set before touching the other boxes so that the events they raise are ignored.
        FlagStart = True

        ' Example: if cbo01 moves to index 3 and cbo05 already sits at index 3, cbo05 is cleared
        ' to -1 and the user must pick again there. Boxes on other indices keep their choice.
        If cbo02.SelectedIndex = rv Then
            cbo02.SelectedIndex = -1
        End If
        If cbo03.SelectedIndex = rv Then
            cbo03.SelectedIndex = -1
        End If
        If cbo04.SelectedIndex = rv Then
            cbo04.SelectedIndex = -1
        End If
        If cbo05.SelectedIndex = rv Then
            cbo05.SelectedIndex = -1
        End If
        If cbo06.SelectedIndex = rv Then
            cbo06.SelectedIndex = -1
        End If
        If cbo07.SelectedIndex = rv Then
            cbo07.SelectedIndex = -1
        End If
        If cbo08.SelectedIndex = rv Then
            cbo08.SelectedIndex = -1
        End If
        'Para los dividendos tipo A(3%) y B(6%)
        If cbo01.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6B)" Then
            ' SelectedItem is compared with the exact item text, so renaming an item in the list
            ' stops this branch from matching.
            tbP02.Visible = True
            tbP02.Enabled = True
        End If
        If cbo01.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6C)" Then
            tbP02.Visible = True
            tbP02.Enabled = True
        End If
        'Para el campo de regalias 135(25.6B)
        If cbo01.SelectedItem = "Regalías Ley 135" Then
            tbP02.Visible = True
            tbP02.Enabled = True
        End If
        ' Empties both entry boxes so an amount typed under the previous choice is not carried
        ' over to the new one, then puts the cursor in tb02.
        tb02.Text = ""
        tbR02.Text = ""
        tb02.Focus()
        ' Cleared only after all the programmatic changes above, so the next user selection in
        ' cbo01 is handled again.
        FlagStart = False
        ' Runs with FlagStart already False.
        ResetOnOrOff() 'Se resetea el boton
    End Sub

End Class
