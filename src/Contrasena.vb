''' <summary>
''' Dialog that sets, changes, clears or checks the stored application password, picking its mode
''' from Variables.FicE when it loads. Panel up1 with tbCsna1 checks the password, and panel up2
''' takes a new password twice or, when one already exists, the current one followed by the new one
''' twice. Every check reads sCsna from the first sysdat row through MySqlConnector and runs
''' non-empty values through ConvAlfToPalabra before comparing with the typed text. Saves go through
''' ConvPalabraToAlf and update the sysdat rows. A successful check sets FicE to 144, which
''' tbCsna1_KeyDown uses to close. MdiMain.Timer2 is stopped while the form is open.
''' </summary>
Public Class Contrasena

    ''' <summary>
    ''' Holds the typed password the handlers compare or save; SaveNewCsna overwrites it with its
    ''' converted form.
    ''' </summary>
    Dim CP As String
    ''' <summary>
    ''' Holds the stored sCsna value after conversion, reset to empty before each read.
    ''' </summary>
    Dim CS As String
    ''' <summary>
    ''' Counts failed checks from tbCsna1; once it reaches 5, the next Enter closes the form.
    ''' </summary>
    Dim tm As Byte

    ''' <summary>
    ''' Load always disables Timer2, but here it is turned back on only when Demo is "Si".
    ''' </summary>
    Private Sub Contrasena_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        If Variables.Demo = "Si" Then MdiMain.Timer2.Enabled = True
    End Sub

    Private Sub Contrasena_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        MdiMain.Timer2.Enabled = False
        ' Switching to 118 makes the tbCsna2/tbCsna3 handlers treat tbCsna2 as the current
        ' password and tbCsna3/tbCsna4 as the new one; any FicE other than 101, 117 or 118 shows
        ' no panel.
        If Variables.FicE = 117 And FilesDef.UC(22) <> "" Then                                          ' Manda a poner Contraseña, pero primero quita la vieja
            Variables.FicE = 118
            up2.Location = New Point(4, 5)
            lbCsna2.Text = "Entre la Contraseña"
            lbCsna4.Visible = True
            tbCsna4.Visible = True
            up2.BringToFront()
            up2.Visible = True
            tbCsna2.Text = ""
            tbCsna2.Focus()
        ElseIf Variables.FicE = 117 Then                                                                ' Manda a poner Contraseña (Se omite pedir la actual)
            up2.Location = New Point(4, 5)
            lbCsna2.Text = "Entre la Contraseña"
            up2.BringToFront()
            up2.Visible = True
            tbCsna2.Text = ""
            tbCsna2.Focus()
        ElseIf Variables.FicE = 101 Then
            up1.Location = New Point(4, 5)
            up1.BringToFront()
            up1.Visible = True
            tbCsna1.Text = ""
            tbCsna1.Focus()
        End If
    End Sub

    Private Sub tbCsna1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tbCsna1.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        ' Example: after five mismatches tm is 5, so this Enter closes and disposes the form.
        If tm = 5 Then Close() : Dispose()

        If Variables.FicE = 101 Then
            CP = Trim(tbCsna1.Text)
            If CP <> "" And CP = "<CLAVE_MAESTRA>" Then                                                                            ' Clave para que borre todo el password
                CP = ""
                ' DeleteCsna closes and disposes the form, so the handler leaves straight away.
                DeleteCsna()
                Exit Sub
            End If

            ' An empty entry is ignored and does not count as an attempt.
            If e.KeyCode = Keys.Enter And CP <> "" Then
                ReadToCompare()
                ' ReadToCompare sets FicE to 144 only on a match; any mismatch or read failure
                ' adds one to tm.
                If Variables.FicE = 144 Then Close() : Dispose() Else tm += 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' In mode 117 an empty field keeps focus, and a filled one moves to a cleared tbCsna3; in 118
    ''' it moves on without clearing.
    ''' </summary>
    Private Sub tbCsna2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tbCsna2.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Variables.FicE = 117 Then
                If tbCsna2.Text = "" Then
                    tbCsna2.Focus()
                Else
                    tbCsna3.Text = ""
                    tbCsna3.Focus()
                End If
            ElseIf Variables.FicE = 118 And tbCsna2.Text <> "" Then
                tbCsna3.Focus()
            Else
            End If
        Else
        End If
    End Sub

    ''' <summary>
    ''' Shared by tbCsna3 and tbCsna4; the 117 and 118 branches are separate If blocks, and FicE
    ''' stays 117 after a save, so the second block is skipped.
    ''' </summary>
    Private Sub tbCsna3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tbCsna3.KeyDown, tbCsna4.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Variables.FicE = 117 Then
                If tbCsna3.Text = "" Then
                    tbCsna3.Focus()
                Else
                    If tbCsna2.Text <> "" And tbCsna3.Text <> "" Then
                        ' Both entries must be equal; a mismatch empties both fields and starts
                        ' over at tbCsna2.
                        If tbCsna2.Text = tbCsna3.Text Then
                            CP = tbCsna2.Text
                            SaveNewCsna()
                            Dispose()
                        Else
                            tbCsna2.Text = ""
                            tbCsna3.Text = ""
                            tbCsna2.Focus()
                            Exit Sub
                        End If
                    End If
                End If
            End If

            ' In mode 118 an empty tbCsna3 means the password is to be removed, so a confirmation
            ' is asked first through ErrMsgDialog.
            If Variables.FicE = 118 Then
                If tbCsna3.Text = "" Then
                    Variables.MsgId = "SegEliminarCsna"
                    ErrMsgDialog.ShowDialog()
                    If Variables.answer = 1 Then                                                                            'Se va a tratar de salir, en vez de borrar la contraseña
                        tbCsna3.Focus()
                        Exit Sub
                    Else
                        ' Any answer other than 1 checks the current password; because tbCsna3 is
                        ' empty, a match then deletes it.
                        CP = tbCsna2.Text
                        ReadToVerifyCsnaCorrecta()
                    End If
                Else
                    If tbCsna4.Text = "" Then
                        tbCsna4.Focus()
                    Else
                        ' The new password must be typed the same twice before the current one in
                        ' tbCsna2 is checked against the database.
                        If tbCsna3.Text <> "" And tbCsna4.Text <> "" Then
                            If tbCsna3.Text = tbCsna4.Text Then
                                CP = tbCsna2.Text
                                ReadToVerifyCsnaCorrecta()
                            ElseIf tbCsna3.Text <> tbCsna4.Text Then
                                tbCsna4.Text = ""
                                tbCsna3.Text = ""
                                tbCsna3.Focus()
                            Else
                            End If
                        Else
                        End If
                    End If
                End If
            Else
            End If
        Else
        End If
    End Sub

    ''' <summary>
    ''' Checks CP against the stored password for the change and remove path. A missing row or a
    ''' read error clears tbCsna2 and returns without any message.
    ''' </summary>
    Private Sub ReadToVerifyCsnaCorrecta()
        CS = ""
        Using cn As New MySqlConnector.MySqlConnection(Database.GetMariaConString)
            cn.Open()
            Dim sb1 As String = "SELECT sCsna FROM sysdat LIMIT 1;"
            Using cmd As New MySqlConnector.MySqlCommand(sb1, cn)
                Try
                    Using reader = cmd.ExecuteReader
                        If Not reader.Read Then
                            tbCsna2.Text = ""
                            tbCsna2.Focus()
                            Refresh()
                            Exit Sub
                        End If

                        ' A NULL column leaves CS empty.
                        If Not reader.IsDBNull(reader.GetOrdinal("sCsna")) Then CS = reader.Item("sCsna").ToString
                    End Using
                Catch ex As Exception
                    tbCsna2.Text = ""
                    tbCsna2.Focus()
                    Refresh()
                    Exit Sub
                End Try
            End Using
        End Using

        ' Only non-empty values are converted, so an empty or NULL column compares as an empty
        ' string.
        If CS <> "" Then CS = DratavioFunctions.ConvAlfToPalabra(CS)

        ' On a mismatch all three fields are cleared and the "ContrasenaOrigMal" message is shown,
        ' leaving the stored value unchanged.
        If CP <> CS Then
            tbCsna2.Text = ""
            tbCsna3.Text = ""
            tbCsna4.Text = ""
            Variables.MsgId = "ContrasenaOrigMal"
            ErrMsgDialog.ShowDialog()
            tbCsna2.Focus()
            Refresh()
            Exit Sub
        Else
            ' On a match the new password comes from tbCsna3: empty deletes and anything else
            ' saves, and both of those close the form.
            CP = tbCsna3.Text
            If CP = "" Then DeleteCsna() Else SaveNewCsna()
            Variables.FicE = 144
        End If
    End Sub

    ''' <summary>
    ''' Same read as ReadToVerifyCsnaCorrecta but for the tbCsna1 check; a mismatch clears the field
    ''' without any message.
    ''' </summary>
    Private Sub ReadToCompare()
        CS = ""
        Using cn As New MySqlConnector.MySqlConnection(Database.GetMariaConString)
            cn.Open()
            Dim sb1 As String = "SELECT sCsna FROM sysdat LIMIT 1;"
            Using cmd As New MySqlConnector.MySqlCommand(sb1, cn)
                Try
                    Using reader = cmd.ExecuteReader
                        If Not reader.Read Then
                            tbCsna1.Text = ""
                            tbCsna1.Focus()
                            Refresh()
                            Exit Sub
                        End If

                        If Not reader.IsDBNull(reader.GetOrdinal("sCsna")) Then CS = reader.Item("sCsna").ToString
                    End Using
                Catch
                    tbCsna1.Text = ""
                    tbCsna1.Focus()
                    Refresh()
                    Exit Sub
                End Try
            End Using
        End Using

        If CS <> "" Then CS = DratavioFunctions.ConvAlfToPalabra(CS)

        If CP <> CS Then
            tbCsna1.Text = ""
            tbCsna1.Focus()
            Refresh()
        Else
            Variables.FicE = 144
        End If
    End Sub

    Private Sub SaveNewCsna()
        ' The password is stored after ConvPalabraToAlf, while both readers pass the stored value
        ' through ConvAlfToPalabra before comparing.
        CP = DratavioFunctions.ConvPalabraToAlf(CP)

        Using cn As New MySqlConnector.MySqlConnection(Database.GetMariaConString)
            cn.Open()
            Dim tx As MySqlConnector.MySqlTransaction = cn.BeginTransaction()
            Try
                ' No WHERE clause, so every sysdat row is updated; the readers take one row with
                ' LIMIT 1.
                Dim sb As String = "UPDATE sysdat SET sCsna=@csna;"
                Using CmI As New MySqlConnector.MySqlCommand(sb, cn, tx)
                    CmI.Parameters.AddWithValue("@csna", CP)
                    CmI.ExecuteNonQuery()
                End Using

                tx.Commit()

            Catch ex As Exception
                ' The rollback is wrapped so that a failing rollback cannot stop the original
                ' error from being shown.
                Try : tx.Rollback() : Catch : End Try
                MsgBox(ex.Message)

            End Try
        End Using
        ' The form closes whether or not the update succeeded.
        Me.Close()
    End Sub

    Private Sub DeleteCsna()
        Using cn As New MySqlConnector.MySqlConnection(Database.GetMariaConString)
            cn.Open()
            Dim tx As MySqlConnector.MySqlTransaction = cn.BeginTransaction()
            Try
                ' Writes an empty string rather than NULL; both readers treat the two the same
                ' way.
                Dim sb As String = "UPDATE sysdat SET sCsna='';"
                Using CmI As New MySqlConnector.MySqlCommand(sb, cn, tx)
                    CmI.ExecuteNonQuery()
                End Using

                tx.Commit()

            Catch ex As Exception
                Try : tx.Rollback() : Catch : End Try
                MsgBox(ex.Message)

            End Try
        End Using
        ' FilesDef.UC(22) is cleared even when the update failed.
        FilesDef.UC(22) = ""
        Me.Close() : Me.Dispose()
    End Sub

    ''' <summary>
    ''' ub1 and ub2 clear FilesDef.UC(22) and close without touching the database.
    ''' </summary>
    Private Sub ub1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ub2.Click, ub1.Click
        FilesDef.UC(22) = ""
        Me.Close()
    End Sub

    ''' <summary>
    ''' Places up3 over the other panels; ub4 hides it again.
    ''' </summary>
    Private Sub ub3_Click(sender As Object, e As EventArgs) Handles ub3.Click
        up3.Location = New Point(4, 5)
        up3.Visible = True
        up3.BringToFront()
    End Sub

    ''' <summary>
    ''' Random.Next excludes its upper bound, so each character is code 32 to 125. Example: iLength
    ''' 3 gives three such characters, and 0 or less gives an empty string. A new Random is seeded
    ''' on each call.
    ''' </summary>
    Public Function GetRandomString(ByVal iLength As Integer) As String
        Dim sAns As String = ""
        Dim RNGen As New Random()
        For x As Integer = 1 To iLength
            sAns = sAns & ChrW(RNGen.Next(32, 126))                                 ' todos angloamericano sin acento ni ñ.

        Next
        Return sAns
    End Function

    ''' <summary>
    ''' Toggles masking of tbCsna1 between "*" and none.
    ''' </summary>
    Private Sub PictureBox2_Click(sender As Object, e As EventArgs) Handles PictureBox2.Click
        If tbCsna1.PasswordChar = "*" Then
            tbCsna1.PasswordChar = vbNullChar
            tbCsna1.Focus()
        ElseIf tbCsna1.PasswordChar = vbNullChar Then
            tbCsna1.PasswordChar = "*"
            tbCsna1.Focus()
        End If
    End Sub

    ''' <summary>
    ''' tbCsna2's state decides the toggle and tbCsna3 follows it, while tbCsna4 keeps its mask; any
    ''' other mask character only moves the focus.
    ''' </summary>
    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        If tbCsna2.PasswordChar = "*" Then
            tbCsna2.PasswordChar = vbNullChar
            tbCsna3.PasswordChar = vbNullChar
        ElseIf tbCsna2.PasswordChar = vbNullChar Then
            tbCsna2.PasswordChar = "*"
            tbCsna3.PasswordChar = "*"
        Else
            tbCsna2.Focus()
        End If
    End Sub

    Private Sub ub4_Click(sender As Object, e As EventArgs) Handles ub4.Click
        up3.Visible = False
    End Sub

    ''' <summary>
    ''' Has no Handles clause and opens a web address through the system shell.
    ''' </summary>
    Private Sub ub5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        System.Diagnostics.Process.Start("http://www.proveedor.example/producto")
    End Sub

End Class
