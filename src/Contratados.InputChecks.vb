Imports System.ComponentModel

Partial Public Class Contratados
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Keeps uppercase A to Z and spaces. When any other character is found, it removes that
    ''' character and puts the caret where it was. Lowercase letters count as invalid. Setting Text
    ''' raises TextChanged again, so the handler runs once more on the shorter text. For example,
    ''' typing "AB1" leaves "AB". Nothing is filtered while FlagStart is True.
    ''' </summary>
    Private Sub SetChars3(sender As Object, e As EventArgs) Handles tbNuevoCod.TextChanged, tbCodigo.TextChanged, tbMunP.TextChanged
        If FlagStart = True Then Exit Sub
        Dim t1 As Integer = Len(sender.Text)
        If sender.text = "" Then Exit Sub
        For x = 1 To t1
            c = Mid(sender.text, x, 1)
            ' Spaces skip the range test through the Esp label, which is the only difference from
            ' SetChars4.
            If Asc(c) = 32 Then GoTo Esp
            If Asc(c) < 65 Or Asc(c) > 90 Then
                b = sender.text
                Dim pos As Integer = CInt(x) - 1
                sender.text = b.Remove(pos, 1)
                sender.selectionstart = pos
                sender.SelectionLength = 0
                Exit For
            End If
Esp:
        Next x
    End Sub

    ''' <summary>
    ''' Same trimming as SetChars3, but spaces are also rejected, so only uppercase A to Z can
    ''' remain.
    ''' </summary>
    Private Sub SetChars4(sender As Object, e As EventArgs) Handles tbPaisP.TextChanged
        If FlagStart = True Then Exit Sub
        Dim t1 As Integer = Len(sender.Text)
        If sender.text = "" Then Exit Sub
        For x = 1 To t1
            c = Mid(sender.text, x, 1)
            If Asc(c) < 65 Or Asc(c) > 90 Then
                b = sender.text
                Dim pos As Integer = CInt(x) - 1
                sender.text = b.Remove(pos, 1)
                sender.selectionstart = pos
                sender.SelectionLength = 0
                Exit For
            End If
        Next x
    End Sub

    ''' <summary>
    ''' Only filters when the caret is at the end of the text, so an edit in the middle is not
    ''' checked. On the first non-digit it drops the last character and stops. Setting Text
    ''' re-raises TextChanged, which checks the shorter text again. For example, "12a" becomes "12".
    ''' </summary>
    Private Sub SetNumbers(sender As Object, e As EventArgs) Handles tbTip3.TextChanged, tbTip2.TextChanged, tbCanFij.TextChanged, tbDed4.TextChanged, tbDed2.TextChanged, tbDed3.TextChanged, tbDed1.TextChanged, tbTip1.TextChanged, mTelEmer.TextChanged, mTelFax.TextChanged, mTelVoz.TextChanged, tbAnoServ.TextChanged, mZipP.TextChanged
        If FlagStart = True Then Exit Sub
        Dim t1 As Integer = Len(sender.Text)
        If sender.text = "" Then Exit Sub
        If t1 <> sender.SelectionStart Then Exit Sub
        For x = 1 To t1
            c = Mid(sender.text, x, 1)
            ' For the eight amount boxes the first period ends the scan, so characters after a
            ' decimal point are never checked: "12.5" passes, and so does "12.x".
            If sender.name = "tbTip1" Then If Asc(c) = 46 Then Exit For
            If sender.name = "tbTip2" Then If Asc(c) = 46 Then Exit For
            If sender.name = "tbTip3" Then If Asc(c) = 46 Then Exit For
            If sender.name = "tbCanFij" Then If Asc(c) = 46 Then Exit For
            If sender.name = "tbDed1" Then If Asc(c) = 46 Then Exit For
            If sender.name = "tbDed2" Then If Asc(c) = 46 Then Exit For
            If sender.name = "tbDed3" Then If Asc(c) = 46 Then Exit For
            If sender.name = "tbDed4" Then If Asc(c) = 46 Then Exit For
            If Asc(c) < 48 Or Asc(c) > 57 Then
                b = sender.text
                sender.text = b.Substring(0, t1 - 1)
                sender.selectionstart = sender.MaxLength
                Exit For
            End If
        Next x
    End Sub

    ''' <summary>
    ''' Runs on every key release, so the duplicate test sees partial text: if ProyList holds "ADM",
    ''' typing "ADM" into tbDep clears the box when the M key is released. It tests ActiveControl
    ''' rather than sender.
    ''' </summary>
    Private Sub EnterKey(sender As Object, e As KeyEventArgs) Handles mFecIng.KeyUp, tbTip3.KeyUp, tbTip2.KeyUp, tbCanFij.KeyUp, tbDed4.KeyUp, tbDed2.KeyUp, tbDed3.KeyUp, tbDed1.KeyUp, tbTip1.KeyUp, mNumSS.KeyUp, tbInicial.KeyUp, tbApeMat.KeyUp, tbApePat.KeyUp, mTelEmer.KeyUp, mTelFax.KeyUp, mTelVoz.KeyUp, tbNombre.KeyUp, tbCat.KeyUp, tbDedCom4.KeyUp, tbDedCom2.KeyUp, tbDedCom3.KeyUp, tbDedCom1.KeyUp, tbProy.KeyUp, tbLic.KeyUp, tbDep.KeyUp, tbDirP1.KeyUp, tbEmail.KeyUp, tbRelevo.KeyUp, tbTipoServ.KeyUp, tbDirP2.KeyUp, tbMunP.KeyUp, mZipP.KeyUp, tbPaisP.KeyUp
        ' Each of the three branches ends with Exit Sub, so Enter never moves focus out of tbDep,
        ' tbProy or tbCat.
        If Me.ActiveControl.Name = "tbDep" Then
            For i = 0 To ProyList.Count - 1
                If tbDep.Text = ProyList(i) Then
                    MsgId = "NoMismoDep"
                    ErrMsgDialog.ShowDialog()
                    tbDep.Text = ""
                    Exit Sub
                End If
            Next
            For i = 0 To CatList.Count - 1
                If tbDep.Text = CatList(i) Then
                    MsgId = "NoMismoDep"
                    ErrMsgDialog.ShowDialog()
                    tbDep.Text = ""
                    Exit Sub
                End If
            Next
            Exit Sub
        End If
        If Me.ActiveControl.Name = "tbProy" Then
            For i = 0 To DepList.Count - 1
                If tbProy.Text = DepList(i) Then
                    MsgId = "NoMismoPry"
                    ErrMsgDialog.ShowDialog()
                    tbProy.Text = ""
                    Exit Sub
                End If
            Next
            For i = 0 To CatList.Count - 1
                If tbProy.Text = CatList(i) Then
                    MsgId = "NoMismoPry"
                    ErrMsgDialog.ShowDialog()
                    tbProy.Text = ""
                    Exit Sub
                End If
            Next
            Exit Sub
        End If
        If Me.ActiveControl.Name = "tbCat" Then
            For i = 0 To DepList.Count - 1
                If tbCat.Text = DepList(i) Then
                    MsgId = "NoMismoCat"
                    ErrMsgDialog.ShowDialog()
                    tbCat.Text = ""
                    Exit Sub
                End If
            Next
            For i = 0 To ProyList.Count - 1
                If tbCat.Text = ProyList(i) Then
                    MsgId = "NoMismoCat"
                    ErrMsgDialog.ShowDialog()
                    tbCat.Text = ""
                    Exit Sub
                End If
            Next
            Exit Sub
        End If

        ' Turns Enter into Tab, so focus moves to the next control in tab order.
        If e.KeyCode = Keys.Enter Then SendKeys.Send("{TAB}")
    End Sub

    ''' <summary>
    ''' Runs three gates in order. A zero result from CheckEmployerSocSec clears the box and
    ''' refocuses it. So does cuz = 5 after VerifySSPatronal. A result of 200 accepts the number
    ''' without the duplicate scan. TTr is set before these checks, so a rejected entry still marks
    ''' the record as changed.
    ''' </summary>
    Private Sub CheckValSS(sender As Object, e As EventArgs) Handles mNumSS.Validated
        ' As in PullYearMonth: Mono's Validated after a dialog, with focus still in the box, is skipped.
        If ActiveControl Is mNumSS Then Exit Sub
        If sender.text <> CurValue Then TTr = True ' turn on change record tracking if there is any change
        c = sender.text
        Dim res As Byte = CheckEmployerSocSec(c)
        If res = 0 Then
            sender.Text = ""
            sender.Focus()
            Exit Sub
        End If
        VerifySSPatronal()
        If cuz = 5 Then
            sender.Text = ""
            sender.Focus()
            Exit Sub
        End If
        If res = 200 Then Exit Sub

        For i = 0 To SSContList.Count - 1
            ' An entry is a conflict only if it contains the number, does not contain valor, and
            ' its code (what follows the nine digits) does not contain tbCodigo's text. A conflict
            ' restores the previous value and ends the scan.
            If InStr(SSContList(i), c) > 0 And InStr(SSContList(i), valor) = 0 Then
                b = SSContList(i)
                b = Mid(b, 10)
                If InStr(b, tbCodigo.Text) = 0 Then
                    MsgId = "DuplicateEmpSS"
                    ErrMsgDialog.ShowDialog()
                    sender.Text = CurValue
                    sender.Focus()
                    Exit For
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Accepts exactly 5 characters or 9 and more. For example, "00901" is kept, while "009011"
    ''' through 8 characters, or anything shorter than 5, clears the box. e.Cancel is never set; the
    ''' box is only emptied and refocused.
    ''' </summary>
    Private Sub CheckZip(sender As Object, e As CancelEventArgs) Handles mZipP.Validating
        If sender.text <> CurValue Then TTr = True
        c = sender.text
        If c.Length < 5 Then
            sender.text = ""
            sender.Focus()
            Exit Sub
        ElseIf c.Length > 5 And c.Length < 9 Then
            sender.text = ""
            sender.Focus()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Empty is allowed. Any non-empty value under 10 characters is cleared, so "7875551" is wiped
    ''' while a 10-character entry stays.
    ''' </summary>
    Private Sub CheckTelComplete(sender As Object, e As CancelEventArgs) Handles mTelEmer.Validating, mTelFax.Validating, mTelVoz.Validating
        If sender.text <> CurValue Then TTr = True
        c = sender.text
        If c = "" Then Exit Sub
        If c.Length < 10 Then
            sender.text = ""
            sender.Focus()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Unlike the other Validating handlers, this one never updates TTr. A single character is
    ''' cleared.
    ''' </summary>
    Private Sub CheckPaisTwoLetters(sender As Object, e As CancelEventArgs) Handles tbPaisP.Validating
        c = sender.text
        If c.Length < 2 Then
            sender.text = ""
            sender.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Picks the decimal places by control name: 5 for the tbTip boxes and 2 for tbCanFij and
    ''' tbDed1 to tbDed4. FormatNumber applies grouping, so "1234.5" in tbDed1 becomes "1,234.50"
    ''' under a culture with a comma separator. In the 2- and 5-decimal branches a failed conversion
    ''' leaves the text as typed.
    ''' </summary>
    Private Sub NumberFormat(sender As Object, e As EventArgs) Handles tbTip3.Leave, tbTip2.Leave, tbCanFij.Leave, tbDed4.Leave, tbDed2.Leave, tbDed3.Leave, tbDed1.Leave, tbTip1.Leave
        If sender.name = "tbTip1" Or sender.name = "tbTip2" Or sender.name = "tbTip3" Then GoTo 40
        If sender.name = "tbCanFij" Then GoTo 30
        If sender.name = "tbDed1" Then GoTo 30
        If sender.name = "tbDed2" Then GoTo 30
        If sender.name = "tbDed3" Then GoTo 30
        If sender.name = "tbDed4" Then GoTo 30
        Try
            sender.text = FormatNumber(sender.text, 0)
        Catch
            sender.text = ""
        End Try
        Exit Sub
30:     Try
            sender.text = FormatNumber(sender.text, 2)
        Catch
        End Try
        Exit Sub
40:     Try
            sender.text = FormatNumber(sender.text, 5)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Sends one UPDATE to pagos when any of the four name boxes differs from nb, ni, np or nm. The
    ''' aa block tests the remaining three fields and jumps back to ab on the first mismatch. When
    ''' all four match, control falls off the end and no SQL is sent.
    ''' </summary>
    Private Sub ChangePagosWithNewNames()
        If nb = tbNombre.Text Then GoTo aa
ab:     sql = "UPDATE pagos SET pNombre='" & SqlText(tbNombre.Text) & "', pInicial='" & SqlText(tbInicial.Text) & "', pApePat='" & SqlText(tbApePat.Text) & "', pApeMat='" & SqlText(tbApeMat.Text) & "' WHERE codigo='" & SqlText(nc) & "'"
        ExecuteMariaSQLCmd(sql)
        Exit Sub
aa:     If ni <> tbInicial.Text Then GoTo ab
        If np <> tbApePat.Text Then GoTo ab
        If nm <> tbApeMat.Text Then GoTo ab
    End Sub

    ''' <summary>
    ''' Doubles backslashes and then single quotes, so both stay literal inside the quoted SQL
    ''' values: O'Neil\ becomes O''Neil\\.
    ''' </summary>
    Private Function SqlText(v As String) As String
        Return Replace(Replace(v, "\", "\\"), "'", "''")
    End Function

    Private Sub SetParamVariablesContr()
        Dim x = mNumSS.Text
        Dim z As String = "-"
        valor1 = ParseChar(x, z)
        valor2 = UC(7)
        ' An empty project or category is stored as the marker "&SNP" or "&SNC" rather than an
        ' empty string.
        If tbProy.Text = "" Then nProy = "&SNP" Else nProy = tbProy.Text
        If tbCat.Text = "" Then nCat = "&SNC" Else nCat = tbCat.Text
        c = mNR1.Text
        Pd1 = aRight(c, 1)
        ' The later check wins, so with ckP1 and ckP2 both ticked the value is 2. All four flags
        ' are reset to 0 first, so with neither box ticked the value is 0.
        ePDCKOAhorro = 0 : ePDOKPreNote = 0
        If ckP1.Checked = True Then ePDCKOAhorro = 1
        If ckP2.Checked = True Then ePDCKOAhorro = 2
        If ckP3.Checked = True Then ePDOKPreNote = 1
        If ckP4.Checked = True Then ePDOKPreNote = 2
        eMedCua = 0 : eSerSal = 0
        If Ck1.Checked = True Then eMedCua = 1
        If Ck2.Checked = True Then eSerSal = 1
        eRelevo = Trim(tbRelevo.Text)
        ' SelectedItem is Nothing when no item is chosen; VB's Trim then returns an empty string.
        cExCod = Trim(cb1.SelectedItem)

        If rb1.Checked = True Then xx = 1
        If rb2.Checked = True Then xx = 2

        valor2 = "0"
        ' b carries tbCanFij's text into SetCurrencyAmounts through the shared variable, and
        ' whatever b holds afterward is stored in vD(0).
        b = tbCanFij.Text
        SetCurrencyAmounts()
        vD(0) = b
    End Sub

End Class
