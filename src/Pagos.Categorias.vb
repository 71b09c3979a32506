Imports System.ComponentModel
Imports MySqlConnector

Partial Public Class Pagos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Keeps each withholding category in a single row. The index chosen in cbo02 is looked for in
    ''' every other row's combo, and any match is cleared. FlagStart is set to True first, so the
    ''' handlers of the combos cleared here exit at once instead of clearing their own rows in turn.
    ''' Example: choosing index 5 here while cbo06 also holds 5 sets cbo06 to -1, but tb07 and tbR07
    ''' keep their text because the cbo06 handler stops at its guard.
    ''' </summary>
    Private Sub cbo02_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cbo02.SelectedIndexChanged
        If FlagStart Then Exit Sub
        rv = cbo02.SelectedIndex
        FlagStart = True
        ' Indices 23 through 33 disable this row's rate box tbR03. This branch only disables it;
        ' no branch in this handler enables it again.
        If rv > 22 And rv < 34 Then
            tbR03.Enabled = False
        End If
        ' After these seven checks, no other row holds the index just chosen. A combo set to -1
        ' shows no category.
        If cbo01.SelectedIndex = rv Then cbo01.SelectedIndex = -1
        If cbo03.SelectedIndex = rv Then cbo03.SelectedIndex = -1
        If cbo04.SelectedIndex = rv Then cbo04.SelectedIndex = -1
        If cbo05.SelectedIndex = rv Then cbo05.SelectedIndex = -1
        If cbo06.SelectedIndex = rv Then cbo06.SelectedIndex = -1
        If cbo07.SelectedIndex = rv Then cbo07.SelectedIndex = -1
        If cbo08.SelectedIndex = rv Then cbo08.SelectedIndex = -1

        ' These checks compare against the exact item text. If an item's wording changes, the
        ' percentage box tbP03 stops appearing. Any one of the three texts shows and enables
        ' tbP03, and this handler never hides it again.
        If cbo02.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6B)" Then
            tbP03.Visible = True
            tbP03.Enabled = True
        End If
        If cbo02.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6C)" Then
            tbP03.Visible = True
            tbP03.Enabled = True
        End If
        If cbo02.SelectedItem = "Regalías Ley 135" Then
            tbP03.Visible = True
            tbP03.Enabled = True
        End If

        ' Clears the row's amount and rate so values typed for the previous category do not carry
        ' over, then puts the cursor in the amount box.
        tb03.Text = ""
        tbR03.Text = ""
        tb03.Focus()
        ' The flag is cleared before ResetOnOrOff runs, so later user changes to any combo are
        ' handled again.
        FlagStart = False
        ResetOnOrOff()
    End Sub

    ''' <summary>
    ''' Same steps as the cbo02 handler for the row of tb04, tbR04 and tbP04: duplicate indices are
    ''' cleared in the other rows while FlagStart mutes their handlers.
    ''' </summary>
    Private Sub cbo03_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cbo03.SelectedIndexChanged
        If FlagStart Then Exit Sub
        rv = cbo03.SelectedIndex
        FlagStart = True
        If rv > 22 And rv < 34 Then
            tbR04.Enabled = False
        End If
        If cbo01.SelectedIndex = rv Then cbo01.SelectedIndex = -1
        If cbo02.SelectedIndex = rv Then cbo02.SelectedIndex = -1
        If cbo04.SelectedIndex = rv Then cbo04.SelectedIndex = -1
        If cbo05.SelectedIndex = rv Then cbo05.SelectedIndex = -1
        If cbo06.SelectedIndex = rv Then cbo06.SelectedIndex = -1
        If cbo07.SelectedIndex = rv Then cbo07.SelectedIndex = -1
        If cbo08.SelectedIndex = rv Then cbo08.SelectedIndex = -1

        If cbo03.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6B)" Then
            tbP04.Visible = True
            tbP04.Enabled = True
        End If
        If cbo03.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6C)" Then
            tbP04.Visible = True
            tbP04.Enabled = True
        End If
        If cbo03.SelectedItem = "Regalías Ley 135" Then
            tbP04.Visible = True
            tbP04.Enabled = True
        End If

        tb04.Text = ""
        tbR04.Text = ""
        tb04.Focus()
        FlagStart = False
        ResetOnOrOff()
    End Sub

    ''' <summary>
    ''' Shared by cb1, cb2 and cb3. A change in any of them enables ub7 when the net total reads
    ''' above zero. Val reads only leading numeric characters, so "1,200.00" gives 1 and still
    ''' enables the button, while an empty or non-numeric total gives 0 and leaves ub7 as it was.
    ''' This handler never disables ub7.
    ''' </summary>
    Private Sub cbxOn(sender As System.Object, e As System.EventArgs) Handles cb1.SelectedIndexChanged, cb2.SelectedIndexChanged, cb3.SelectedIndexChanged
        If Val(tbTotPagNeto.Text) > 0 Then
            With Me
                ub7.Enabled = True
            End With
        End If

    End Sub

    ''' <summary>
    ''' Same steps as the cbo02 handler for the row of tb05, tbR05 and tbP05. The indices 23 to 33
    ''' disable tbR05.
    ''' </summary>
    Private Sub cbo04_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cbo04.SelectedIndexChanged
        If FlagStart Then Exit Sub
        rv = cbo04.SelectedIndex
        FlagStart = True
        If rv > 22 And rv < 34 Then
            tbR05.Enabled = False
        End If
        If cbo01.SelectedIndex = rv Then cbo01.SelectedIndex = -1
        If cbo02.SelectedIndex = rv Then cbo02.SelectedIndex = -1
        If cbo03.SelectedIndex = rv Then cbo03.SelectedIndex = -1
        If cbo05.SelectedIndex = rv Then cbo05.SelectedIndex = -1
        If cbo06.SelectedIndex = rv Then cbo06.SelectedIndex = -1
        If cbo07.SelectedIndex = rv Then cbo07.SelectedIndex = -1
        If cbo08.SelectedIndex = rv Then cbo08.SelectedIndex = -1

        If cbo04.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6B)" Then
            tbP05.Visible = True
            tbP05.Enabled = True
        End If
        If cbo04.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6C)" Then
            tbP05.Visible = True
            tbP05.Enabled = True
        End If
        If cbo04.SelectedItem = "Regalías Ley 135" Then
            tbP05.Visible = True
            tbP05.Enabled = True
        End If

        tb05.Text = ""
        tbR05.Text = ""
        tb05.Focus()
        FlagStart = False
        ResetOnOrOff()
    End Sub

    ''' <summary>
    ''' Same steps as the cbo02 handler for the row of tb06, tbR06 and tbP06.
    ''' </summary>
    Private Sub cbo05_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cbo05.SelectedIndexChanged
        If FlagStart Then Exit Sub
        rv = cbo05.SelectedIndex
        FlagStart = True
        If rv > 22 And rv < 34 Then
            tbR06.Enabled = False
        End If
        If cbo01.SelectedIndex = rv Then cbo01.SelectedIndex = -1
        If cbo02.SelectedIndex = rv Then cbo02.SelectedIndex = -1
        If cbo03.SelectedIndex = rv Then cbo03.SelectedIndex = -1
        If cbo04.SelectedIndex = rv Then cbo04.SelectedIndex = -1
        If cbo06.SelectedIndex = rv Then cbo06.SelectedIndex = -1
        If cbo07.SelectedIndex = rv Then cbo07.SelectedIndex = -1
        If cbo08.SelectedIndex = rv Then cbo08.SelectedIndex = -1

        If cbo05.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6B)" Then
            tbP06.Visible = True
            tbP06.Enabled = True
        End If
        If cbo05.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6C)" Then
            tbP06.Visible = True
            tbP06.Enabled = True
        End If
        If cbo05.SelectedItem = "Regalías Ley 135" Then
            tbP06.Visible = True
            tbP06.Enabled = True
        End If

        tb06.Text = ""
        tbR06.Text = ""
        tb06.Focus()
        FlagStart = False
        ResetOnOrOff()
    End Sub

    ''' <summary>
    ''' Same steps as the cbo02 handler for the row of tb07, tbR07 and tbP07.
    ''' </summary>
    Private Sub cbo06_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cbo06.SelectedIndexChanged
        If FlagStart Then Exit Sub
        rv = cbo06.SelectedIndex
        FlagStart = True
        If rv > 22 And rv < 34 Then
            tbR07.Enabled = False
        End If
        If cbo01.SelectedIndex = rv Then cbo01.SelectedIndex = -1
        If cbo02.SelectedIndex = rv Then cbo02.SelectedIndex = -1
        If cbo03.SelectedIndex = rv Then cbo03.SelectedIndex = -1
        If cbo04.SelectedIndex = rv Then cbo04.SelectedIndex = -1
        If cbo05.SelectedIndex = rv Then cbo05.SelectedIndex = -1
        If cbo07.SelectedIndex = rv Then cbo07.SelectedIndex = -1
        If cbo08.SelectedIndex = rv Then cbo08.SelectedIndex = -1

        If cbo06.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6B)" Then
            tbP07.Visible = True
            tbP07.Enabled = True
        End If
        If cbo06.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6C)" Then
            tbP07.Visible = True
            tbP07.Enabled = True
        End If
        If cbo06.SelectedItem = "Regalías Ley 135" Then
            tbP07.Visible = True
            tbP07.Enabled = True
        End If

        tb07.Text = ""
        tbR07.Text = ""
        tb07.Focus()
        FlagStart = False
        ResetOnOrOff()
    End Sub

    ''' <summary>
    ''' Same steps as the cbo02 handler for the row of tb08, tbR08 and tbP08.
    ''' </summary>
    Private Sub cbo07_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cbo07.SelectedIndexChanged
        If FlagStart Then Exit Sub
        rv = cbo07.SelectedIndex
        FlagStart = True
        If rv > 22 And rv < 34 Then
            tbR08.Enabled = False
        End If
        If cbo01.SelectedIndex = rv Then cbo01.SelectedIndex = -1
        If cbo02.SelectedIndex = rv Then cbo02.SelectedIndex = -1
        If cbo03.SelectedIndex = rv Then cbo03.SelectedIndex = -1
        If cbo04.SelectedIndex = rv Then cbo04.SelectedIndex = -1
        If cbo05.SelectedIndex = rv Then cbo05.SelectedIndex = -1
        If cbo06.SelectedIndex = rv Then cbo06.SelectedIndex = -1
        If cbo08.SelectedIndex = rv Then cbo08.SelectedIndex = -1

        If cbo07.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6B)" Then
            tbP08.Visible = True
            tbP08.Enabled = True
        End If
        If cbo07.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6C)" Then
            tbP08.Visible = True
            tbP08.Enabled = True
        End If
        If cbo07.SelectedItem = "Regalías Ley 135" Then
            tbP08.Visible = True
            tbP08.Enabled = True
        End If

        tb08.Text = ""
        tbR08.Text = ""
        tb08.Focus()
        FlagStart = False
        ResetOnOrOff()
    End Sub

    ''' <summary>
    ''' Same steps as the cbo02 handler for the last row, tb09, tbR09 and tbP09. Here all seven
    ''' other combos are checked for the same index.
    ''' </summary>
    Private Sub cbo08_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cbo08.SelectedIndexChanged
        If FlagStart Then Exit Sub
        rv = cbo08.SelectedIndex
        FlagStart = True
        If rv > 22 And rv < 34 Then
            tbR09.Enabled = False
        End If
        If cbo01.SelectedIndex = rv Then cbo01.SelectedIndex = -1
        If cbo02.SelectedIndex = rv Then cbo02.SelectedIndex = -1
        If cbo03.SelectedIndex = rv Then cbo03.SelectedIndex = -1
        If cbo04.SelectedIndex = rv Then cbo04.SelectedIndex = -1
        If cbo05.SelectedIndex = rv Then cbo05.SelectedIndex = -1
        If cbo06.SelectedIndex = rv Then cbo06.SelectedIndex = -1
        If cbo07.SelectedIndex = rv Then cbo07.SelectedIndex = -1

        If cbo08.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6B)" Then
            tbP09.Visible = True
            tbP09.Enabled = True
        End If
        If cbo08.SelectedItem = "Dividendos Suj Tasa Pref Esp(480.6C)" Then
            tbP09.Visible = True
            tbP09.Enabled = True
        End If
        If cbo08.SelectedItem = "Regalías Ley 135" Then
            tbP09.Visible = True
            tbP09.Enabled = True
        End If

        tb09.Text = ""
        tbR09.Text = ""
        tb09.Focus()
        FlagStart = False
        ResetOnOrOff()
    End Sub

    ''' <summary>
    ''' Checks the date only while the box has focus, so changes made by code elsewhere pass
    ''' through. An empty box is accepted as it is. The text must be 6 or 8 characters long.
    ''' Otherwise, the value saved on Enter is put back and focus is requested again. Example:
    ''' "12345" has length 5 and is replaced by CurValue. e.Cancel is never set, so focus is held
    ''' back only by the Focus call.
    ''' </summary>
    Private Sub CheckFecha(sender As System.Object, e As CancelEventArgs) Handles mbFecImp.Validating
        If FlagStart Then Exit Sub
        If mbFecImp.Focused Then
            f = mbFecImp.Text
            If f = "" Then Exit Sub
            If Len(f) <> 6 And Len(f) <> 8 Then
                mbFecImp.Text = CurValue
                mbFecImp.Focus()
                Exit Sub
            End If
            VerificarFecha(f)
            ' When tr reads 255 after the check, the date is rejected in the same way as a bad
            ' length. Otherwise, the box receives f.
            If tr = 255 Then
                mbFecImp.Text = CurValue
                mbFecImp.Focus()
                Exit Sub
            Else
                mbFecImp.Text = f
            End If
        End If
    End Sub

    ''' <summary>
    ''' Pressing the numeric keypad plus key clears the date box. The sender is accessed late-bound
    ''' through its text property.
    ''' </summary>
    Private Sub SetVarFecha(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles mbFecImp.KeyUp
        If e.KeyCode = Keys.Add Then sender.text = ""
    End Sub

    ''' <summary>
    ''' Captures the text on entry so CheckFecha can restore it when the new date is rejected.
    ''' </summary>
    Private Sub mbFecImp_Enter(sender As System.Object, e As System.EventArgs) Handles mbFecImp.Enter
        CurValue = mbFecImp.Text
    End Sub

    ''' <summary>
    ''' ub8 is enabled only when a check number is present and the date text is exactly 8 characters
    ''' long. A valid 6-character date still leaves ub8 disabled until it is written in 8
    ''' characters. The length is that of the digits alone (TextMaskFormat ExcludePromptAndLiterals):
    ''' while Mono's masked box raises TextChanged its Text gives the shown "12/02/2026" instead.
    ''' </summary>
    Private Sub mbFecImp_TextChanged(sender As System.Object, e As System.EventArgs) Handles mbFecImp.TextChanged
        c = Len(mbFecImp.MaskedTextProvider.ToString(False, False))
        If tbCkNum.Text <> "" And c = 8 Then
            ub8.Enabled = True
        Else
            ub8.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' On leaving the box, a positive value is rewritten with five decimals and no grouping, so Val
    ''' reads it back whole. Example: "0.1" becomes "0.10000" and "1234.5" becomes "1234.50000". Zero,
    ''' negative or non-numeric text is left exactly as typed. The five handlers below repeat this
    ''' for their own boxes.
    ''' </summary>
    Private Sub tbHSR1_Leave(sender As System.Object, e As System.EventArgs) Handles tbHSR1.Leave
        b = Val(tbHSR1.Text)
        If Val(b) > 0 Then tbHSR1.Text = FormatNumber(b, 5, , , TriState.False)
    End Sub

    Private Sub tbHSR2_Leave(sender As System.Object, e As System.EventArgs) Handles tbHSR2.Leave
        b = Val(tbHSR2.Text)
        If Val(b) > 0 Then tbHSR2.Text = FormatNumber(b, 5, , , TriState.False)
    End Sub

    Private Sub tbHDR1_Leave(sender As System.Object, e As System.EventArgs) Handles tbHDR1.Leave
        b = Val(tbHDR1.Text)
        If Val(b) > 0 Then tbHDR1.Text = FormatNumber(b, 5, , , TriState.False)
    End Sub

    Private Sub tbHDR2_Leave(sender As System.Object, e As System.EventArgs) Handles tbHDR2.Leave
        b = Val(tbHDR2.Text)
        If Val(b) > 0 Then tbHDR2.Text = FormatNumber(b, 5, , , TriState.False)
    End Sub

    Private Sub tbHMR1_Leave(sender As System.Object, e As System.EventArgs) Handles tbHMR1.Leave
        b = Val(tbHMR1.Text)
        If Val(b) > 0 Then tbHMR1.Text = FormatNumber(b, 5, , , TriState.False)
    End Sub

    Private Sub tbHMR2_Leave(sender As System.Object, e As System.EventArgs) Handles tbHMR2.Leave
        b = Val(tbHMR2.Text)
        If Val(b) > 0 Then tbHMR2.Text = FormatNumber(b, 5, , , TriState.False)
    End Sub

    ''' <summary>
    ''' Saves a new entry in one transaction. The order of steps is the entry, then the totals, then
    ''' the contractor percentages, then SaveBorrarNOCont. After the first two steps, answer equal
    ''' to 97 forces an exception so that everything already written is rolled back together. The
    ''' screen is cleared only after a successful commit.
    ''' </summary>
    Private Sub ProcesarAnadirEntry()

        answer = 0
        Using cn As New MySqlConnection(Database.GetMariaConString())
            cn.Open()
            Dim trans As MySqlTransaction = cn.BeginTransaction
            Try
                SaveAnadirEntry(cn, trans)
                If answer = 97 Then Throw New Exception
                SaveTotales(cn, trans)
                If answer = 97 Then Throw New Exception
                SavePorcRetCont(cn, trans)
                SaveBorrarNOCont(cn, trans)
                trans.Commit()
                CleanScr()
                ub7.Enabled = False
                FlagStart = False
            Catch ex As Exception
                Try
                    trans.Rollback()
                    MsgId = "TransNoCompletada"
                    ErrMsgDialog.ShowDialog()
                    answer = 0
                Catch
                End Try
                answer = 97
            End Try
        End Using

        ' Runs after the connection is disposed, on both the commit and the rollback path, so the
        ' contractor lock set for this entry is released either way.
        UnlockContratado(CodigoEnUso)

    End Sub

    ''' <summary>
    ''' Saves an edit in one transaction. Unlike the add path, the contractor percentages are
    ''' written before the entry itself. Answer equal to 97 after either save step forces a
    ''' rollback.
    ''' </summary>
    Private Sub ProcesarEditEntry()
        answer = 0
        Using cn As New MySqlConnection(Database.GetMariaConString())
            cn.Open()
            Dim trans As MySqlTransaction = cn.BeginTransaction
            Try
                SavePorcRetCont(cn, trans)
                SaveEditEntry(cn, trans)
                If answer = 97 Then Throw New Exception
                ' Answer equal to 98 leaves the method at once: there is no commit and no screen
                ' clear, and the UnlockContratado call below is not reached. Leaving the Using
                ' block disposes the connection with the transaction uncommitted.
                If answer = 98 Then Exit Sub
                SaveTotales(cn, trans)
                If answer = 97 Then Throw New Exception

                trans.Commit()
                CleanScr()
                ub7.Enabled = False
                FlagStart = False

            Catch ex As Exception
                Try
                    trans.Rollback()
                    MsgId = "TransNoCompletada"
                    ErrMsgDialog.ShowDialog()
                Catch
                End Try
                answer = 97
            End Try

            ' Reached after a commit or after a rollback in the catch block, while the connection
            ' is still open. The unlock uses its own connection, so it is not part of the
            ' transaction just ended.
            UnlockContratado(CodigoEnUso)

        End Using

    End Sub

    ''' <summary>
    ''' Claims a contractor for the session user with a single conditional UPDATE, so two sessions
    ''' cannot both see one changed row for the same code. It returns True only when exactly one row
    ''' changed. Otherwise it reads who holds the lock and returns False. A code that matches no row
    ''' also returns False, with both outputs left empty. A lock already held by the same user is
    ''' not reclaimed: the call returns False and lockedBy shows that user.
    ''' </summary>
    Private Function TryLockContratado(
                                    codigo As String,
                                    ByRef lockedBy As String,
                                    ByRef lockedAt As DateTime?
                                ) As Boolean

        lockedBy = ""
        lockedAt = Nothing

        Using conLock As New MySqlConnection(Database.GetMariaConString())
            conLock.Open()

            ' 1) Intentar lock
            Dim upd As String =
                "UPDATE contratados " &
                "SET locked_by=@user, locked_at=NOW() " &
                "WHERE codigo=@codigo " &
                "AND (locked_by IS NULL OR locked_by='');"

            Using cmdUpd As New MySqlCommand(upd, conLock)
                ' Concatenating with "" turns a Nothing value into an empty string, so the
                ' parameter is never Nothing.
                cmdUpd.Parameters.AddWithValue("@user", "" & Database.SessionUser)
                cmdUpd.Parameters.AddWithValue("@codigo", "" & codigo)
                Dim rows = cmdUpd.ExecuteNonQuery()
                If rows = 1 Then
                    Return True
                End If
            End Using

            ' 2) Si no se pudo lockear, leer quién lo tiene
            Dim sel As String =
                "SELECT locked_by, locked_at " &
                "FROM contratados WHERE codigo=@codigo"

            Using cmdSel As New MySqlCommand(sel, conLock)
                cmdSel.Parameters.AddWithValue("@codigo", "" & codigo)
                Using rd As MySqlDataReader = cmdSel.ExecuteReader()
                    ' Each column is copied only when it is not NULL, so a lock released between
                    ' the UPDATE and this SELECT leaves lockedBy empty and lockedAt as Nothing.
                    If rd.Read() Then
                        If Not IsDBNull(rd("locked_by")) Then
                            lockedBy = rd("locked_by").ToString()
                        End If
                        If Not IsDBNull(rd("locked_at")) Then
                            lockedAt = CDate(rd("locked_at"))
                        End If
                    End If
                End Using
            End Using
        End Using

        Return False
    End Function

    ''' <summary>
    ''' Clears the lock for the code whichever user holds it. Any database error is swallowed, so a
    ''' failed unlock never interrupts the save paths that call it.
    ''' </summary>
    Private Sub UnlockContratado(codigo As String)
        Try
            Using con As New MySqlConnection(Database.GetMariaConString())
                con.Open()

                Dim sql As String =
                "UPDATE contratados " &
                "SET locked_by = NULL, locked_at = NULL " &
                "WHERE codigo = @codigo"

                Using cmd As New MySqlCommand(sql, con)
                    cmd.Parameters.AddWithValue("@codigo", "" & codigo)
                    cmd.ExecuteNonQuery()
                End Using
            End Using
        Catch
            ' No interrumpir
        End Try
    End Sub

    ''' <summary>
    ''' Starts a new entry in mode 0: the screen is cleared, buttons are disabled, and the calendars
    ''' are shown. It does nothing while FlagStart is set.
    ''' </summary>
    Private Sub ub1_Click(sender As System.Object, e As System.EventArgs) Handles ub1.Click
        If FlagStart Then Exit Sub
        CleanScr()
        setDisableButtons()
        lbCodigos.Visible = False
        ModoEntry = 0
        ShowCalendars()
        FlagStart = False
    End Sub

    ''' <summary>
    ''' In demo mode, this only shows the demo message. Otherwise it reads the date of the last
    ''' payments before clearing the screen, then opens the date dialog in mode 4.
    ''' </summary>
    Private Sub ub2_Click(sender As System.Object, e As System.EventArgs) Handles ub2.Click
        If Demo = "Si" Then
            DemoMensaje()
            Exit Sub
        End If
        lbCodigos.Visible = False
        ReadFechaLastPagos()
        CleanScr()
        ModoEntry = 4
        SetDialogWithFechas()
        FlagStart = False
    End Sub

    ''' <summary>
    ''' Same demo check as ub2. This one disables buttons before clearing the screen and opens the
    ''' date dialog in mode 5.
    ''' </summary>
    Private Sub ub3_Click(sender As System.Object, e As System.EventArgs) Handles ub3.Click
        If Demo = "Si" Then
            DemoMensaje()
            Exit Sub
        End If
        setDisableButtons()
        lbCodigos.Visible = False
        CleanScr()
        ModoEntry = 5
        SetDialogWithFechas()
        FlagStart = False
    End Sub


End Class
