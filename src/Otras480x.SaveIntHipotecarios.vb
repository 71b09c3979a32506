Imports MySqlConnector
Partial Public Class Otras480x
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stored as the codigo column of every row that SaveIntHipotecarios inserts.
    ''' </summary>
    Dim CodigoEnUso As String
    ''' <summary>
    ''' Set by SaveIntHipotecarios to the next free hID before its insert, and read by
    ''' ReSaveIntHipotecarios as the hID of the row to overwrite, so the value held at update time
    ''' decides which record changes.
    ''' </summary>
    Dim UltNum As Integer
    ''' <summary>
    ''' Reader for the MAX(hID) query, kept at form level; it must be closed before the transaction
    ''' starts on the same connection.
    ''' </summary>
    Dim reader As MySqlDataReader

    ''' <summary>
    ''' Inserts a new record in two stages on one connection: it reads the highest hID outside any
    ''' transaction, then inserts the row inside a transaction. An amended return (rbT3) needs an
    ''' amendment date, a reason and an original control number of exactly nine characters, or the
    ''' Completar4807A dialog is shown and nothing is written.
    ''' </summary>
    Private Sub SaveIntHipotecarios()
        If rbT3.Checked = True Then
            If mFecEnm.Text = "" Or tbRazon.Text = "" Or Len(tbNumOrig.Text) <> 9 Then
                MsgId = "Completar4807A"
                ErrMsgDialog.ShowDialog()
                Exit Sub
            End If
        End If
        Try
            Using con As New MySqlConnection(GetMariaConString())
                con.Open()
                Dim tr As MySqlTransaction
                ' MAX over an empty table returns one NULL row, so the first record gets hID 1;
                ' otherwise the highest hID is increased by one, e.g. 41 becomes 42.
                Using cmd As New MySqlCommand("SELECT MAX(hID) AS UltNum FROM inthipotecarios", con)
                    reader = cmd.ExecuteReader
                    reader.Read()
                    If IsDBNull(reader("UltNum")) Then
                        UltNum = 1
                    Else
                        UltNum = reader("UltNum") + 1
                    End If
                    ' The reader is closed before BeginTransaction, because ADO.NET does not allow
                    ' a second command on a connection while a reader is still open on it.
                    reader.Close()
                End Using
                tr = con.BeginTransaction
                Using cmd As MySqlCommand = con.CreateCommand
                    cmd.Transaction = tr
                    Try
                        ' h1 and h2 stay 0 when neither button of their pair is checked, and
                        ' otherwise become 1 or 2. ot starts at 1 here, so an insert with no type
                        ' button checked is stored as type 1.
                        Dim h1 As Integer = 0
                        Dim h2 As Integer = 0
                        Dim ot As Integer = 1
                        Dim fec As String = ParseChar(mFecEnm.Text, "/")
                        If rbH1.Checked = True Then
                            h1 = 1
                        End If
                        If rbH2.Checked = True Then
                            h1 = 2
                        End If
                        If rbD1.Checked = True Then
                            h2 = 1
                        End If
                        If rbD2.Checked = True Then
                            h2 = 2
                        End If
                        If rbT1.Checked = True Then
                            ot = 1
                        End If
                        If rbT2.Checked = True Then
                            ot = 2
                        End If
                        If rbT3.Checked = True Then
                            ot = 3
                        End If
                        sql = "INSERT INTO inthipotecarios (hID, codigo, hAno, hIntPagDeu, hHonOrigPre, hDescPres, hRemInt, hConProp, hBalPrin, hNumCtaPres, hTermPres, hSegSocCo, hNombreCo, hPagFin1, hPagFin2, hOrigDupEnm, hFechaEnm, hNumControlOrig, hRazonCambio) VALUES (@hID, @codigo, @hAno, @hIntPagDeu, @hHonOrigPre, @hDescPres, @hRemInt, @hConProp, @hBalPrin, @hNumCtaPres, @hTermPres, @hSegSocCo, @hNombreCo, @hPagFin1, @hPagFin2, @hOrigDupEnm, @hFechaEnm, @hNumControlOrig, @hRazonCambio)"
                        cmd.CommandText = sql
                        cmd.Parameters.Clear()
                        cmd.Parameters.AddWithValue("@hID", UltNum)
                        cmd.Parameters.AddWithValue("@codigo", CodigoEnUso)
                        cmd.Parameters.AddWithValue("@hAno", AnoInUse)
                        ' Val reads only the leading number of the text, so an empty box is stored
                        ' as 0 and "12.50x" as 12.5. Account text, tax ID and name are stored as
                        ' typed.
                        cmd.Parameters.AddWithValue("@hIntPagDeu", Val(tbA01.Text))
                        cmd.Parameters.AddWithValue("@hHonOrigPre", Val(tbA02.Text))
                        cmd.Parameters.AddWithValue("@hDescPres", Val(tbA03.Text))
                        cmd.Parameters.AddWithValue("@hRemInt", Val(tbA04.Text))
                        cmd.Parameters.AddWithValue("@hConProp", Val(tbA05.Text))
                        cmd.Parameters.AddWithValue("@hBalPrin", Val(tbA06.Text))
                        cmd.Parameters.AddWithValue("@hNumCtaPres", tbA07.Text)
                        cmd.Parameters.AddWithValue("@hTermPres", Val(tbA08.Text))
                        cmd.Parameters.AddWithValue("@hSegSocCo", tbA09.Text)
                        cmd.Parameters.AddWithValue("@hNombreCo", tbA10.Text)
                        cmd.Parameters.AddWithValue("@hPagFin1", h1)
                        cmd.Parameters.AddWithValue("@hPagFin2", h2)
                        cmd.Parameters.AddWithValue("@hOrigDupEnm", ot)
                        cmd.Parameters.AddWithValue("@hFechaEnm", fec)
                        cmd.Parameters.AddWithValue("@hNumControlOrig", tbNumOrig.Text)
                        cmd.Parameters.AddWithValue("@hRazonCambio", tbRazon.Text)
                        cmd.ExecuteNonQuery()
                        tr.Commit()
                        ' Reached only after the row is committed, so a failed insert keeps the
                        ' entry on screen.
                        CleanScr()
                        SetEnabledUpButtons()
                    Catch ex As Exception
                        Try
                            answer = 97
                            tr.Rollback()
                            MsgBox(ex.Message)
                        Catch exr As Exception
                            MsgBox(exr.Message)
                        End Try
                    End Try
                End Using
            End Using
        Catch ex As Exception
            valor = ex.Message
            WriteErrorLog()
            MsgId = "ErrorSystemaEmp"
            ErrMsgDialog.ShowDialog()
            answer = 97
        End Try
    End Sub
    ''' <summary>
    ''' Overwrites every editable column of the row whose hID equals UltNum, inside a transaction.
    ''' It applies the same amendment-field check as the insert. The screen is cleared and
    ''' lbCodigos7A shown again only after a successful commit.
    ''' </summary>
    Private Sub ReSaveIntHipotecarios()
        If rbT3.Checked = True Then
            If mFecEnm.Text = "" Or tbRazon.Text = "" Or Len(tbNumOrig.Text) <> 9 Then
                MsgId = "Completar4807A"
                ErrMsgDialog.ShowDialog()
                Exit Sub
            End If
        End If
        Try
            Using con As New MySqlConnection(GetMariaConString())
                con.Open()
                Dim tr As MySqlTransaction
                tr = con.BeginTransaction
                Using cmd As MySqlCommand = con.CreateCommand
                    cmd.Transaction = tr
                    Try
                        Dim h1 As Integer = 0
                        Dim h2 As Integer = 0
                        ' Unlike the insert, ot starts at 0 here, so an update with no type button
                        ' checked stores 0.
                        Dim ot As Integer = 0
                        Dim fec As String = ParseChar(mFecEnm.Text, "/")
                        If rbH1.Checked = True Then
                            h1 = 1
                        End If
                        If rbH2.Checked = True Then
                            h1 = 2
                        End If
                        If rbD1.Checked = True Then
                            h2 = 1
                        End If
                        If rbD2.Checked = True Then
                            h2 = 2
                        End If
                        If rbT1.Checked = True Then
                            ot = 1
                        End If
                        If rbT2.Checked = True Then
                            ot = 2
                        End If
                        If rbT3.Checked = True Then
                            ot = 3
                        End If
                        sql = "UPDATE inthipotecarios SET hIntPagDeu=@hIntPagDeu,hHonOrigPre=@hHonOrigPre,hDescPres=@hDescPres,hRemInt=@hRemInt,hConProp=@hConProp,hBalPrin=@hBalPrin,hNumCtaPres=@hNumCtaPres,hTermPres=@hTermPres,hSegSocCo=@hSegSocCo,hNombreCo=@hNombreCo,hPagFin1=@hPagFin1,hPagFin2=@hPagFin2,hOrigDupEnm=@hOrigDupEnm,hFechaEnm=@hFechaEnm,hNumControlOrig=@hNumControlOrig,hRazonCambio=@hRazonCambio WHERE hID=@hID"
                        cmd.CommandText = sql
                        cmd.Parameters.Clear()
                        cmd.Parameters.AddWithValue("@hIntPagDeu", Val(tbA01.Text))
                        cmd.Parameters.AddWithValue("@hHonOrigPre", Val(tbA02.Text))
                        cmd.Parameters.AddWithValue("@hDescPres", Val(tbA03.Text))
                        cmd.Parameters.AddWithValue("@hRemInt", Val(tbA04.Text))
                        cmd.Parameters.AddWithValue("@hConProp", Val(tbA05.Text))
                        cmd.Parameters.AddWithValue("@hBalPrin", Val(tbA06.Text))
                        cmd.Parameters.AddWithValue("@hNumCtaPres", tbA07.Text)
                        cmd.Parameters.AddWithValue("@hTermPres", Val(tbA08.Text))
                        cmd.Parameters.AddWithValue("@hSegSocCo", tbA09.Text)
                        cmd.Parameters.AddWithValue("@hNombreCo", tbA10.Text)
                        cmd.Parameters.AddWithValue("@hPagFin1", h1)
                        cmd.Parameters.AddWithValue("@hPagFin2", h2)
                        cmd.Parameters.AddWithValue("@hOrigDupEnm", ot)
                        cmd.Parameters.AddWithValue("@hFechaEnm", fec)
                        cmd.Parameters.AddWithValue("@hNumControlOrig", tbNumOrig.Text)
                        cmd.Parameters.AddWithValue("@hRazonCambio", tbRazon.Text)
                        ' hID is added last, but the parameters are matched by name, so their
                        ' order does not matter to the WHERE clause.
                        cmd.Parameters.AddWithValue("@hID", UltNum)
                        cmd.ExecuteNonQuery()
                        tr.Commit()
                        CleanScr()
                        lbCodigos7A.Visible = True
                    Catch ex As Exception
                        Try
                            answer = 97
                            tr.Rollback()
                            MsgBox(ex.Message)
                        Catch exr As Exception
                            MsgBox(exr.Message)
                        End Try
                    End Try
                End Using
            End Using
        Catch ex As Exception
            valor = ex.Message
            WriteErrorLog()
            MsgId = "ErrorSystemaEmp"
            ErrMsgDialog.ShowDialog()
            answer = 97
        End Try
    End Sub
    ''' <summary>
    ''' Filters the six amount boxes as they are typed, allowing only digits and dots. Edits are
    ''' checked only when the caret is at the end of the text, so changes made mid-text pass
    ''' unchecked. A rejected edit removes the last character and moves the caret to the end.
    ''' </summary>
    Private Sub SetNumbers(sender As Object, e As EventArgs) Handles tbA01.TextChanged, tbA02.TextChanged, tbA03.TextChanged, tbA04.TextChanged,
        tbA05.TextChanged, tbA06.TextChanged
        If FlagStart = True Then
            Exit Sub
        End If
        Dim ctrl As Integer = Len(sender.Text)
        If sender.text <> "" Then
            If ctrl <> sender.SelectionStart Then
                Exit Sub
            End If
            ' A doubled dot drops the last character, so "1.." becomes "1.". Repeated dots that
            ' are not next to each other are not caught here.
            If InStr(sender.text, "..") > 0 Then
                b = sender.text
                sender.text = b.Substring(0, ctrl - 1)
                sender.SelectionStart = sender.MaxLength
            Else
                ' ASCII 46 is the dot and 48 to 57 are the digits. For "12a", the "a" (97) fails
                ' the test and the text becomes "12".
                For x = 1 To ctrl
                    c = Mid(sender.Text, x, 1)
                    Dim ch As Integer = Asc(c)
                    If ch = 46 Then
                        Continue For
                    End If
                    If ch < 48 Or ch > 57 Then
                        b = sender.text
                        sender.text = b.Substring(0, ctrl - 1)
                        sender.SelectionStart = sender.MaxLength
                        Exit Sub
                    End If
                Next x
            End If
        End If
        ' Reached after every accepted change and also after a rejected doubled dot, keeping the
        ' button state in step with the current amounts.
        VerifySiTieneCantidades()
        FlagStart = False
    End Sub
    ''' <summary>
    ''' Enables ub1 only when the six amounts add up to more than zero, using Val. For example,
    ''' tbA01 "100" with the rest empty gives 100, so ub1 is enabled, while all empty boxes give 0,
    ''' so it is disabled.
    ''' </summary>
    Private Sub VerifySiTieneCantidades()
        valcal = Val(tbA01.Text) + Val(tbA02.Text) + Val(tbA03.Text) + Val(tbA04.Text) + Val(tbA05.Text)
        valcal += Val(tbA06.Text)
        If valcal > 0 Then
            ub1.Enabled = True
        Else
            ub1.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Allows only spaces, "#", digits and uppercase A to Z in the account-number and name boxes.
    ''' Lowercase letters and punctuation are rejected. When a character fails, that character is
    ''' removed and the caret moves to the end.
    ''' </summary>
    Private Sub CharEntry(sender As Object, e As EventArgs) Handles tbA07.TextChanged, tbA10.TextChanged
        If FlagStart = True Then
            Exit Sub
        End If
        Dim ctrl As Integer = Len(sender.Text)
        If sender.text = "" Then
            Exit Sub
        End If
        For x = 1 To ctrl
            c = Mid(sender.Text, x, 1)
            Dim ch As Integer = Asc(c)
            If ch = 32 Then
                Continue For
            End If
            If ch = 35 Then 'acepta el caracter "#"
                Continue For
            End If
            If ch >= 48 And ch <= 57 Then
                Continue For
            End If
            If ch >= 65 And ch <= 90 Then
                Continue For
            End If
            b = sender.text
            sender.text = b.Remove(x - 1, 1)
            sender.SelectionStart = sender.MaxLength
            Exit Sub
        Next x
    End Sub
    ''' <summary>
    ''' The box text is held in the shared b while SetCurrencyAmounts runs and is then written back
    ''' from b, so whatever that routine leaves in b becomes the box's text.
    ''' </summary>
    Private Sub CheckZeros(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbA01.Validating, tbA02.Validating, tbA03.Validating, tbA04.Validating, tbA05.Validating, tbA06.Validating
        b = sender.text
        SetCurrencyAmounts()
        sender.text = b
    End Sub
    ''' <summary>
    ''' Opening the year list clears the screen and empties and hides lbCodigos7A, so no data from
    ''' the previous year stays visible.
    ''' </summary>
    Private Sub ComboBox1_DropDown(sender As Object, e As EventArgs) Handles ComboBox1.DropDown
        CleanScr()
        lbCodigos7A.MultiColumn = False
        lbCodigos7A.Visible = False
        lbCodigos7A.Items.Clear()
    End Sub
    Private Sub ComboBox1_DropDownClosed(sender As Object, e As EventArgs) Handles ComboBox1.DropDownClosed
        ' The chosen year goes into both AnoInUse and AnoInUseDef. AnoInUse is what the insert
        ' stores as hAno and what the amendment-date check compares against.
        AnoInUse = ComboBox1.Items(ComboBox1.SelectedIndex)
        AnoInUseDef = AnoInUse
        tbA01.Focus()
    End Sub
    ''' <summary>
    ''' Runs after the tax-ID box is validated. A zero result from CheckEmployerSocSec, or cuz equal
    ''' to 5 after VerifySSConsResp, clears the box and returns focus to it. A result of 200 leaves
    ''' the text unchanged.
    ''' </summary>
    Private Sub CheckValSS(sender As Object, e As EventArgs) Handles tbA09.Validated
        If FlagStart = True Then
            Exit Sub
        End If
        c = sender.text
        Dim zy As Byte = CheckEmployerSocSec(c)
        If zy = 0 Then
            sender.Text = ""
            sender.Focus()
            Exit Sub
        End If
        VerifySSConsResp()
        If cuz = 5 Then
            sender.Text = ""
            sender.Focus()
            Exit Sub
        End If
        If zy = 200 Then
            Exit Sub
        End If
        If zy = 0 Then
            sender.Text = CurValue
            sender.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Refreshes ub1 after each key in the tax-ID and name boxes. Only the six amounts decide
    ''' whether it is enabled.
    ''' </summary>
    Private Sub CheckSiHayCant(sender As Object, e As KeyEventArgs) Handles tbA10.KeyUp, tbA09.KeyUp
        VerifySiTieneCantidades()
    End Sub
    Private Sub rbT3_Click(sender As Object, e As EventArgs) Handles rbT3.Click
        If rbT3.Checked = True Then
            Panel5.Enabled = True
        End If
        ' Leaving the amended type clears the three amendment fields and disables Panel5, so their
        ' old values are not saved with an original or duplicate form.
        If rbT3.Checked = False Then
            mFecEnm.Text = ""
            tbRazon.Text = ""
            tbNumOrig.Text = ""
            Panel5.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Checks the amendment date when the field loses focus, using the shared f and tr fields. The
    ''' local tr in the save routines is a different variable. An empty date is accepted. A length
    ''' under 6 clears the field and refocuses it, and any length other than 6 or 8 only clears it.
    ''' </summary>
    Private Sub mFecEnm_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles mFecEnm.Validating
        If FlagStart = True Then
            Exit Sub
        End If
        f = sender.Text
        If f = "" Then
            Exit Sub
        End If
        If Len(f) < 6 Then
            sender.Text = ""
            sender.Focus()
            Exit Sub
        End If
        If Len(f) <> 6 And Len(f) <> 8 Then
            sender.Text = ""
            Exit Sub
        End If
        VerificarFechaEsp(f)
        ' VerificarFechaEsp marks a rejected date by setting tr to 255. Any rejection puts
        ' CurValue back in the box and keeps focus there.
        If tr = 255 Then
            sender.Text = CurValue
            sender.Focus()
            Exit Sub
        End If
        ' The four characters from index 6 are treated as the year and may be at most one year
        ' past AnoInUse. With AnoInUse 2023, a year of 2024 passes and 2025 is rejected.
        If f.Substring(6, 4) > AnoInUse + 1 Then
            tr = 255
        End If
        If tr = 255 Then
            sender.Text = CurValue
            sender.Focus()
            Exit Sub
        End If
        ' Years before 1900 set answer to 0 and restore CurValue. Otherwise f is written back, so
        ' any change made to the shared f during the checks reaches the box.
        Dim ax As Long = f.Substring(6, 4)
        If ax < 1900 Then
            answer = 0
            sender.Text = CurValue
            sender.Focus()
        Else
            sender.Text = f
        End If
    End Sub
End Class
