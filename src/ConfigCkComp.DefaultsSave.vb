Imports System.IO
Imports MySqlConnector
Imports Ionic.Zip
Imports System.Drawing.Printing
Imports System.Security.Cryptography

Imports nsoftware.InQB
Imports Gnostice.PDFOne
Imports Gnostice.PDFOne.PDFPrinter

Partial Public Class ConfigCkComp
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the DRATAVIO default check layout. If the file is missing, the NoDratavioCkDefault message is
    ''' shown and nothing on screen changes.
    ''' </summary>
    Private Sub LoadDefaultCkConfDRATAVIO()
        FileTemp = AppDir + "DratavioCkDef.sppr"
        If Not File.Exists(FileTemp) Then
            MsgId = "NoDratavioCkDefault"
            ErrMsgDialog.ShowDialog()
        Else
            ' The screen is cleared and only the check panel is shown before any label is filled,
            ' so labels from an earlier layout do not stay visible.
            LimpiarPantalla()
            PanelCk.Visible = True
            PanelTal1.Visible = False
            PanelTal2.Visible = False
            rb1.Checked = True
            ' i2, i3 and i4 are separate write cursors into lbNuev, lbTal1 and lbTal2. Each record
            ' goes to the next free slot of its own array, so records with parts 1, 2, 1 fill
            ' lbNuev(0), lbTal1(0) and then lbNuev(1).
            i2 = 0 : i3 = 0 : i4 = 0
            FileInUse = FreeFile()
            ' LockReadWrite keeps any other process from opening the file while it is being read.
            FileOpen(FileInUse, FileTemp, OpenMode.Binary, OpenAccess.ReadWrite, OpenShare.LockReadWrite)
            Try
                ' The first record is a header, not a field: only its tPos is used, to pick rbc1,
                ' rbc2 or rbc3. Any other tPos value leaves the radio buttons as they were.
                FileGet(FileInUse, CkDatos, -1)
                If CkDatos.tPos = 1 Then rbc1.Checked = True
                If CkDatos.tPos = 2 Then rbc2.Checked = True
                If CkDatos.tPos = 3 Then rbc3.Checked = True
                ' FileGet with -1 reads the next record from the current position, so records are
                ' taken in file order until EOF.
                Do While Not EOF(FileInUse)
                    FileGet(FileInUse, CkDatos, -1)
                    If CkDatos.EnQueParte = 1 Then
                        '------------------------------------------------------------------------------------------------------------
                        '+++ NUEVO COMPROBANTE +++
                        '------------------------------------------------------------------------------------------------------------
                        lbNuev(i2).Font = CkFont
                        ' Tag stores the label's slot index within its own array.
                        lbNuev(i2).Tag = i2
                        lbNuev(i2).Top = CkDatos.tPos
                        lbNuev(i2).Left = CkDatos.lPos
                        lbNuev(i2).Text = Trim(CkDatos.nCampo)
                        b = CkDatos.nCampo
                        ' For the amount-in-words field, b gets a long sample sentence while the
                        ' label keeps the field name.
                        If b = "Cantidad Alfabética" Then b = "Novecientos noventa y nueve mil novecientos noventa y nueve con 99/100"
                        lbNuev(i2).Visible = True
                        i2 += 1 : Ln += 1
                    End If
                    ' Part 2 records go to the stub labels in lbTal1, with the same font and
                    ' placement steps as part 1.
                    If CkDatos.EnQueParte = 2 Then
                        '------------------------------------------------------------------------------------------------------
                        '+++ TALON +++
                        '------------------------------------------------------------------------------------------------------------
                        lbTal1(i3).Font = CkFont
                        lbTal1(i3).Tag = i3
                        lbTal1(i3).Top = CkDatos.tPos
                        lbTal1(i3).Left = CkDatos.lPos
                        lbTal1(i3).Text = Trim(CkDatos.nCampo)
                        b = CkDatos.nCampo
                        If b = "Cantidad Alfabética" Then b = "Novecientos noventa y nueve mil novecientos noventa y nueve con 99/100"
                        lbTal1(i3).Visible = True : i3 += 1 : Lm += 1
                    End If
                    ' Part 3 records go to lbTal2. A record whose EnQueParte is not 1, 2 or 3 is
                    ' read and dropped.
                    If CkDatos.EnQueParte = 3 Then
                        '------------------------------------------------------------------------------------------------------------
                        '+++ CUERPO +++
                        '------------------------------------------------------------------------------------------------------------
                        lbTal2(i4).Font = CkFont
                        lbTal2(i4).Tag = i4
                        lbTal2(i4).Top = CkDatos.tPos
                        lbTal2(i4).Left = CkDatos.lPos
                        lbTal2(i4).Text = Trim(CkDatos.nCampo)
                        b = CkDatos.nCampo
                        If b = "Cantidad Alfabética" Then b = "Novecientos noventa y nueve mil novecientos noventa y nueve con 99/100"
                        lbTal2(i4).Visible = True
                        i4 += 1 : Lz += 1
                    End If
                Loop
                FileClose(FileInUse)
                ' The form is repainted once, after every label has been placed, rather than once
                ' per label.
                Me.Refresh()
            Catch ex As Exception
                FileClose(FileInUse)
                ' Any read error, including more records in one part than its label array can
                ' hold, is shown in a message box. Labels filled before the error stay on screen.
                MsgBox(ex.Message)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Loads the receipt default layout into lbCom. This file has no header record, so every record
    ''' from the first one on is a field, and EnQueParte is not looked at.
    ''' </summary>
    Private Sub LoadDefaultComproConf()
        LimpiarPantalla()
        FileInUse = FreeFile()
        FileTemp = AppDir + "ComproDefault.sppr"
        FileOpen(FileInUse, FileTemp, OpenMode.Binary, OpenAccess.ReadWrite, OpenShare.LockReadWrite)
        ' i2 is shared with the check loaders but restarts at 0 here, so receipt slots fill from
        ' lbCom(0) upward.
        i2 = 0
        Try
            Do While Not EOF(FileInUse)
                FileGet(FileInUse, CkDatos, -1)
                ' Receipt labels use ComproFont rather than CkFont.
                lbCom(i2).Font = ComproFont
                lbCom(i2).Tag = i2
                lbCom(i2).Top = CkDatos.tPos
                lbCom(i2).Left = CkDatos.lPos
                lbCom(i2).Text = Trim(CkDatos.nCampo)
                b = CkDatos.nCampo
                lbCom(i2).Visible = True
                i2 += 1 : Ln += 1
            Loop
            FileClose(FileInUse)
        Catch ex As Exception
            FileClose(FileInUse)
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Same steps as LoadDefaultCkConfDRATAVIO, but it reads CkDefault.sppr. A header record selects
    ''' rbc1 to rbc3, then each field record goes to lbNuev, lbTal1 or lbTal2 according to its
    ''' EnQueParte.
    ''' </summary>
    Private Sub LoadDefaultCkConf()
        LimpiarPantalla()
        PanelCk.Visible = True
        PanelTal1.Visible = False
        PanelTal2.Visible = False
        rb1.Checked = True
        i2 = 0 : i3 = 0 : i4 = 0
        FileInUse = FreeFile()
        FileTemp = AppDir + "CkDefault.sppr"
        FileOpen(FileInUse, FileTemp, OpenMode.Binary, OpenAccess.ReadWrite, OpenShare.LockReadWrite)
        Try
            FileGet(FileInUse, CkDatos, -1)
            If CkDatos.tPos = 1 Then rbc1.Checked = True
            If CkDatos.tPos = 2 Then rbc2.Checked = True
            If CkDatos.tPos = 3 Then rbc3.Checked = True
            Do While Not EOF(FileInUse)
                FileGet(FileInUse, CkDatos, -1)
                If CkDatos.EnQueParte = 1 Then
                    '------------------------------------------------------------------------------------------------------------
                    '+++ NUEVO COMPROBANTE +++
                    '------------------------------------------------------------------------------------------------------------
                    lbNuev(i2).Font = CkFont
                    lbNuev(i2).Tag = i2
                    lbNuev(i2).Top = CkDatos.tPos
                    lbNuev(i2).Left = CkDatos.lPos
                    lbNuev(i2).Text = Trim(CkDatos.nCampo)
                    b = CkDatos.nCampo
                    If b = "Cantidad Alfabética" Then b = "Novecientos noventa y nueve mil novecientos noventa y nueve con 99/100"
                    lbNuev(i2).Visible = True
                    i2 += 1 : Ln += 1
                End If
                If CkDatos.EnQueParte = 2 Then
                    '------------------------------------------------------------------------------------------------------------
                    '+++ TALON +++
                    '------------------------------------------------------------------------------------------------------------
                    lbTal1(i3).Font = CkFont
                    lbTal1(i3).Tag = i3
                    lbTal1(i3).Top = CkDatos.tPos
                    lbTal1(i3).Left = CkDatos.lPos
                    lbTal1(i3).Text = Trim(CkDatos.nCampo)
                    b = CkDatos.nCampo
                    If b = "Cantidad Alfabética" Then b = "Novecientos noventa y nueve mil novecientos noventa y nueve con 99/100"
                    lbTal1(i3).Visible = True : i3 += 1 : Lm += 1
                End If
                If CkDatos.EnQueParte = 3 Then
                    '------------------------------------------------------------------------------------------------------------
                    '+++ CUERPO +++
                    '------------------------------------------------------------------------------------------------------------
                    lbTal2(i4).Font = CkFont
                    lbTal2(i4).Tag = i4
                    lbTal2(i4).Top = CkDatos.tPos
                    lbTal2(i4).Left = CkDatos.lPos
                    lbTal2(i4).Text = Trim(CkDatos.nCampo)
                    b = CkDatos.nCampo
                    If b = "Cantidad Alfabética" Then b = "Novecientos noventa y nueve mil novecientos noventa y nueve con 99/100"
                    lbTal2(i4).Visible = True
                    i4 += 1 : Lz += 1
                End If
            Loop
            FileClose(FileInUse)
            Me.Refresh()
        Catch ex As Exception
            FileClose(FileInUse)
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Replaces the whole comprobanteconf table with the current lbCom layout, then writes the same
    ''' layout to the default file if cb2 is ticked.
    ''' </summary>
    Private Sub SaveComproUsuario()
        '+++ SAVE TO DATABASE TABLE comprobanteconf +++
        sql = "DELETE FROM comprobanteconf"
        Dim constr As String = GetMariaConString()
        Using con As New MySqlConnection(constr)
            con.Open()
            Using scope As MySqlTransaction = con.BeginTransaction()
                Using cmd As MySqlCommand = con.CreateCommand()
                    ' Every insert is bound to the transaction, so they are all committed together
                    ' at the end.
                    cmd.Transaction = scope
                    Try
                        ' The delete runs inside the transaction, so a rollback keeps the layout
                        ' saved before.
                        cmd.CommandText = sql : cmd.ExecuteNonQuery()
                        i = 0
                        Do
                            ' Labels tagged 1299 are skipped and also miss the end check below, so
                            ' the walk just moves on to the next index.
                            If lbCom(i).Tag <> 1299 Then
                                Dim sc As String = Trim(lbCom(i).Text)
                                If sc Is Nothing Then sc = ""
                                ' Parameters are cleared on each pass because the same command
                                ' object is reused for every row.
                                cmd.CommandText = "INSERT INTO comprobanteconf (comTPos, comLPos, comNomCampo) VALUES (@tpos, @lpos, @nom)"
                                cmd.Parameters.Clear()
                                cmd.Parameters.AddWithValue("@tpos", lbCom(i).Top)
                                cmd.Parameters.AddWithValue("@lpos", lbCom(i).Left)
                                cmd.Parameters.AddWithValue("@nom", sc)
                                cmd.ExecuteNonQuery()
                                ' The walk stops at the last label whose next label has empty
                                ' text. For example, with text in lbCom(0) to lbCom(2) and
                                ' lbCom(3) empty, three rows are inserted and the loop exits at i
                                ' = 2. Otherwise it ends after index 138.
                                If lbCom(i + 1).Text = "" Then Exit Do
                            End If
                            i += 1
                        Loop While i <= 138
                        scope.Commit()
                    Catch ex As Exception
                        Try
                            ' Rollback has its own Try, so a failure while rolling back does not
                            ' hide the original error shown next.
                            scope.Rollback()
                        Catch
                        End Try
                        MsgBox(ex.Message)
                    End Try
                End Using
            End Using
        End Using
        ' This runs after the database step whether that step succeeded or failed, because the
        ' Catch above only shows a message.
        If cb2.Checked = True Then SaveDefaultConfCompro()
    End Sub
    ''' <summary>
    ''' Replaces ckconf with the current check layout: one header row, then one row for each field
    ''' of the three parts.
    ''' </summary>
    Private Sub SaveCkUsuario()
        '+++ SAVE TO DATABASE TABLE ckconf +++
        sql = "DELETE FROM ckconf"
        Dim SC As String
        Dim constr As String = GetMariaConString()
        Try
            Using con As New MySqlConnection(constr)
                con.Open()
                Using scope As MySqlTransaction = con.BeginTransaction()
                    Using cmd As MySqlCommand = con.CreateCommand()
                        cmd.Transaction = scope
                        ' The delete is part of the transaction, so a failed insert leaves the old rows.
                        cmd.CommandText = sql : cmd.ExecuteNonQuery()
                        ' cuy becomes 1, 2 or 3 from the checked radio button. If none is checked,
                        ' it keeps its earlier value.
                        If rbc1.Checked = True Then cuy = 1
                        If rbc2.Checked = True Then cuy = 2
                        If rbc3.Checked = True Then cuy = 3
                        ' The header row has the name pos@, left 0 and ckDondeVa 0, and its ckTPos
                        ' carries the radio choice. This matches the header record the file
                        ' loaders read first.
                        cmd.CommandText = "INSERT INTO ckconf (ckTPos, ckLPos, ckNomCampo, ckDondeVa) VALUES (@tpos, @lpos, @nom, @donde)"
                        cmd.Parameters.Clear()
                        cmd.Parameters.AddWithValue("@tpos", cuy)
                        cmd.Parameters.AddWithValue("@lpos", 0)
                        cmd.Parameters.AddWithValue("@nom", "pos@")
                        cmd.Parameters.AddWithValue("@donde", 0)
                        cmd.ExecuteNonQuery()
                        i = 0
                        Do
                            If lbNuev(i).Tag <> 1299 Then
                                SC = Trim(lbNuev(i).Text)
                                If SC Is Nothing Then SC = ""
                                ' A label showing the long sample amount is saved under the field
                                ' name Cantidad Alfabética, so the stored layout keeps the name
                                ' rather than the sample text.
                                If SC = "Novecientos noventa y nueve mil novecientos noventa y nueve con 99/100" Then SC = "Cantidad Alfabética"
                                cmd.CommandText = "INSERT INTO ckconf (ckTPos, ckLPos, ckNomCampo, ckDondeVa) VALUES (@tpos, @lpos, @nom, @donde)"
                                cmd.Parameters.Clear()
                                cmd.Parameters.AddWithValue("@tpos", lbNuev(i).Top)
                                cmd.Parameters.AddWithValue("@lpos", lbNuev(i).Left)
                                cmd.Parameters.AddWithValue("@nom", SC)
                                ' ckDondeVa records which part a row belongs to: 1 for lbNuev, 2
                                ' for lbTal1, 3 for lbTal2. These are the same numbers EnQueParte
                                ' uses in the files.
                                cmd.Parameters.AddWithValue("@donde", 1)
                                cmd.ExecuteNonQuery()
                                If lbNuev(i + 1).Text = "" Then Exit Do
                            End If
                            i += 1
                        Loop While i <= 138
                        ' i is reset so each part's array is walked from index 0, using the same
                        ' skip and stop rules as the first part.
                        i = 0
                        Do
                            If lbTal1(i).Tag <> 1299 Then
                                SC = Trim(lbTal1(i).Text)
                                If SC Is Nothing Then SC = ""
                                If SC = "Novecientos noventa y nueve mil novecientos noventa y nueve con 99/100" Then SC = "Cantidad Alfabética"
                                cmd.CommandText = "INSERT INTO ckconf (ckTPos, ckLPos, ckNomCampo, ckDondeVa) VALUES (@tpos, @lpos, @nom, @donde)"
                                cmd.Parameters.Clear()
                                cmd.Parameters.AddWithValue("@tpos", lbTal1(i).Top)
                                cmd.Parameters.AddWithValue("@lpos", lbTal1(i).Left)
                                cmd.Parameters.AddWithValue("@nom", SC)
                                cmd.Parameters.AddWithValue("@donde", 2)
                                cmd.ExecuteNonQuery()
                                If lbTal1(i + 1).Text = "" Then Exit Do
                            End If
                            i += 1
                        Loop While i <= 138
                        i = 0
                        Do
                            If lbTal2(i).Tag <> 1299 Then
                                SC = Trim(lbTal2(i).Text)
                                If SC Is Nothing Then SC = ""
                                If SC = "Novecientos noventa y nueve mil novecientos noventa y nueve con 99/100" Then SC = "Cantidad Alfabética"
                                cmd.CommandText = "INSERT INTO ckconf (ckTPos, ckLPos, ckNomCampo, ckDondeVa) VALUES (@tpos, @lpos, @nom, @donde)"
                                cmd.Parameters.Clear()
                                cmd.Parameters.AddWithValue("@tpos", lbTal2(i).Top)
                                cmd.Parameters.AddWithValue("@lpos", lbTal2(i).Left)
                                cmd.Parameters.AddWithValue("@nom", SC)
                                cmd.Parameters.AddWithValue("@donde", 3)
                                cmd.ExecuteNonQuery()
                                If lbTal2(i + 1).Text = "" Then Exit Do
                            End If
                            i += 1
                        Loop While i <= 138
                        ' The commit happens only after all three parts are inserted. If any
                        ' insert throws, the transaction is disposed without a commit and the
                        ' Catch below shows the error.
                        scope.Commit()
                    End Using
                End Using
            End Using
            ' The check default file is rewritten only when cb1 is ticked and the commit went
            ' through, because an exception jumps past this line.
            If cb1.Checked = True Then SaveDefaultConfCk()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Rewrites ComproDefault.sppr from lbCom in the format LoadDefaultComproConf reads: plain
    ''' field records with no header.
    ''' </summary>
    Private Sub SaveDefaultConfCompro()
        FileInUse = FreeFile()
        FileTemp = AppDir + "ComproDefault.sppr"
        ' The old file is deleted first, so the new one holds only the records written now and
        ' nothing left over from a longer earlier layout.
        File.Delete(FileTemp)
        FileOpen(FileInUse, FileTemp, OpenMode.Binary, OpenAccess.ReadWrite, OpenShare.LockReadWrite)
        i2 = 0
        Try
            i = 0
            Do
                '------------------------------------------------------------------------------------------------------------
                '+++ COMPROBANTE +++
                '------------------------------------------------------------------------------------------------------------
                If lbCom(i).Tag <> 1299 Then
                    ' EnQueParte is not set here and keeps whatever value CkDatos last held; the
                    ' receipt loader never reads it.
                    CkDatos.tPos = lbCom(i).Top
                    CkDatos.lPos = lbCom(i).Left
                    CkDatos.nCampo = Trim(lbCom(i).Text)
                    ' FilePut without a record number writes at the current position. This gives
                    ' one record per non-skipped label, in array order.
                    FilePut(FileInUse, CkDatos)
                    ' Uses the same stop rule as the database save, so the file and
                    ' comprobanteconf end up with the same rows.
                    If lbCom(i + 1).Text = "" Then Exit Do
                    i2 += 1
                End If
                i += 1
            Loop While i <= 138
            FileClose(FileInUse)
        Catch ex As Exception
            FileClose(FileInUse)
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
