Imports Newtonsoft.Json
Imports System.Net.Http
Imports System.Management
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports gCursor
Partial Public Class Pagos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Recalculates the whole payment breakdown on the form from the text in its boxes, working
    ''' down from the hour lines to the final amount and then enabling the dependent controls. CtrU
    ''' and valor10 hold control names that decide which part runs: a result box tbR01–tbR09 in CtrU
    ''' skips straight to the deduction totals, and otherwise valor10 picks the hour group to
    ''' recompute before everything below it. Intermediate amounts pass through the shared field b,
    ''' which is set before each SetCurrencyAmounts call and read back after each
    ''' CalculatePercentage call, so the order of assignments to b matters. Each total box is
    ''' blanked first and filled only when its amount is positive.
    ''' </summary>
    Private Sub SetSum()

        ' FlagStart stays True while every Text assignment below runs and is reset only on the
        ' last line, so an exception partway through leaves it True.
        FlagStart = True
        ' The amounts pass through the text field b with '.' as the decimal separator whatever the
        ' user's culture, so SetCurrencyAmounts and Val read back the cents.
        Dim culturaAnterior As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.InvariantCulture
        ' Editing a deduction result directly leaves the hour lines and gross totals as they are
        ' and re-sums only from the deduction totals downward.
        If CtrU = "tbR01" Or CtrU = "tbR02" Or CtrU = "tbR03" Or CtrU = "tbR04" Or CtrU = "tbR05" Or CtrU = "tbR06" Or CtrU = "tbR07" Or CtrU = "tbR08" Or CtrU = "tbR09" Then
            GoTo Uno

        Else
            ' Only the hour group named by valor10 is recomputed; the other groups keep the totals
            ' already in their boxes, and those totals still feed the sum below.
            Select Case valor10
                Case "tbPHS1", "tbPHS2", "tbHSR1", "tbHSR2"
                    b = 0
                    ' The default rate THSen is copied in only when hours are entered and the rate
                    ' box reads zero, so a rate the user typed is never replaced. For example, 8
                    ' hours with an empty rate and a THSen of 15 gives a rate of 15 and a b of
                    ' 120.
                    If Val(THSen) > 0 And Val(tbPHS1.Text) > 0 And Val(tbHSR1.Text) = 0 Then tbHSR1.Text = THSen
                    If Val(tbPHS1.Text) > 0 And Val(tbHSR1.Text) > 0 Then
                        b = (Val(tbPHS1.Text) * Val(tbHSR1.Text))
                    End If
                    tbTHS1.Text = ""
                    If Val(b) > 0 Then tbTHS1.Text = SetCurrencyAmounts()
                    ' When no positive total results, the rate box is also emptied, so a default
                    ' rate does not linger after the hours are removed.
                    If tbTHS1.Text = "" Then tbHSR1.Text = ""
                    b = 0
                    If Val(THSen) > 0 And Val(tbPHS2.Text) > 0 And Val(tbHSR2.Text) = 0 Then tbHSR2.Text = THSen
                    If Val(tbPHS2.Text) > 0 And Val(tbHSR2.Text) > 0 Then
                        b = (Val(tbPHS2.Text) * Val(tbHSR2.Text))
                    End If
                    tbTHS2.Text = ""
                    If Val(b) > 0 Then tbTHS2.Text = SetCurrencyAmounts()
                    If tbTHS2.Text = "" Then tbHSR2.Text = ""
                Case "tbPHD1", "tbPHD2", "tbHDR1", "tbHDR2"
                    b = 0
                    If Val(THDob) > 0 And Val(tbPHD1.Text) > 0 And Val(tbHDR1.Text) = 0 Then tbHDR1.Text = THDob
                    If Val(tbPHD1.Text) > 0 And Val(tbHDR1.Text) > 0 Then
                        b = (Val(tbPHD1.Text) * Val(tbHDR1.Text))
                    End If
                    tbTHD1.Text = ""
                    If Val(b) > 0 Then tbTHD1.Text = SetCurrencyAmounts()
                    If tbTHD1.Text = "" Then tbHDR1.Text = ""
                    b = 0
                    If Val(THDob) > 0 And Val(tbPHD2.Text) > 0 And Val(tbHDR2.Text) = 0 Then tbHDR2.Text = THDob
                    If Val(tbPHD2.Text) > 0 And Val(tbHDR2.Text) > 0 Then
                        b = (Val(tbPHD2.Text) * Val(tbHDR2.Text))
                    End If
                    tbTHD2.Text = ""
                    If Val(b) > 0 Then tbTHD2.Text = SetCurrencyAmounts()
                    If tbTHD2.Text = "" Then tbHDR2.Text = ""
                Case "tbPHM1", "tbPHM2", "tbHMR1", "tbHMR2"
                    b = 0
                    If Val(THMed) > 0 And Val(tbPHM1.Text) > 0 And Val(tbHMR1.Text) = 0 Then tbHMR1.Text = THMed
                    If Val(tbPHM1.Text) > 0 And Val(tbHMR1.Text) > 0 Then
                        b = (Val(tbPHM1.Text) * Val(tbHMR1.Text))
                    End If
                    tbTHM1.Text = ""
                    If b > 0 Then tbTHM1.Text = SetCurrencyAmounts()
                    ' In this group the rate is cleared only when the hours box is empty, so a
                    ' rate stays beside hours that still hold text such as 0.
                    If tbPHM1.Text = "" Then tbHMR1.Text = ""
                    b = 0
                    If Val(THMed) > 0 And Val(tbPHM2.Text) > 0 And Val(tbHMR2.Text) = 0 Then tbHMR2.Text = THMed
                    If Val(tbPHM2.Text) > 0 And Val(tbHMR2.Text) > 0 Then
                        b = (Val(tbPHM2.Text) * Val(tbHMR2.Text))
                    End If
                    tbTHM2.Text = ""
                    If b > 0 Then tbTHM2.Text = SetCurrencyAmounts()
                    If tbPHM2.Text = "" Then tbHMR2.Text = ""
            End Select
            ' Sums all six hour totals across the three groups. With no hours, the box shows
            ' FormatNumber(0) instead of staying blank as the other totals do.
            valcal = (Val(tbTHS1.Text) + Val(tbTHS2.Text) + Val(tbTHD1.Text) + Val(tbTHD2.Text) + Val(tbTHM1.Text) + Val(tbTHM2.Text))
            tbTotHora.Text = FormatNumber(valcal)
            If valcal > 0 Then
                b = valcal
                tbTotHora.Text = SetCurrencyAmounts()
            End If

            ' Adds the first fixed amount, tb01, to the hour total to form the subtotal tbTSp.
            valcal = (Val(tb01.Text) + Val(tbTotHora.Text))
            b = valcal
            tbTSp.Text = ""
            If b > 0 Then tbTSp.Text = SetCurrencyAmounts()

            ' Gross payment is the subtotal plus the amounts in tb02–tb09, so those amounts count
            ' as earnings here and also feed the deduction results below.
            valcal = (Val(tbTSp.Text) + Val(tb02.Text) + Val(tb03.Text) + Val(tb04.Text) + Val(tb05.Text) + Val(tb06.Text))
            valcal += Val(tb07.Text) + Val(tb08.Text) + Val(tb09.Text)
            b = valcal
            tbTPagos.Text = ""
            If b > 0 Then tbTPagos.Text = SetCurrencyAmounts()

            ' These run after tbTPagos holds the gross figure and before any percentage row, with
            ' Max taking MaxO between the two calls.
            CalMax()
            Max = MaxO
            CalculatePercent()

            ' A percentage row counts only when its box is visible and holds a positive value; c
            ' carries the matching combo selection into CalculatePercentage, and the row's result
            ' is whatever b holds when the call returns.
            If tbP02.Visible = True And Val(tbP02.Text) > 0 Then
                c = cbo01.SelectedItem
                CalculatePercentage()
                tbR02.Text = b
            End If
            If tbP03.Visible = True And Val(tbP03.Text) > 0 Then
                c = cbo02.SelectedItem
                CalculatePercentage()
                tbR03.Text = b
            End If
            If tbP04.Visible = True And Val(tbP04.Text) > 0 Then
                c = cbo03.SelectedItem
                CalculatePercentage()
                tbR04.Text = b
            End If
            If tbP05.Visible = True And Val(tbP05.Text) > 0 Then
                c = cbo04.SelectedItem
                CalculatePercentage()
                tbR05.Text = b
            End If
            If tbP06.Visible = True And Val(tbP06.Text) > 0 Then
                c = cbo05.SelectedItem
                CalculatePercentage()
                tbR06.Text = b
            End If
            If tbP07.Visible = True And Val(tbP07.Text) > 0 Then
                c = cbo06.SelectedItem
                CalculatePercentage()
                tbR07.Text = b
            End If
            If tbP08.Visible = True And Val(tbP08.Text) > 0 Then
                c = cbo07.SelectedItem
                CalculatePercentage()
                tbR08.Text = b
            End If
            If tbP09.Visible = True And Val(tbP09.Text) > 0 Then
                c = cbo08.SelectedItem
                CalculatePercentage()
                tbR09.Text = b
            End If
            ' A positive fixed amount runs CalculatePercentage again with TotV1 preloaded; because
            ' this block follows the percentage block, a positive TotV1 overwrites any result the
            ' same row got from its percentage, formatted to two decimals.
            If Val(tb02.Text) > 0 Then
                c = cbo01.SelectedItem
                TotV1 = Val(tb02.Text)
                CalculatePercentage()
                If TotV1 > 0 Then tbR02.Text = FormatNumber(TotV1, 2, , , TriState.False)
            End If
            If Val(tb03.Text) > 0 Then
                c = cbo02.SelectedItem
                TotV1 = Val(tb03.Text)
                CalculatePercentage()
                If TotV1 > 0 Then tbR03.Text = FormatNumber(TotV1, 2, , , TriState.False)
            End If
            If Val(tb04.Text) > 0 Then
                c = cbo03.SelectedItem
                TotV1 = Val(tb04.Text)
                CalculatePercentage()
                If TotV1 > 0 Then tbR04.Text = FormatNumber(TotV1, 2, , , TriState.False)
            End If
            If Val(tb05.Text) > 0 Then
                c = cbo04.SelectedItem
                TotV1 = Val(tb05.Text)
                CalculatePercentage()
                If TotV1 > 0 Then tbR05.Text = FormatNumber(TotV1, 2, , , TriState.False)
            End If
            If Val(tb06.Text) > 0 Then
                c = cbo05.SelectedItem
                TotV1 = Val(tb06.Text)
                CalculatePercentage()
                If TotV1 > 0 Then tbR06.Text = FormatNumber(TotV1, 2, , , TriState.False)
            End If
            If Val(tb07.Text) > 0 Then
                c = cbo06.SelectedItem
                TotV1 = Val(tb07.Text)
                CalculatePercentage()
                If TotV1 > 0 Then tbR07.Text = FormatNumber(TotV1, 2, , , TriState.False)
            End If
            If Val(tb08.Text) > 0 Then
                c = cbo07.SelectedItem
                TotV1 = Val(tb08.Text)
                CalculatePercentage()
                If TotV1 > 0 Then tbR08.Text = FormatNumber(TotV1, 2, , , TriState.False)
            End If
            If Val(tb09.Text) > 0 Then
                c = cbo08.SelectedItem
                TotV1 = Val(tb09.Text)
                CalculatePercentage()
                If TotV1 > 0 Then tbR09.Text = FormatNumber(TotV1, 2, , , TriState.False)
            End If

            ' When valor10 names a row's amount box or result box and that amount is zero, the
            ' row's result is blanked; rows not named keep their result even if their amount is
            ' zero.
            If valor10 = "tb01" And Val(tb01.Text) = 0 Then tbR01.Text = ""
            If valor10 = "tb02" And Val(tb02.Text) = 0 Then tbR02.Text = ""
            If valor10 = "tb03" And Val(tb03.Text) = 0 Then tbR03.Text = ""
            If valor10 = "tb04" And Val(tb04.Text) = 0 Then tbR04.Text = ""
            If valor10 = "tb05" And Val(tb05.Text) = 0 Then tbR05.Text = ""
            If valor10 = "tb06" And Val(tb06.Text) = 0 Then tbR06.Text = ""
            If valor10 = "tb07" And Val(tb07.Text) = 0 Then tbR07.Text = ""
            If valor10 = "tb08" And Val(tb08.Text) = 0 Then tbR08.Text = ""
            If valor10 = "tb09" And Val(tb09.Text) = 0 Then tbR09.Text = ""
            If valor10 = "tbR01" And Val(tb01.Text) = 0 Then tbR01.Text = ""
            If valor10 = "tbR02" And Val(tb02.Text) = 0 Then tbR02.Text = ""
            If valor10 = "tbR03" And Val(tb03.Text) = 0 Then tbR03.Text = ""
            If valor10 = "tbR04" And Val(tb04.Text) = 0 Then tbR04.Text = ""
            If valor10 = "tbR05" And Val(tb05.Text) = 0 Then tbR05.Text = ""
            If valor10 = "tbR06" And Val(tb06.Text) = 0 Then tbR06.Text = ""
            If valor10 = "tbR07" And Val(tb07.Text) = 0 Then tbR07.Text = ""
            If valor10 = "tbR08" And Val(tb08.Text) = 0 Then tbR08.Text = ""
            If valor10 = "tbR09" And Val(tb09.Text) = 0 Then tbR09.Text = ""
        End If
Uno:
        ' The direct-edit path joins here, so the deduction total is always taken from the result
        ' boxes as they currently read.
        valcal = (Val(tbR01.Text) + Val(tbR02.Text) + Val(tbR03.Text) + Val(tbR04.Text) + Val(tbR05.Text) + Val(tbR06.Text))
        valcal += Val(tbR07.Text) + Val(tbR08.Text) + Val(tbR09.Text)
        b = valcal
        tbDesc7.Text = ""
        If b > 0 Then tbDesc7.Text = SetCurrencyAmounts()

        ' Net pay is gross minus all percentage deductions; a zero or negative difference leaves
        ' the box blank, which counts as zero further down.
        b = (Val(tbTPagos.Text) - Val(tbDesc7.Text))
        tbTotPagNeto.Text = ""
        If b > 0 Then tbTotPagNeto.Text = SetCurrencyAmounts()
        'Suministros 
        b = (Val(tbPA1.Text) + Val(tbPA2.Text) + Val(tbPA3.Text) + Val(tbPA4.Text))
        ' The supplies amounts tbPA1–tbPA4 are summed into their own total, which is added on top
        ' of net pay rather than deducted.
        tbTotPA.Text = ""
        If b > 0 Then tbTotPA.Text = SetCurrencyAmounts()

        ' b keeps net pay plus supplies even when that sum is not positive, and the
        ' fixed-deduction steps below use it as a running balance.
        b = (Val(tbTotPagNeto.Text) + Val(tbTotPA.Text))
        tbPNMasAdic.Text = ""
        If b > 0 Then tbPNMasAdic.Text = SetCurrencyAmounts()
        'Deducciones Fijas
        If Val(CDF(1)) > 0 And Val(CDF(1)) < Val(b) And tbDF1.Text = "" Then
            tbDF1.Text = CDF(1)
            tbDFDes1.Text = CoDF(1)
        End If
        ' The clearing test for slot n compares CDF(n) alone with the balance already reduced by
        ' the earlier slots. For example, a balance of 1000 with CDF values of 300, 400 and 200
        ' keeps slot 1 (balance 700), slot 2 (balance 300) and slot 3 (balance 100).
        If Val(b) = 0 Or Val(CDF(1)) > Val(b) Then
            tbDF1.Text = ""
            tbDFDes1.Text = ""
        End If
        ' Whatever slot 1 ends up holding, including a value the user typed, is what reduces the
        ' balance for slot 2.
        b = (b - Val(tbDF1.Text))
        If Val(CDF(2)) > 0 And Val(CDF(2)) < Val(b) And tbDF2.Text = "" Then
            tbDF2.Text = CDF(2)
            tbDFDes2.Text = CoDF(2)
        End If
        If Val(b) = 0 Or Val(CDF(2)) > Val(b) Then
            tbDF2.Text = ""
            tbDFDes2.Text = ""
        End If
        b = (b - Val(tbDF2.Text))
        If Val(CDF(3)) > 0 And Val(CDF(3)) < Val(b) And tbDF3.Text = "" Then
            tbDF3.Text = CDF(3)
            tbDFDes3.Text = CoDF(3)
        End If
        If Val(b) = 0 Or Val(CDF(3)) > Val(b) Then
            tbDF3.Text = ""
            tbDFDes3.Text = ""
        End If
        b = (b - Val(tbDF3.Text))
        If Val(CDF(4)) > 0 And Val(CDF(4)) < Val(b) And tbDF4.Text = "" Then
            tbDF4.Text = CDF(4)
            tbDFDes4.Text = CoDF(4)
        End If
        If Val(b) = 0 Or Val(CDF(4)) > Val(b) Then
            tbDF4.Text = ""
            tbDFDes4.Text = ""
        End If
        ' The fixed-deduction total is read back from the four boxes rather than from CDF, so
        ' cleared or edited slots are reflected in it.
        b = (Val(tbDF1.Text) + Val(tbDF2.Text) + Val(tbDF3.Text) + Val(tbDF4.Text))
        tbTotDedFija.Text = ""
        If b > 0 Then tbTotDedFija.Text = SetCurrencyAmounts()

        ' Final payment is net pay plus supplies minus fixed deductions.
        b = (Val(tbPNMasAdic.Text) - Val(tbTotDedFija.Text))
        tbTotPagoFinal.Text = ""
        If b > 0 Then tbTotPagoFinal.Text = SetCurrencyAmounts()
        ' ub7 is disabled only when the final figure is exactly zero; a negative result leaves the
        ' box blank but ub7 enabled.
        If b = 0 Then
            ub7.Enabled = False
        Else
            ub7.Enabled = True
        End If
        ' b is zeroed so no leftover amount stays in the shared field after the recalculation.
        b = 0
        ' A supplies row with a nonzero amount enables its button and description and takes its
        ' account from FilesDef.Compdata; a zero amount disables both and clears the description
        ' and the account.
        If Val(tbPA1.Text) = 0 Then
            ub19.Enabled = False
            tbPADes1.Enabled = False
            tbPADes1.Text = ""
            tbCtaPA1.Text = ""
        Else
            tbPADes1.Enabled = True
            ub19.Enabled = True
            tbCtaPA1.Text = FilesDef.Compdata.CtaQbw1
        End If

        If Val(tbPA2.Text) = 0 Then
            ub20.Enabled = False
            tbPADes2.Enabled = False
            tbPADes2.Text = ""
            tbCtaPA2.Text = ""
        Else
            tbPADes2.Enabled = True
            ub20.Enabled = True
            tbCtaPA2.Text = FilesDef.Compdata.CtaQbw2
        End If
        If Val(tbPA3.Text) = 0 Then
            ub21.Enabled = False
            tbPADes3.Enabled = False
            tbPADes3.Text = ""
            tbCtaPA3.Text = ""
        Else
            tbPADes3.Enabled = True
            ub21.Enabled = True
            tbCtaPA3.Text = FilesDef.Compdata.CtaQbw3
        End If
        If Val(tbPA4.Text) = 0 Then
            ub22.Enabled = False
            tbPADes4.Enabled = False
            tbPADes4.Text = ""
            tbCtaPA4.Text = ""
        Else
            tbPADes4.Enabled = True
            ub22.Enabled = True
            tbCtaPA4.Text = FilesDef.Compdata.CtaQbw4
        End If
        ' A fixed-deduction description is editable only while its amount is nonzero, and it is
        ' wiped when the amount is zero.
        If Val(tbDF1.Text) = 0 Then
            tbDFDes1.Enabled = False
            tbDFDes1.Text = ""
        Else
            tbDFDes1.Enabled = True
        End If
        If Val(tbDF2.Text) = 0 Then
            tbDFDes2.Enabled = False
            tbDFDes2.Text = ""
        Else
            tbDFDes2.Enabled = True
        End If
        If Val(tbDF3.Text) = 0 Then
            tbDFDes3.Enabled = False
            tbDFDes3.Text = ""
        Else
            tbDFDes3.Enabled = True
        End If
        If Val(tbDF4.Text) = 0 Then
            tbDFDes4.Enabled = False
            tbDFDes4.Text = ""
        Else
            tbDFDes4.Enabled = True
        End If
        ' The flag is lowered only here, after every control on the form reflects the new totals.
        FlagStart = False
        Threading.Thread.CurrentThread.CurrentCulture = culturaAnterior
    End Sub
End Class
