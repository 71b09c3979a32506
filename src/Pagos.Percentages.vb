Partial Public Class Pagos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only these exact strings in Variables.c select a rate; any other text, including a different
    ''' spelling, sets TotV1 to zero.
    ''' </summary>
    Private Sub CalculatePercentage()

        If Variables.c = "Dividendos Sujetos al 15%" Then

            Calculate10o15Porc()
        ElseIf Variables.c = "Dividendos Suj Tasa Pref Esp(480.6B)" Then
            CalculateEsp()
        ElseIf Variables.c = "Dividendos Suj Tasa Pref Esp(480.6C)" Then
            CalculateEsp()
        ElseIf Variables.c = "Regalías Ley 135" Then
            CalculateEsp()
        Else
            Variables.TotV1 = 0
        End If
    End Sub
    Private Sub Calculate10o15Porc()
        ' A zero base means nothing to withhold, so the date check is skipped.
        If Variables.valcal = 0 Then
            Variables.TotV1 = 0
            Exit Sub
        End If
        Dim v As String
        v = tbFechaP.Text
        ' Month 1 to 6 gets 10 percent and month 7 or later gets 15 percent, both only from 2014
        ' on. For an earlier year neither branch runs, and TotV1 keeps whatever value it already
        ' had. The rate multiplies TotV1 itself, not valcal.
        If Val(Mid(v, 1, 2)) <= 6 And Val(Mid(v, 7, 4)) >= 2014 Then
            Variables.TotV1 = Val(Variables.TotV1) * 0.1
        End If
        If Val(Mid(v, 1, 2)) > 6 And Val(Mid(v, 7, 4)) >= 2014 Then
            Variables.TotV1 = Val(Variables.TotV1) * 0.15
        End If
    End Sub
    Private Sub CalculateEsp()
        If Variables.valcal = 0 Then
            Variables.TotV1 = 0
        Else
            ' Each visible box overwrites valcal14, so the last visible one from tbP02 to tbP09
            ' supplies the rate. If none is visible, valcal14 keeps its earlier value.
            If tbP02.Visible = True Then
                Variables.valcal14 = Val(tbP02.Text)

            End If
            If tbP03.Visible = True Then
                Variables.valcal14 = Val(tbP03.Text)

            End If
            If tbP04.Visible = True Then
                Variables.valcal14 = Val(tbP04.Text)

            End If
            If tbP05.Visible = True Then
                Variables.valcal14 = Val(tbP05.Text)

            End If
            If tbP06.Visible = True Then
                Variables.valcal14 = Val(tbP06.Text)

            End If
            If tbP07.Visible = True Then
                Variables.valcal14 = Val(tbP07.Text)

            End If
            If tbP08.Visible = True Then
                Variables.valcal14 = Val(tbP08.Text)

            End If
            If tbP09.Visible = True Then
                Variables.valcal14 = Val(tbP09.Text)

            End If
            ' valcal14 is a percentage applied to the line's amount preloaded in TotV1, so a line of
            ' 2000 with 12.5 in the box gives 2000 * 12.5 / 100 = 250.
            Variables.TotV1 = Val(Variables.TotV1) * Variables.valcal14 / 100
        End If
    End Sub
    Private Sub Calculate5Percent()
        If Variables.valcal = 0 Then
            Variables.TotV1 = 0
        Else
            Variables.TotV1 = Val(Variables.valcal) * 0.05
        End If
    End Sub
    Private Sub Calculate10Percent()
        If Variables.valcal = 0 Then
            Variables.TotV1 = 0
        Else
            Variables.TotV1 = Val(Variables.valcal) * 0.1
        End If
    End Sub
    Private Sub Calculate15Percent()
        If Variables.valcal = 0 Then
            Variables.TotV1 = 0
        Else
            Variables.TotV1 = Val(Variables.valcal) * 0.15
        End If
    End Sub
    ''' <summary>
    ''' Processes lines in a fixed order because each line's taxable part depends on how much
    ''' earlier lines already added to Max.
    ''' </summary>
    Private Sub CalculatePercent()
        If Exen = True Then Exit Sub
        If Variables.valcal = 0 Then
            ' With no base amount, no line is processed and Max is left unchanged.
            Variables.b = ""
        Else
            ' An empty or zero rate box is replaced with a default chosen by the payment year:
            ' 10.00 from 2019 on, 07.00 before. A nonzero rate typed by the user is kept.
            If Val(tbPorcRet.Text) = 0 Then
                If Mid(tbFechaP.Text, 7, 4) >= 2019 Then
                    tbPorcRet.Text = "10.00"
                Else
                    tbPorcRet.Text = "07.00"
                End If
            End If

            Variables.valCal2 = 0
            ' Rate read once and used for every line in this pass.
            Dim y1 As Decimal = Val(tbPorcRet.Text)
            Variables.b = Val(tbTSp.Text)
            ' A zero amount skips the line entirely, without touching Max or its tbR box.
            If Variables.b = 0 Then
            Else

                If Variables.b > 0 Then
                    ' Cleared first so a line that stays under the limit shows no stale
                    ' withholding.
                    tbR01.Text = ""
                    ' Once the running total is already above the limit, the whole amount is
                    ' taxed. Otherwise only the part that pushes the total past the limit is
                    ' taxed. With limit 1000, Max 800, amount 500 and rate 10: taxable part is
                    ' 1300 - 1000 = 300, withholding 30.00, and Max becomes 1300.
                    If Max > Val(FilesDef.UC(8)) Then
                        Variables.valCal8 = (Variables.b) * y1 / 100
                        tbR01.Text = FormatNumber(Variables.valCal8, 2, , , TriState.False)
                        ' Max grows by the full amount, not just the taxed part, so the next line
                        ' is compared against the true cumulative total.
                        Max += Variables.b
                    Else
                        If Max + Variables.b > Val(FilesDef.UC(8)) Then
                            Variables.valCal2 = Val(Max + Variables.b) - Val(FilesDef.UC(8))
                            Variables.valCal8 = Val(Variables.valCal2) * y1 / 100
                            tbR01.Text = FormatNumber(Variables.valCal8, 2, , , TriState.False)
                        End If
                        ' Even when nothing is withheld, the amount still counts toward reaching
                        ' the limit.
                        Max += Variables.b
                    End If
                End If
            End If
            Variables.b = Val(tb02.Text)
            If Variables.b = 0 Then
            Else
                If Variables.b > 0 Then
                    ' ib tells VerifySiLlevaRetencion which line to check; a result of valz = -1
                    ' means the line is skipped.
                    Variables.ib = 2
                    VerifySiLlevaRetencion()
                    ' A skipped line jumps past its own block, so it adds nothing to Max and
                    ' leaves tbR02 untouched.
                    If Variables.valz = -1 Then GoTo L2
                End If
                tbR02.Text = ""
                ' Same threshold rule as the first line. Continuing the example, a 200 amount with
                ' Max at 1300 is taxed in full, giving 20.00.
                If Max > Val(FilesDef.UC(8)) Then
                    Variables.valCal8 = (Variables.b) * y1 / 100
                    tbR02.Text = FormatNumber(Variables.valCal8, 2, , , TriState.False)
                    Max += Variables.b
                Else
                    If Max + Variables.b > Val(FilesDef.UC(8)) Then
                        Variables.valCal2 = Val(Max + Variables.b) - Val(FilesDef.UC(8))
                        Variables.valCal8 = Val(Variables.valCal2) * y1 / 100
                        tbR02.Text = FormatNumber(Variables.valCal8, 2, , , TriState.False)
                    End If
                    Max += Variables.b
                End If
            End If
L2:
            Variables.b = Val(tb03.Text)
            ' Only positive amounts go through VerifySiLlevaRetencion; a negative amount goes
            ' straight to the threshold logic and lowers Max.
            If Variables.b = 0 Then
            Else
                If Variables.b > 0 Then
                    Variables.ib = 3
                    VerifySiLlevaRetencion()
                    If Variables.valz = -1 Then GoTo L3
                End If
                tbR03.Text = ""
                If Max > Val(FilesDef.UC(8)) Then
                    Variables.valCal8 = (Variables.b) * y1 / 100
                    tbR03.Text = FormatNumber(Variables.valCal8, 2, , , TriState.False)
                    Max += Variables.b
                Else
                    If Max + Variables.b > Val(FilesDef.UC(8)) Then
                        Variables.valCal2 = Val(Max + Variables.b) - Val(FilesDef.UC(8))
                        Variables.valCal8 = Val(Variables.valCal2) * y1 / 100
                        tbR03.Text = FormatNumber(Variables.valCal8, 2, , , TriState.False)
                    End If
                    Max += Variables.b
                End If
            End If
L3:
            Variables.b = Val(tb04.Text)
            If Variables.b = 0 Then
            Else
                If Variables.b > 0 Then
                    Variables.ib = 4
                    VerifySiLlevaRetencion()
                    If Variables.valz = -1 Then GoTo L4
                End If
                tbR04.Text = ""
                If Max > Val(FilesDef.UC(8)) Then
                    Variables.valCal8 = (Variables.b) * y1 / 100
                    tbR04.Text = FormatNumber(Variables.valCal8, 2, , , TriState.False)
                    Max += Variables.b
                Else
                    If Max + Variables.b > Val(FilesDef.UC(8)) Then
                        Variables.valCal2 = Val(Max + Variables.b) - Val(FilesDef.UC(8))
                        Variables.valCal8 = Val(Variables.valCal2) * y1 / 100
                        tbR04.Text = FormatNumber(Variables.valCal8, 2, , , TriState.False)
                    End If
                    Max += Variables.b
                End If
            End If
' If Max equals the limit exactly, the first test fails but the second gives a taxable part equal
' to the whole amount, so the result matches the above-limit case.
L4:
            Variables.b = Val(tb05.Text)
            If Variables.b = 0 Then
            Else
                If Variables.b > 0 Then
                    Variables.ib = 5
                    VerifySiLlevaRetencion()
                    If Variables.valz = -1 Then GoTo L5
                End If
                tbR05.Text = ""
                If Max > Val(FilesDef.UC(8)) Then
                    Variables.valCal8 = (Variables.b) * y1 / 100
                    tbR05.Text = FormatNumber(Variables.valCal8, 2, , , TriState.False)
                    Max += Variables.b
                Else
                    If Max + Variables.b > Val(FilesDef.UC(8)) Then
                        Variables.valCal2 = Val(Max + Variables.b) - Val(FilesDef.UC(8))
                        Variables.valCal8 = Val(Variables.valCal2) * y1 / 100
                        tbR05.Text = FormatNumber(Variables.valCal8, 2, , , TriState.False)
                    End If
                    Max += Variables.b
                End If
            End If
L5:
            Variables.b = Val(tb06.Text)
            If Variables.b = 0 Then
            Else
                If Variables.b > 0 Then
                    Variables.ib = 6
                    VerifySiLlevaRetencion()
                    If Variables.valz = -1 Then GoTo L6
                End If
                tbR06.Text = ""
                If Max > Val(FilesDef.UC(8)) Then
                    Variables.valCal8 = (Variables.b) * y1 / 100
                    tbR06.Text = FormatNumber(Variables.valCal8, 2, , , TriState.False)
                    Max += Variables.b
                Else
                    If Max + Variables.b > Val(FilesDef.UC(8)) Then
                        Variables.valCal2 = Val(Max + Variables.b) - Val(FilesDef.UC(8))
                        Variables.valCal8 = Val(Variables.valCal2) * y1 / 100
                        tbR06.Text = FormatNumber(Variables.valCal8, 2, , , TriState.False)
                    End If
                    Max += Variables.b
                End If
            End If
L6:
            Variables.b = Val(tb07.Text)
            If Variables.b = 0 Then
            Else
                If Variables.b > 0 Then
                    Variables.ib = 7
                    VerifySiLlevaRetencion()
                    If Variables.valz = -1 Then GoTo L7
                End If
                tbR07.Text = ""
                If Max > Val(FilesDef.UC(8)) Then
                    Variables.valCal8 = (Variables.b) * y1 / 100
                    tbR07.Text = FormatNumber(Variables.valCal8, 2, , , TriState.False)
                    Max += Variables.b
                Else
                    If Max + Variables.b > Val(FilesDef.UC(8)) Then
                        Variables.valCal2 = Val(Max + Variables.b) - Val(FilesDef.UC(8))
                        Variables.valCal8 = Val(Variables.valCal2) * y1 / 100
                        tbR07.Text = FormatNumber(Variables.valCal8, 2, , , TriState.False)
                    End If
                    Max += Variables.b
                End If
            End If
L7:
            Variables.b = Val(tb08.Text)
            If Variables.b = 0 Then
            Else
                If Variables.b > 0 Then
                    Variables.ib = 8
                    VerifySiLlevaRetencion()
                    If Variables.valz = -1 Then GoTo L8
                End If
                tbR08.Text = ""
                If Max > Val(FilesDef.UC(8)) Then
                    Variables.valCal8 = (Variables.b) * y1 / 100
                    tbR08.Text = FormatNumber(Variables.valCal8, 2, , , TriState.False)
                    Max += Variables.b
                Else
                    If Max + Variables.b > Val(FilesDef.UC(8)) Then
                        Variables.valCal2 = Val(Max + Variables.b) - Val(FilesDef.UC(8))
                        Variables.valCal8 = Val(Variables.valCal2) * y1 / 100
                        tbR08.Text = FormatNumber(Variables.valCal8, 2, , , TriState.False)
                    End If
                    Max += Variables.b
                End If
            End If
' Last line; since nothing follows, a skip here is done by leaving the method.
L8:
            Variables.b = Val(tb09.Text)
            If Variables.b = 0 Then
            Else
                If Variables.b > 0 Then
                    Variables.ib = 9
                    VerifySiLlevaRetencion()
                    If Variables.valz = -1 Then Exit Sub
                End If
                tbR09.Text = ""
                If Max > Val(FilesDef.UC(8)) Then
                    Variables.valCal8 = (Variables.b) * y1 / 100
                    tbR09.Text = FormatNumber(Variables.valCal8, 2, , , TriState.False)
                    Max += Variables.b
                Else
                    If Max + Variables.b > Val(FilesDef.UC(8)) Then
                        Variables.valCal2 = Val(Max + Variables.b) - Val(FilesDef.UC(8))
                        Variables.valCal8 = Val(Variables.valCal2) * y1 / 100
                        tbR09.Text = FormatNumber(Variables.valCal8, 2, , , TriState.False)
                    End If
                    ' After the ninth line, Max holds the total of all processed amounts and
                    ' carries into the next call.
                    Max += Variables.b
                End If
            End If
        End If
    End Sub
End Class
