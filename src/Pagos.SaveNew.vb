Imports System
Imports MySqlConnector
Imports System.Windows.Forms
Imports System.Threading.Thread
Imports System.Net.Mail
Imports System.Management
Imports System.Drawing.Printing
Imports Infragistics.Win
Imports System.Security.Cryptography

Partial Public Class Pagos
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Writes one row into totales on the caller's connection and transaction; it neither commits
    ''' nor rolls back, leaving both to the caller.
    ''' </summary>
    Private Sub SaveNew(ByVal conn As MySqlConnection, ByVal tran As MySqlTransaction)
        ' Runs before the Try, so an exception raised here reaches the caller without the error
        ' dialog.
        GetTotSujetoRet()
        Try
            ' Values match columns purely by position, so adding or moving a column means moving
            ' its value to the same slot. vlc(1) to vlc(18) fill tSPreCorp through tInt102304, and
            ' vlr(1) to vlr(18) fill their R counterparts in the same order. Val reads leading
            ' digits and stops at the first character it cannot parse: Val("1500.75abc") gives
            ' 1500.75, Val("1,500") gives 1, and an empty box gives 0.
            Dim prevCulture As System.Globalization.CultureInfo = System.Threading.Thread.CurrentThread.CurrentCulture
            Try
            System.Threading.Thread.CurrentThread.CurrentCulture = System.Globalization.CultureInfo.InvariantCulture
            sql = "INSERT INTO totales (tAnoMes, tTipo, tServPres, tSPreCorp, tComision, tRenta, tDividendos, tDistrSoc, tOtrosPagos, tRedBruto, tPagosIndem, tVentProp, tRegalias, tRegalias135, tSalarJorn, tEspectaculos, tInt102305, tDivFoLey8, tDPlanPen, tRemEqDep, tInt102304, tTotPagAd1, tTotPagAd2, tTotPagAd3, tTotPagAd4, tTotDFija1, tTotDFija2, tTotDFija3, tTotDFija4, tCanPorApl, tPagSujRet, tPagNSujRet, tServPresR, tSPreCorpR, tComisionR, tRentaR, tDividendosR, tDistrSocR, tOtrosPagosR, tRedBrutoR, tPagosIndemR, tVentPropR, tRegaliasR, tRegalias135R, tSalarJornR, tEspectaculosR, tInt102305R, tDivFoLey8R, tDPlanPenR, tRemEqDepR, tInt102304R, tDiv106211, tDiv106208, tDiv102325, tDiv106211R, tDiv106208R, tDiv102325R, tDiv1112, tConDeuda, tGasRem1, tGasRem2, tPrimaSeg, tTelecomu, tAnuncios, tAportL48, tResProvS, tEnergiaEle, tAguaAlcant, tCuotasCole, tEducProfOf, tMantAsocCo, tDivLey1417, tDiviSuj15p, tContrIndep, tDivPrefe6B, tDivPrefe6C, tNoSujaReta, tNoSujaRetb, tDivLey1417R, tDiviSuj15pR, tContrIndepR, tDivPrefe6BR, tDivPrefe6CR, tOtrosInter, tHerramient) VALUES('" & Fb & "',@tTipo,'" & Val(tbTSp.Text) & "','" & Val(vlc(1)) & "','" & Val(vlc(2)) & "','" & Val(vlc(3)) & "','" & Val(vlc(4)) & "','" & Val(vlc(5)) & "','" & Val(vlc(6)) & "','" & Val(vlc(7)) & "','" & Val(vlc(8)) & "','" & Val(vlc(9)) & "','" & Val(vlc(10)) & "','" & Val(vlc(11)) & "','" & Val(vlc(12)) & "','" & Val(vlc(13)) & "','" & Val(vlc(14)) & "','" & Val(vlc(15)) & "','" & Val(vlc(16)) & "','" & Val(vlc(17)) & "','" & Val(vlc(18)) & "','" & Val(tbPA1.Text) & "','" & Val(tbPA2.Text) & "','" & Val(tbPA3.Text) & "','" & Val(tbPA4.Text) & "','" & Val(tbDF1.Text) & "','" & Val(tbDF2.Text) & "','" & Val(tbDF3.Text) & "','" & Val(tbDF4.Text) & "','" & Val(tbDesc7.Text) & "','" & TotSujRet & "','" & Val(tbTotPA.Text) & "','" & Val(tbR01.Text) & "','" & Val(vlr(1)) & "','" & Val(vlr(2)) & "','" & Val(vlr(3)) & "','" & Val(vlr(4)) & "','" & Val(vlr(5)) & "','" & Val(vlr(6)) & "','" & Val(vlr(7)) & "','" & Val(vlr(8)) & "','" & Val(vlr(9)) & "','" & Val(vlr(10)) & "','" & Val(vlr(11)) & "','" & Val(vlr(12)) & "','" & Val(vlr(13)) & "','" & Val(vlr(14)) & "','" & Val(vlr(15)) & "','" & Val(vlr(16)) & "','" & Val(vlr(17)) & "','" & Val(vlr(18)) & "','" & Val(vlc(19)) & "','" & Val(vlc(20)) & "','" & Val(vlc(21)) & "','" & Val(vlr(19)) & "','" & Val(vlr(20)) & "','" & Val(vlr(21)) & "','" & Val(vlc(22)) & "','" & Val(vlc(23)) & "','" & Val(tbGR1.Text) & "','" & Val(tbGR2.Text) & "','" & Val(vlc(24)) & "','" & Val(vlc(25)) & "','" & Val(vlc(26)) & "','" & Val(tb13.Text) & "','" & Val(tb14.Text) & "','" & Val(vlc(27)) & "','" & Val(vlc(28)) & "','" & Val(vlc(29)) & "','" & Val(vlc(30)) & "','" & Val(vlc(31)) & "','" & Val(vlc(32)) & "','" & Val(vlc(33)) & "','" & Val(vlc(34)) & "','" & Val(vlc(35)) & "','" & Val(vlc(36)) & "','" & Val(vlc(37)) & "','" & Val(vlc(38)) & "','" & Val(vlr(22)) & "','" & Val(vlr(23)) & "','" & Val(vlr(24)) & "','" & Val(vlr(25)) & "','" & Val(vlr(26)) & "','" & Val(vlc(39)) & "','" & Val(vlc(40)) & "')"
            Finally
                System.Threading.Thread.CurrentThread.CurrentCulture = prevCulture
            End Try

            ' Using disposes the command even when ExecuteNonQuery throws.
            Using cmd As New MySqlCommand(sql, conn, tran)
                ' Only tTipo is bound as a parameter; rv is sent with whatever type it holds.
                cmd.Parameters.AddWithValue("@tTipo", rv)
                cmd.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            ' Any failure, whether building the statement or running it, sets MsgId and answer and
            ' shows the modal dialog; Throw then rethrows the same exception with its stack, so
            ' the caller still sees the failure after the dialog closes.
            MsgId = "ReconsTot"
            ErrMsgDialog.ShowDialog()
            answer = 97
            Throw
        End Try

    End Sub

End Class
