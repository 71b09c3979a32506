Imports MySqlConnector

Partial Public Class Pagos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs when the user picks a calendar date. It stores the date in display form and as a
    ''' YYYYMMDD key, picks the UC(7)/UC(8) pair by year, repeats payments in mode 4, re-enables the
    ''' buttons and hides panel up1.
    ''' </summary>
    Private Sub UltraCalendarInfo1_AfterSelectedDateRangeChange(sender As System.Object, e As System.EventArgs) Handles UltraCalendarInfo1.AfterSelectedDateRangeChange
        If FlagStart = True Then
            Exit Sub
        End If
        ' Only the start date of the first selected range is used, even if several days are
        ' selected.
        Dim SelectedDateRange = UltraCalendarInfo1.SelectedDateRanges(0)
        Dim CurStartDate = SelectedDateRange.StartDate
        f = CurStartDate
        f = FechaCorrec(f, 0)
        tbFechaP.Text = f
        valor9 = f
        ' The Mid calls treat f as MM/DD/YYYY. For example, "03/15/2020" becomes FechaEnUso
        ' "20200315", the same layout stored in pFechaSer.
        FechaEnUso = Mid(f, 7, 4) & Mid(f, 1, 2) & Mid(f, 4, 2)
        ' Mid returns text, which VB converts for the numeric comparison. Years up to and
        ' including 2018 take the first pair of values, and later years take the second.
        If Mid(f, 7, 4) <= 2018 Then
            UC(7) = "7.00"
            UC(8) = "1500"
        Else
            UC(7) = "10.00"
            UC(8) = "500"
        End If
        If ModoEntry = 4 Then
            RepetirPagos()
        End If
        setEnableButtons()
        up1.Visible = False
        ub10.Enabled = False
    End Sub

    ''' <summary>
    ''' Fills ListBox1 with every distinct service date in pagos, newest first, and shows it in
    ''' panel up3. Each stored YYYYMMDD value is rearranged for display, e.g. "20200315" becomes
    ''' "03/15/2020".
    ''' </summary>
    Private Sub SetDialogWithFechas()
        setDisableButtons()
        ListBox1.Items.Clear()
        Using conn = New MySqlConnection(GetMariaConString())
            conn.Open()
            sql = "SELECT DISTINCT pFechaSer FROM pagos ORDER BY pFechaSer DESC"
            Using cmd As New MySqlCommand(sql, conn)
                Using reader = cmd.ExecuteReader
                    While reader.Read
                        Try
                            ' A row whose value cannot be read or sliced into that shape is
                            ' skipped by the empty Catch, and the remaining dates are still
                            ' listed.
                            f = reader("pFechaSer")
                            f = f.Substring(4, 2) & "/" & f.Substring(6, 2) & "/" & f.Substring(0, 4)
                            ListBox1.Items.Add(f)
                        Catch
                        End Try
                    End While
                End Using
            End Using
        End Using
        ' Because the query sorts in descending order, item 0 is the latest date. With no rows
        ' in pagos the label is left blank.
        If ListBox1.Items.Count > 0 Then
            lbFechaR.Text = ListBox1.Items(0)
        Else
            lbFechaR.Text = ""
        End If
        up3.BringToFront()
        up3.Visible = True
    End Sub

    ''' <summary>
    ''' Reports through the shared answer field, not a return value. It gives 0 when all eight
    ''' column combos have a selection. Otherwise it shows the PagosCboEmpty dialog and gives 127,
    ''' which callers must check before going on.
    ''' </summary>
    Private Sub CheckCbox()
        If cbo01.SelectedIndex <> -1 AndAlso
            cbo02.SelectedIndex <> -1 AndAlso
            cbo03.SelectedIndex <> -1 AndAlso
            cbo04.SelectedIndex <> -1 AndAlso
            cbo05.SelectedIndex <> -1 AndAlso
            cbo06.SelectedIndex <> -1 AndAlso
            cbo07.SelectedIndex <> -1 AndAlso
            cbo08.SelectedIndex <> -1 Then
            answer = 0
        Else
            MsgId = "PagosCboEmpty"
            ErrMsgDialog.ShowDialog()
            answer = 127
        End If
    End Sub

    Private Sub ResetPorcPrefEsp()
        tbP02.Visible = False
        tbP03.Visible = False
        tbP04.Visible = False
        tbP05.Visible = False
        tbP06.Visible = False
        tbP07.Visible = False
        tbP08.Visible = False
        tbP09.Visible = False
    End Sub


    ''' <summary>
    ''' Rebuilds the code list for the date in FechaEnUso. It first resets the screen with
    ''' CancelarEsc, then reads each payment's code and pID into lbCodigos and Trans in step, so a
    ''' list index also indexes Trans.
    ''' </summary>
    Private Sub GetPagosExistentes()
        CancelarEsc()
        lbCodigos.Visible = False
        lbCodigos.Items.Clear()
        lbCodigos.Height = 1000
        Try
            ReDim Trans(2000)
            ' i2 is the shared write position into Trans and ends equal to the number of rows
            ' read.
            i2 = 0
            Using conn = New MySqlConnection(GetMariaConString())
                conn.Open()
                Using cmd As New MySqlCommand("SELECT pID, codigo FROM pagos WHERE pFechaSer=@fecha", conn)
                    cmd.Parameters.AddWithValue("@fecha", FechaEnUso)
                    Using reader = cmd.ExecuteReader
                        Do While reader.Read
                            lbCodigos.Items.Add(reader("codigo"))
                            Trans(i2) = reader("pID")
                            i2 += 1
                        Loop
                    End Using
                End Using
            End Using
            ' An empty list means no payments exist for that date, so code entry is disabled and
            ' the list stays hidden.
            If lbCodigos.Items.Count - 1 = -1 Then
                lbCodigos.Visible = False
                tbCodigo.Enabled = False
                Me.Focus()
                Exit Sub
            End If
            Dim x2 As Short = 10
            ' With TotEmpActive at zero the method stops here, leaving the filled list hidden and
            ' the code box as CancelarEsc left it.
            If TotEmpActive = 0 Then
                TotEmpActive = 0
                Exit Sub
            End If
            If (lbCodigos.Items.Count - 1) > -1 Then
                ' b first carries the first code to ResizelbDepList, then is reused for the item
                ' count.
                b = lbCodigos.Items(0).ToString
                ResizelbDepList(b)
                b = lbCodigos.Items.Count
                ' Height rule: one item gives lh + 10, otherwise count × lh + 10, capped at 500. With
                ' lh = 20, 12 items give 250, while 30 items give 610 and are cut to 500.
                If b = 1 Then
                    lbCodigos.Height = lh + x2
                Else
                    lbCodigos.Height = (b * lh) + x2
                End If
                If lbCodigos.Height > 500 Then
                    lbCodigos.Height = 500
                End If
            End If
            lbCodigos.Visible = True
            lbCodigos.BringToFront()
            tbCodigo.Enabled = True
            tbCodigo.Focus()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the three cb combos and returns the screen to its waiting state. With a code typed,
    ''' it clears the fields and leaves the list open for another pick. With the code box empty, it
    ''' disables the fields, hides the list and disables code entry.
    ''' </summary>
    Private Sub CancelarEsc()
        cb1.SelectedIndex = -1
        cb2.SelectedIndex = -1
        cb3.SelectedIndex = -1
        cb1.Text = ""
        cb2.Text = ""
        cb3.Text = ""
        If Not tbCodigo.Text = "" Then
            CleanScr()
            ' Deselects the first entry, so this branch expects lbCodigos to hold at least one
            ' item.
            lbCodigos.SetSelected(0, False)
            lbCodigos.Visible = True
            tbCodigo.Focus()
        Else
            SetEnabledUpButtons()
            SetTbEnabledFalse()
            lbCodigos.Visible = False
            tbCodigo.Enabled = False
        End If
        ub7.Enabled = False
        ' Clearing FlagStart here lets the guarded handlers respond again.
        FlagStart = False
    End Sub

    ''' <summary>
    ''' Locks the provider row before loading anything, so two users cannot work on the same
    ''' provider at once. After the lock is taken, ModoEntry decides whether the provider or the
    ''' payment is loaded and whether the fields can be edited.
    ''' </summary>
    Private Sub lbCodigos_Click(sender As System.Object, e As System.EventArgs) Handles lbCodigos.Click
        If FlagStart Then Exit Sub
        CodigoEnUso = lbCodigos.SelectedItem
        Dim lockedby As String = ""
        Dim lockedat As Date? = Nothing
        If Not TryLockContratado(CodigoEnUso, lockedby, lockedat) Then
            MsgId = "ContratadoUsadoPorOtro"
            ErrMsgDialog.ShowDialog()
            ' When the user chooses to break another user's lock (answer = 1), the lock is only
            ' cleared. The method still exits, so a second click is needed to take the lock and
            ' load the data.
            If answer = 1 Then ForceUnlockContratado(CodigoEnUso)
            Exit Sub
        End If
        If Not CodigoEnUso = "" Then
            If ModoEntry = 1 Then
                ReadContratado()
                tb01.Focus()
            ElseIf ModoEntry = 2 Then
                ReadPago()
                SetTbEnabledTrue()
                setEnableButtons()
                tb01.Focus()
            ElseIf ModoEntry = 3 Then
                ReadPago()
                SetTbEnabledFalse()
                ug4.BringToFront()
                ug4.Visible = True
                tb01.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears the lock columns for the code whoever holds them. It runs on its own connection,
    ''' outside any transaction.
    ''' </summary>
    Private Sub ForceUnlockContratado(codigo As String)
        Using conn = New MySqlConnection(GetMariaConString())
            conn.Open()
            Using cmd As New MySqlCommand("UPDATE contratados SET locked_by = NULL, locked_at = NULL WHERE codigo=@codigo", conn)
                cmd.Parameters.AddWithValue("@codigo", codigo)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub
    ''' <summary>
    ''' Deletes the payment at Trans(CTran) in one transaction together with the SaveTotales update
    ''' made with ModoEntry = 3. If the delete matches no row, the rollback also undoes the totals
    ''' change. Any exception is rolled back and rethrown to the caller.
    ''' </summary>
    Private Sub BorrarTrans()
        Using conn = New MySqlConnection(GetMariaConString())
            conn.Open()
            Using tran = conn.BeginTransaction
                Try
                    ModoEntry = 3
                    SaveTotales(conn, tran)
                    sql = "DELETE FROM pagos WHERE pID=@pID AND last_modified=@lm"
                    Using cmd As New MySqlCommand(sql, conn, tran)
                        cmd.Parameters.AddWithValue("@pID", Trans(CTran))
                        cmd.Parameters.AddWithValue("@lm", LastModifiedOriginalPago)
                        ' Zero rows means the pID no longer carries the last_modified value read
                        ' earlier, so the row was changed or removed since it was loaded.
                        If cmd.ExecuteNonQuery = 0 Then
                            MsgId = "PagoFueModificadoPorOtroUsuario"
                            ErrMsgDialog.ShowDialog()
                            tran.Rollback()
                            Exit Sub
                        End If
                    End Using
                    tran.Commit()
                Catch
                    tran.Rollback()
                    Throw
                End Try
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Writes the withholding percentage to the provider inside the caller's transaction, so it
    ''' commits or rolls back with the rest of the save.
    ''' </summary>
    Private Sub SavePorcRetCont(conn As MySqlConnection, tran As MySqlTransaction)
        ' Val reads only the leading numeric part with "." as the decimal point, so "12.50" gives
        ' 12.5. Blank or non-numeric text gives 0, and then the stored percentage is left
        ' unchanged.
        If Val(tbPorcRet.Text) = 0 Then Exit Sub
        sql = "UPDATE contratados SET " &
                  "cPorcRet=@porc " &
                  "WHERE codigo=@codigo"
        Using cmd As New MySqlCommand(sql, conn, tran)
            cmd.Parameters.AddWithValue("@porc", Val(tbPorcRet.Text))
            cmd.Parameters.AddWithValue("@codigo", CodigoEnUso)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' The three month views always show consecutive months. With Ms = 0, this shows offsets -2, -1
    ''' and 0 from the active day and then sets Ms to -1.
    ''' </summary>
    Private Sub FlechaLeft_Click(sender As System.Object, e As System.EventArgs)
        UM1.EnsureVisible(UltraCalendarInfo1.GetMonth(UltraCalendarInfo1.ActiveDay.Date.AddMonths(Ms - 2)))
        UM2.EnsureVisible(UltraCalendarInfo1.GetMonth(UltraCalendarInfo1.ActiveDay.Date.AddMonths(Ms - 1)))
        UM3.EnsureVisible(UltraCalendarInfo1.GetMonth(UltraCalendarInfo1.ActiveDay.Date.AddMonths(Ms)))
        Ms -= 1
    End Sub

    ''' <summary>
    ''' With Ms = 0, this shows offsets 0, 1 and 2 and then sets Ms to 1.
    ''' </summary>
    Private Sub FlechaRight_Click(sender As System.Object, e As System.EventArgs)
        UM1.EnsureVisible(UltraCalendarInfo1.GetMonth(UltraCalendarInfo1.ActiveDay.Date.AddMonths(Ms)))
        UM2.EnsureVisible(UltraCalendarInfo1.GetMonth(UltraCalendarInfo1.ActiveDay.Date.AddMonths(Ms + 1)))
        UM3.EnsureVisible(UltraCalendarInfo1.GetMonth(UltraCalendarInfo1.ActiveDay.Date.AddMonths(Ms + 2)))
        Ms += 1
    End Sub

    ''' <summary>
    ''' Jumps back a year. With Ms = 0, the views show offsets -13, -12 and -11 and Ms becomes -12.
    ''' </summary>
    Private Sub FlechaLeftAno_Click(sender As System.Object, e As System.EventArgs)
        UM1.EnsureVisible(UltraCalendarInfo1.GetMonth(UltraCalendarInfo1.ActiveDay.Date.AddMonths(Ms - 13)))
        UM2.EnsureVisible(UltraCalendarInfo1.GetMonth(UltraCalendarInfo1.ActiveDay.Date.AddMonths(Ms - 12)))
        UM3.EnsureVisible(UltraCalendarInfo1.GetMonth(UltraCalendarInfo1.ActiveDay.Date.AddMonths(Ms - 11)))
        Ms -= 12
    End Sub

    ''' <summary>
    ''' Jumps forward a year. With Ms = 0, the views show offsets 11, 12 and 13 and Ms becomes 12.
    ''' </summary>
    Private Sub FlechaRightAno_Click(sender As System.Object, e As System.EventArgs)
        UM1.EnsureVisible(UltraCalendarInfo1.GetMonth(UltraCalendarInfo1.ActiveDay.Date.AddMonths(Ms + 11)))
        UM2.EnsureVisible(UltraCalendarInfo1.GetMonth(UltraCalendarInfo1.ActiveDay.Date.AddMonths(Ms + 12)))
        UM3.EnsureVisible(UltraCalendarInfo1.GetMonth(UltraCalendarInfo1.ActiveDay.Date.AddMonths(Ms + 13)))
        Ms += 12
    End Sub

    ''' <summary>
    ''' One Validating handler serves every amount box. Whichever box loses focus, it reformats all
    ''' of them, not just the sender. Only text whose Val is above zero is replaced by the
    ''' SetCurrencyAmounts result; blank, zero or negative entries stay as typed.
    ''' </summary>
    Private Sub ValidateAmounts(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbPorcRet.Validating, tbGR1.Validating, tbGR2.Validating, tb13.Validating, tb14.Validating, tbP02.Validating, tbP03.Validating, tbP04.Validating, tbP05.Validating, tbP06.Validating, tbP07.Validating, tbP08.Validating, tbP09.Validating, tbPA1.Validating, tbPA2.Validating, tbPA3.Validating, tbPA4.Validating, tbDF1.Validating, tbDF2.Validating, tbDF3.Validating, tbDF4.Validating, tb01.Validating, tb02.Validating, tb03.Validating, tb04.Validating, tb05.Validating, tb06.Validating, tb07.Validating, tb08.Validating, tb09.Validating, tbPHS1.Validating, tbPHM1.Validating, tbPHD1.Validating, tbPHM2.Validating, tbPHD2.Validating, tbPHS2.Validating, tbR01.Validating, tbR02.Validating, tbR03.Validating, tbR04.Validating, tbR05.Validating, tbR06.Validating, tbR07.Validating, tbR08.Validating, tbR09.Validating
        If FlagStart Then
            Exit Sub
        End If
        ' Reformatting is not an edit: the boxes' TextChanged (SetNumbers) stays out, so ub8 stays
        ' as it is until FlagStart is cleared at the end.
        FlagStart = True
        ' Each box's text is placed in the shared b just before its SetCurrencyAmounts call, which
        ' takes no argument, and the result replaces that box's text. Keep this pairing when
        ' adding a box.
        b = tb01.Text
        If Val(b) > 0 Then
            tb01.Text = SetCurrencyAmounts()
        End If
        b = tb02.Text
        If Val(b) > 0 Then
            tb02.Text = SetCurrencyAmounts()
        End If

        b = tb03.Text
        If Val(b) > 0 Then
            tb03.Text = SetCurrencyAmounts()
        End If

        b = tb04.Text
        If Val(b) > 0 Then
            tb04.Text = SetCurrencyAmounts()
        End If

        b = tb05.Text
        If Val(b) > 0 Then
            tb05.Text = SetCurrencyAmounts()
        End If

        b = tb06.Text
        If Val(b) > 0 Then
            tb06.Text = SetCurrencyAmounts()
        End If

        b = tb07.Text
        If Val(b) > 0 Then
            tb07.Text = SetCurrencyAmounts()
        End If

        b = tb08.Text
        If Val(b) > 0 Then
            tb08.Text = SetCurrencyAmounts()
        End If

        b = tb09.Text
        If Val(b) > 0 Then
            tb09.Text = SetCurrencyAmounts()
        End If

        b = tb13.Text
        If Val(b) > 0 Then
            tb13.Text = SetCurrencyAmounts()
        End If

        b = tb14.Text
        If Val(b) > 0 Then
            tb14.Text = SetCurrencyAmounts()
        End If

        b = tbR01.Text
        If Val(b) > 0 Then
            tbR01.Text = SetCurrencyAmounts()
        End If

        b = tbR02.Text
        If Val(b) > 0 Then
            tbR02.Text = SetCurrencyAmounts()
        End If

        b = tbR03.Text
        If Val(b) > 0 Then
            tbR03.Text = SetCurrencyAmounts()
        End If

        b = tbR04.Text
        If Val(b) > 0 Then
            tbR04.Text = SetCurrencyAmounts()
        End If

        b = tbR05.Text
        If Val(b) > 0 Then
            tbR05.Text = SetCurrencyAmounts()
        End If

        b = tbR06.Text
        If Val(b) > 0 Then
            tbR06.Text = SetCurrencyAmounts()
        End If

        b = tbR07.Text
        If Val(b) > 0 Then
            tbR07.Text = SetCurrencyAmounts()
        End If

        b = tbR08.Text
        If Val(b) > 0 Then
            tbR08.Text = SetCurrencyAmounts()
        End If

        b = tbR09.Text
        If Val(b) > 0 Then
            tbR09.Text = SetCurrencyAmounts()
        End If

        b = tbPA1.Text
        If Val(b) > 0 Then
            tbPA1.Text = SetCurrencyAmounts()
        End If

        b = tbPA2.Text
        If Val(b) > 0 Then
            tbPA2.Text = SetCurrencyAmounts()
        End If

        b = tbPA3.Text
        If Val(b) > 0 Then
            tbPA3.Text = SetCurrencyAmounts()
        End If

        b = tbPA4.Text
        If Val(b) > 0 Then
            tbPA4.Text = SetCurrencyAmounts()
        End If

        b = tbDF1.Text
        If Val(b) > 0 Then
            tbDF1.Text = SetCurrencyAmounts()
        End If

        b = tbDF2.Text
        If Val(b) > 0 Then
            tbDF2.Text = SetCurrencyAmounts()
        End If

        b = tbDF3.Text
        If Val(b) > 0 Then
            tbDF3.Text = SetCurrencyAmounts()
        End If

        b = tbDF4.Text
        If Val(b) > 0 Then
            tbDF4.Text = SetCurrencyAmounts()
        End If

        b = tbPHS1.Text
        If Val(b) > 0 Then
            tbPHS1.Text = SetCurrencyAmounts()
        End If

        b = tbPHS2.Text
        If Val(b) > 0 Then
            tbPHS2.Text = SetCurrencyAmounts()
        End If

        b = tbPHD1.Text
        If Val(b) > 0 Then
            tbPHD1.Text = SetCurrencyAmounts()
        End If

        b = tbPHD2.Text
        If Val(b) > 0 Then
            tbPHD2.Text = SetCurrencyAmounts()
        End If

        b = tbPHM1.Text
        If Val(b) > 0 Then
            tbPHM1.Text = SetCurrencyAmounts()
        End If

        b = tbPHM2.Text
        If Val(b) > 0 Then
            tbPHM2.Text = SetCurrencyAmounts()
        End If

        b = tbGR1.Text
        If Val(b) > 0 Then
            tbGR1.Text = SetCurrencyAmounts()
        End If

        b = tbGR2.Text
        If Val(b) > 0 Then
            tbGR2.Text = SetCurrencyAmounts()
        End If

        ' The percentage box goes through the same formatter as the money fields.
        b = tbPorcRet.Text
        If Val(b) > 0 Then
            tbPorcRet.Text = SetCurrencyAmounts()
        End If


        'BPorc Pref
        b = tbP02.Text
        ' These per-column boxes are reformatted even while ResetPorcPrefEsp has them hidden.
        If Val(b) > 0 Then
            tbP02.Text = SetCurrencyAmounts()
        End If

        b = tbP03.Text
        If Val(b) > 0 Then
            tbP03.Text = SetCurrencyAmounts()
        End If

        b = tbP04.Text
        If Val(b) > 0 Then
            tbP04.Text = SetCurrencyAmounts()
        End If

        b = tbP05.Text
        If Val(b) > 0 Then
            tbP05.Text = SetCurrencyAmounts()
        End If

        b = tbP06.Text
        If Val(b) > 0 Then
            tbP06.Text = SetCurrencyAmounts()
        End If

        b = tbP07.Text
        If Val(b) > 0 Then
            tbP07.Text = SetCurrencyAmounts()
        End If

        b = tbP08.Text
        If Val(b) > 0 Then
            tbP08.Text = SetCurrencyAmounts()
        End If

        b = tbP09.Text
        If Val(b) > 0 Then
            tbP09.Text = SetCurrencyAmounts()
        End If

        Max = MaxO

        FlagStart = False
    End Sub

    ''' <summary>
    ''' Builds FCol codes from the eight column combos. Every slot 0 to 19 is first set to "0", then
    ''' slots 1 to 8 get their combo's SelectedIndex appended.
    ''' </summary>
    Private Sub SetNoDescCks()
        For X As Integer = 0 To 19
            FCol(X) = "0"
        Next X
        ' For example, cbo01 at index 2 gives "02", and a combo with no selection gives "0-1".
        ' Slots 0 and 9 to 19 stay "0".
        FCol(1) = FCol(1) & cbo01.SelectedIndex
        FCol(2) = FCol(2) & cbo02.SelectedIndex
        FCol(3) = FCol(3) & cbo03.SelectedIndex
        FCol(4) = FCol(4) & cbo04.SelectedIndex
        FCol(5) = FCol(5) & cbo05.SelectedIndex
        FCol(6) = FCol(6) & cbo06.SelectedIndex
        FCol(7) = FCol(7) & cbo07.SelectedIndex
        FCol(8) = FCol(8) & cbo08.SelectedIndex
    End Sub

End Class
