Imports Infragistics.Win
Imports Inf = Infragistics.Win.UltraWinGrid
Partial Public Class Pagos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Unlocks the personal, hours, payment, deduction and check fields and the three cb combos.
    ''' The tbR01 to tbR09 fields are not in this list, so after SetTbEnabledFalse has locked them
    ''' this method leaves them locked.
    ''' </summary>
    Private Sub SetTbEnabledTrue()
        tbNombre.Enabled = True
        tbInicial.Enabled = True
        tbApePat.Enabled = True
        tbApeMat.Enabled = True
        tbPHS1.Enabled = True
        tbPHS2.Enabled = True
        tbPHD1.Enabled = True
        tbPHD2.Enabled = True
        tbPHM1.Enabled = True
        tbPHM2.Enabled = True
        tbHSR1.Enabled = True
        tbHSR2.Enabled = True
        tbHDR1.Enabled = True
        tbHDR2.Enabled = True
        tbHMR1.Enabled = True
        tbHMR2.Enabled = True
        tbTHS1.Enabled = True
        tbTHS2.Enabled = True
        tbTHD1.Enabled = True
        tbTHD2.Enabled = True
        tbTHM1.Enabled = True
        tbTHM2.Enabled = True
        tbTotHora.Enabled = True
        tbTSp.Enabled = True
        tb01.Enabled = True
        tb02.Enabled = True
        tb03.Enabled = True
        tb04.Enabled = True
        tb05.Enabled = True
        tb06.Enabled = True
        tb07.Enabled = True
        tb08.Enabled = True
        tb09.Enabled = True
        tb13.Enabled = True
        tb14.Enabled = True
        tbTPagos.Enabled = True
        tbDesc7.Enabled = True
        tbPA1.Enabled = True
        tbPA2.Enabled = True
        tbPA3.Enabled = True
        tbPA4.Enabled = True
        tbTotPA.Enabled = True
        tbDF1.Enabled = True
        tbDF2.Enabled = True
        tbDF3.Enabled = True
        tbDF4.Enabled = True
        tbTotDedFija.Enabled = True
        tbDFDes1.Enabled = True
        tbDFDes2.Enabled = True
        tbDFDes3.Enabled = True
        tbDFDes4.Enabled = True
        tbCom.Enabled = True
        tbCkNum.Enabled = True
        mbFecImp.Enabled = True
        tbGR1.Enabled = True
        tbGR2.Enabled = True
        tbTotPagNeto.Enabled = True
        tbPorcRet.Enabled = True
        cb1.Enabled = True
        cb2.Enabled = True
        cb3.Enabled = True
    End Sub
    ''' <summary>
    ''' Locks every entry field that SetTbEnabledTrue unlocks, and also tbR01 to tbR09.
    ''' </summary>
    Private Sub SetTbEnabledFalse()
        tbNombre.Enabled = False
        tbInicial.Enabled = False
        tbApePat.Enabled = False
        tbApeMat.Enabled = False
        tbPHS1.Enabled = False
        tbPHS2.Enabled = False
        tbPHD1.Enabled = False
        tbPHD2.Enabled = False
        tbPHM1.Enabled = False
        tbPHM2.Enabled = False
        tbHSR1.Enabled = False
        tbHSR2.Enabled = False
        tbHDR1.Enabled = False
        tbHDR2.Enabled = False
        tbHMR1.Enabled = False
        tbHMR2.Enabled = False
        tbTHS1.Enabled = False
        tbTHS2.Enabled = False
        tbTHD1.Enabled = False
        tbTHD2.Enabled = False
        tbTHM1.Enabled = False
        tbTHM2.Enabled = False
        tbTotHora.Enabled = False
        tbTSp.Enabled = False
        tb01.Enabled = False
        tb02.Enabled = False
        tb03.Enabled = False
        tb04.Enabled = False
        tb05.Enabled = False
        tb06.Enabled = False
        tb07.Enabled = False
        tb08.Enabled = False
        tb09.Enabled = False
        tb13.Enabled = False
        tb14.Enabled = False
        tbPorcRet.Enabled = False
        tbTPagos.Enabled = False
        tbDesc7.Enabled = False
        tbPA1.Enabled = False
        tbPA2.Enabled = False
        tbPA3.Enabled = False
        tbPA4.Enabled = False
        tbTotPA.Enabled = False
        tbDF1.Enabled = False
        tbDF2.Enabled = False
        tbDF3.Enabled = False
        tbDF4.Enabled = False
        tbTotDedFija.Enabled = False
        tbDFDes1.Enabled = False
        tbDFDes2.Enabled = False
        tbDFDes3.Enabled = False
        tbDFDes4.Enabled = False
        tbCom.Enabled = False
        tbCkNum.Enabled = False
        mbFecImp.Enabled = False
        tbTotPagNeto.Enabled = False
        tbGR1.Enabled = False
        tbGR2.Enabled = False
        tbR01.Enabled = False
        tbR07.Enabled = False
        tbR02.Enabled = False
        tbR08.Enabled = False
        tbR03.Enabled = False
        tbR09.Enabled = False
        tbR04.Enabled = False
        tbR05.Enabled = False
        tbR06.Enabled = False
        cb1.Enabled = False
        cb2.Enabled = False
        cb3.Enabled = False
    End Sub
    ''' <summary>
    ''' Locks the action buttons ub4 to ub10 and the cbo01 to cbo08 combos. It includes ub7, which
    ''' otherwise changes state only with the net amount.
    ''' </summary>
    Private Sub setDisableButtons()
        ub4.Enabled = False
        ub5.Enabled = False
        ub6.Enabled = False
        ub7.Enabled = False
        ub8.Enabled = False
        ub9.Enabled = False
        ub10.Enabled = False
        cbo01.Enabled = False
        cbo02.Enabled = False
        cbo03.Enabled = False
        cbo04.Enabled = False
        cbo05.Enabled = False
        cbo06.Enabled = False
        cbo07.Enabled = False
        cbo08.Enabled = False
    End Sub
    ''' <summary>
    ''' Unlocks the same buttons and combos as setDisableButtons except ub7. ub7 stays as it was
    ''' until a validation handler checks tbTotPagNeto again.
    ''' </summary>
    Private Sub setEnableButtons()
        ub4.Enabled = True
        ub5.Enabled = True
        ub6.Enabled = True
        ub8.Enabled = True
        ub9.Enabled = True
        ub10.Enabled = True
        cbo01.Enabled = True
        cbo02.Enabled = True
        cbo03.Enabled = True
        cbo04.Enabled = True
        cbo05.Enabled = True
        cbo06.Enabled = True
        cbo07.Enabled = True
        cbo08.Enabled = True
    End Sub
    ''' <summary>
    ''' ub1 to ub3 are switched as a group, apart from the lower action buttons.
    ''' </summary>
    Private Sub SetDisableUpButtons()
        ub1.Enabled = False
        ub2.Enabled = False
        ub3.Enabled = False
    End Sub
    Private Sub SetEnabledUpButtons()
        ub1.Enabled = True
        ub2.Enabled = True
        ub3.Enabled = True
    End Sub
    ''' <summary>
    ''' Measures the height of sz in the list box's font name and size and stores it in lh. It
    ''' returns the same value and does not change the size of any control itself.
    ''' </summary>
    Private Function ResizelbDepList(ByVal sz As String)
        Dim z As Bitmap
        Dim gf As Graphics
        Dim siz As SizeF
        Dim fnt As Font = New Font(lbCodigos.Font.Name, lbCodigos.Font.Size)
        ' A 1x1 bitmap is enough to get a Graphics object for MeasureString, because no drawing is
        ' done.
        z = New Bitmap(1, 1, Imaging.PixelFormat.Format32bppArgb)
        gf = Graphics.FromImage(z)
        siz = gf.MeasureString(sz, fnt)
        ' CInt rounds half to even, so a measured height of 15.5 gives 16 and 14.5 gives 14.
        lh = CInt(siz.Height)
        gf.Dispose()
        z.Dispose()
        fnt.Dispose()
        Return lh
    End Function
    ''' <summary>
    ''' Runs the lookup as the user types. Each key release selects the first list entry whose start
    ''' equals the typed text, and Enter or Tab loads the provider for that entry.
    ''' </summary>
    Private Sub tbCodigo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tbCodigo.KeyUp
        ' Clears any selection on the first entry before the early exits, so the list does not
        ' show a highlight left over from an earlier keystroke.
        If lbCodigos.Items.Count - 1 > -1 Then lbCodigos.SetSelected(0, False)
        ' An empty code box stops here, so cog keeps its last value.
        If tbCodigo.Text = "" Then Exit Sub
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
            ' Commits only when an earlier keystroke found a match. Its entry becomes CodigoEnUso
            ' and is read through ReadContratado. With no match, the selection is cleared and
            ' nothing is loaded.
            If cog <> "" Then CodigoEnUso = cog : ReadContratado() : Exit Sub
            lbCodigos.SelectedIndex = -1
            Exit Sub
        End If
        If lbCodigos.Items.Count - 1 > -1 Then lbCodigos.SetSelected(0, False)
        ' valx is the number of typed characters, used as the length of the prefix to compare.
        valx = Len(tbCodigo.Text)
        If lbCodigos.Items.Count - 1 > -1 Then
            ' Deselects each entry as it goes and stops at the first one whose first valx
            ' characters equal the typed text. For example, with entries A10 and A12 and the text
            ' A1, A10 is selected and stored in cog.
            For i = 0 To lbCodigos.Items.Count - 1
                lbCodigos.SetSelected(i, False)
                c = lbCodigos.Items(i).ToString
                If Mid(c, 1, valx) = tbCodigo.Text Then lbCodigos.SetSelected(i, True) : cog = c : Exit Sub
            Next
            ' No entry starts with the typed text, so cog is cleared and a later Enter does not
            ' load anything.
            cog = ""
        End If
    End Sub
    ''' <summary>
    ''' Filters the code and free-text fields so they accept only spaces, the characters from comma
    ''' through 9 (comma, hyphen, period, slash and the digits) and uppercase A to Z. Lowercase
    ''' letters and all other characters are rejected.
    ''' </summary>
    Private Sub SetChars2(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbCodigo.TextChanged, tbCom.TextChanged, tbCtaQBW1.TextChanged, tbCtaQBW3.TextChanged, tbCtaQBW4.TextChanged, tbCtaQBW2.TextChanged
        If FlagStart Then Exit Sub
        Dim lengthS As Integer
        lengthS = Len(sender.Text)
        If sender.text = "" Then Exit Sub
        For x = 1 To lengthS
            c = Mid(sender.Text, x, 1)
            bba = Microsoft.VisualBasic.Asc(c)
            Select Case bba
                ' These are ASCII codes: 32 is the space, 44 to 57 run from the comma to the digit
                ' 9, and 65 to 90 are the uppercase letters.
                Case 32
                    Continue For
                Case 44 To 57
                    Continue For
                Case 65 To 90
                    Continue For
                Case Else
                    ' A rejected character is removed and the caret put where it was. Setting Text
                    ' raises TextChanged again, so the shorter text is checked by a fresh call.
                    b = sender.text
                    Dim pos As Integer = CInt(x) - 1
                    sender.text = b.Remove(pos, 1)
                    sender.SelectionStart = pos
                    Exit For
            End Select
        Next
        ' ub7 is enabled only when the net amount starts with a positive number. Val("125.50")
        ' gives 125.5 and enables it, while an empty box or "0" gives 0 and disables it.
        If Val(tbTotPagNeto.Text) > 0 Then
            ub7.Enabled = True
        Else
            ub7.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Filters the numeric fields so they contain only digits and periods, then recalculates the
    ''' totals and updates the buttons that depend on them.
    ''' </summary>
    Private Sub SetNumbers(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbPHS1.TextChanged, tbHSR1.TextChanged, tbPHM1.TextChanged, tbPHD1.TextChanged, tbHMR1.TextChanged, tbHDR1.TextChanged, tbPHM2.TextChanged, tbPHD2.TextChanged, tbPHS2.TextChanged, tbHSR2.TextChanged, tbHDR2.TextChanged, tbHMR2.TextChanged, tb01.TextChanged, tb02.TextChanged, tb03.TextChanged, tb04.TextChanged, tb06.TextChanged, tb05.TextChanged, tb07.TextChanged, tb08.TextChanged, tb09.TextChanged, tbPA4.TextChanged, tbPA2.TextChanged, tbPA3.TextChanged, tbPA1.TextChanged, tbDF4.TextChanged, tbDF2.TextChanged, tbDF3.TextChanged, tbDF1.TextChanged, tbCkNum.TextChanged, tbR01.TextChanged, tbR08.TextChanged, tbR04.TextChanged, tbR06.TextChanged, tbR02.TextChanged, tbR07.TextChanged, tbR03.TextChanged, tbR05.TextChanged, tbR09.TextChanged, tbGR2.TextChanged, tbGR1.TextChanged, tb13.TextChanged, tb14.TextChanged, tbP08.TextChanged, tbP04.TextChanged, tbP06.TextChanged, tbP02.TextChanged, tbP07.TextChanged, tbP03.TextChanged, tbP05.TextChanged, tbP09.TextChanged

        If FlagStart Then Exit Sub
        Dim lengthS As Integer
        lengthS = Len(sender.Text)
        ' Empty text passes with no character check and falls through to the recalculation. This
        ' lets a cleared field update the totals.
        If sender.text = "" Then
        ElseIf InStr(sender.text, "..") > 0 Then
            b = sender.text
            Dim pos As Integer = InStr(b, "..")
            sender.text = b.Remove(pos, 1)
            sender.SelectionStart = pos
        Else
            For x = 1 To lengthS
                c = Mid(sender.Text, x, 1)
                bba = Microsoft.VisualBasic.Asc(c)
                Select Case bba
                    ' 46 is the period, and 48 to 57 are the digits 0 to 9.
                    Case 46
                        Continue For
                    Case 48 To 57
                        Continue For
                    Case Else
                        b = sender.text
                        ' The first invalid character is removed and the handler returns without
                        ' recalculating. The TextChanged event that this assignment raises runs
                        ' the check and the totals again on the shorter text.
                        Dim pos As Integer = CInt(x) - 1
                        sender.text = b.Remove(pos, 1)
                        sender.SelectionStart = pos
                        Exit Sub
                End Select
            Next
        End If
        ' Records which field changed, in both valor10 and CtrU, before SetSum recalculates.
        valor10 = sender.name
        CtrU = sender.name
        SetSum()
        ' Checks the net amount after SetSum, so ub7 follows the total that was just computed.
        If Val(tbTotPagNeto.Text) > 0 Then
            ub7.Enabled = True
        Else
            ub7.Enabled = False
        End If
        b = Len(mbFecImp.Text)
        ' Any numeric edit turns ub8 off, and nothing in this handler turns it back on.
        ub8.Enabled = False
    End Sub
    ''' <summary>
    ''' Applies the same digit and period filter to tbPorcRet alone. Unlike SetNumbers, it sets only
    ''' valor10, so CtrU keeps the name of the last field changed through SetNumbers.
    ''' </summary>
    Private Sub SetNumbers2(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbPorcRet.TextChanged
        If FlagStart Then Exit Sub
        Dim lengthS As Integer
        lengthS = Len(sender.Text)
        If sender.text = "" Then
        ElseIf InStr(sender.text, "..") > 0 Then
            b = sender.text
            Dim pos As Integer = InStr(b, "..")
            sender.text = b.Remove(pos, 1)
            sender.SelectionStart = pos
        Else
            For x = 1 To lengthS
                c = Mid(sender.Text, x, 1)
                bba = Microsoft.VisualBasic.Asc(c)
                Select Case bba
                    Case 46
                        Continue For
                    Case 48 To 57
                        Continue For
                    Case Else
                        b = sender.text
                        ' Removes the rejected character and returns. The TextChanged event raised
                        ' by this assignment checks the shorter text again.
                        Dim pos As Integer = CInt(x) - 1
                        sender.text = b.Remove(pos, 1)
                        sender.SelectionStart = pos
                        Exit Sub
                End Select
            Next
        End If
        valor10 = sender.name
        ' SetSum runs after every accepted change to the percentage, so the net amount and ub7
        ' always reflect the latest value.
        SetSum()
        If Val(tbTotPagNeto.Text) > 0 Then
            ub7.Enabled = True
        Else
            ub7.Enabled = False
        End If
        b = Len(mbFecImp.Text)
        ' As in SetNumbers, a change to the percentage always turns ub8 off.
        ub8.Enabled = False
    End Sub
    ''' <summary>
    ''' Backspace in tb01, tb13 or tb14 copies MaxO into Max. Other keys and other fields leave Max
    ''' unchanged.
    ''' </summary>
    Private Sub CheckBackSpace(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tb01.KeyDown, tb13.KeyDown, tb14.KeyDown

        If e.KeyCode = Keys.Back Then Max = MaxO
    End Sub
End Class
