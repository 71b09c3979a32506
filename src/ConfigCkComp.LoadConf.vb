Partial Public Class ConfigCkComp
    Inherits System.Windows.Forms.Form

    ' Cheques
    ' Comprobantes

    ''' <summary>
    ''' Moves every label whose BackColor is Pink by 3 pixels for each arrow key press. It works
    ''' only on the first visible panel, in the order cheque, stub 1, stub 2, voucher. For example,
    ''' Up on a pink cheque label at Top 120 leaves it at 117, and Right on one at Left 40 leaves it
    ''' at 43. Keys other than the four arrows, and arrows when no panel is visible, change nothing
    ''' here.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keydata As Keys) As Boolean
            If keydata = (Keys.Up) Then
                If PanelCk.Visible Then
                    For i As Integer = 0 To 138
                        If lbNuev(i).BackColor = Color.Pink Then lbNuev(i).Top = lbNuev(i).Top - 3
                    Next
                    PanelCk.Focus()
                    ' Exit Function stops the later panels from being checked, so only one panel's
                    ' labels move per key press.
                    Exit Function

                End If
                If PanelTal1.Visible Then
                    For i As Integer = 0 To 138
                        If lbTal1(i).BackColor = Color.Pink Then lbTal1(i).Top = lbTal1(i).Top - 3
                    Next
                    PanelTal1.Focus()
                    Exit Function
                End If
                If PanelTal2.Visible Then
                    For i As Integer = 0 To 138
                        If lbTal2(i).BackColor = Color.Pink Then lbTal2(i).Top = lbTal2(i).Top - 3
                    Next
                    PanelTal2.Focus()
                    Exit Function
                End If
                If PanelCompr.Visible Then
                    For i As Integer = 0 To 138
                        If lbCom(i).BackColor = Color.Pink Then lbCom(i).Top = lbCom(i).Top - 3
                    Next
                    PanelCompr.Focus()
                    Exit Function
                End If
            End If
            If keydata = (Keys.Down) Then
                If PanelCk.Visible Then
                    For i As Integer = 0 To 138
                        If lbNuev(i).BackColor = Color.Pink Then lbNuev(i).Top = lbNuev(i).Top + 3
                    Next
                    PanelCk.Focus()
                    Exit Function
                End If
                If PanelTal1.Visible Then
                    For i As Integer = 0 To 138
                        If lbTal1(i).BackColor = Color.Pink Then lbTal1(i).Top = lbTal1(i).Top + 3
                    Next
                    PanelTal1.Focus()
                    Exit Function
                End If
                If PanelTal2.Visible Then
                    For i As Integer = 0 To 138
                        If lbTal2(i).BackColor = Color.Pink Then lbTal2(i).Top = lbTal2(i).Top + 3
                    Next
                    PanelTal2.Focus()
                    Exit Function
                End If
                If PanelCompr.Visible Then
                    For i As Integer = 0 To 138
                        If lbCom(i).BackColor = Color.Pink Then lbCom(i).Top = lbCom(i).Top + 3
                    Next
                    PanelCompr.Focus()
                    Exit Function
                End If
            End If
            If keydata = (Keys.Left) Then
                If PanelCk.Visible Then
                    For i As Integer = 0 To 138
                        If lbNuev(i).BackColor = Color.Pink Then lbNuev(i).Left = lbNuev(i).Left - 3
                    Next
                    PanelCk.Focus()
                    Exit Function
                End If
                If PanelTal1.Visible Then
                    For i As Integer = 0 To 138
                        If lbTal1(i).BackColor = Color.Pink Then lbTal1(i).Left = lbTal1(i).Left - 3
                    Next
                    PanelTal1.Focus()
                    Exit Function
                End If
                If PanelTal2.Visible Then
                    For i As Integer = 0 To 138
                        If lbTal2(i).BackColor = Color.Pink Then lbTal2(i).Left = lbTal2(i).Left - 3
                    Next
                    PanelTal2.Focus()
                    Exit Function
                End If
                If PanelCompr.Visible Then
                    For i As Integer = 0 To 138
                        If lbCom(i).BackColor = Color.Pink Then lbCom(i).Left = lbCom(i).Left - 3
                    Next
                    PanelCompr.Focus()
                    Exit Function
                End If
            End If
            ' The Right case uses nested Else branches instead of Exit Function, which gives the
            ' same panel priority as the other three directions.
            If keydata = (Keys.Right) Then
                If PanelCk.Visible Then
                    For i As Integer = 0 To 138
                        If lbNuev(i).BackColor = Color.Pink Then lbNuev(i).Left = lbNuev(i).Left + 3
                    Next
                    PanelCk.Focus()
                Else
                    If PanelTal1.Visible Then
                        For i As Integer = 0 To 138
                            If lbTal1(i).BackColor = Color.Pink Then lbTal1(i).Left = lbTal1(i).Left + 3
                        Next
                        PanelTal1.Focus()
                    Else
                        If PanelTal2.Visible Then
                            For i As Integer = 0 To 138
                                If lbTal2(i).BackColor = Color.Pink Then lbTal2(i).Left = lbTal2(i).Left + 3
                            Next
                            PanelTal2.Focus()
                        Else
                            If PanelCompr.Visible Then
                                For i As Integer = 0 To 138
                                    If lbCom(i).BackColor = Color.Pink Then lbCom(i).Left = lbCom(i).Left + 3
                                Next
                                PanelCompr.Focus()
                            Else

                            End If
                        End If
                    End If

                End If
            Else

            End If



    End Function


    ''' <summary>
    ''' Builds 139 hidden, auto-sizing labels for each of the four panels. Each label is tagged with
    ''' its array index and wired to its array's MouseDown and GiveFeedback handlers. CkFont must
    ''' already be set, so GetFuenteCks has to run first, and the arrays must already have room for
    ''' indices 0 to 138. Voucher labels also start in CkFont; the load routines switch them to
    ''' ComproFont as they place them.
    ''' </summary>
    Private Sub CreateLabelArray()

        ' Cheques
        For i = 0 To 138
            lbNuev(i) = New Label
            lbNuev(i).Font = CkFont
            lbNuev(i).Text = ""
            lbNuev(i).Tag = i
            lbNuev(i).AutoSize = True
            lbNuev(i).Visible = False
            AddHandler lbNuev(i).MouseDown, AddressOf lbNuev_MouseDown
            AddHandler lbNuev(i).GiveFeedback, AddressOf lbNuev_GiveFeedback
        Next i
        ' AddRange puts all labels on the panel in one call. They stay hidden until a load routine
        ' gives them text and makes them visible.
        PanelCk.Controls.AddRange(lbNuev)

        For i = 0 To 138
            lbTal1(i) = New Label
            lbTal1(i).Font = CkFont
            lbTal1(i).Text = ""
            lbTal1(i).Tag = i
            lbTal1(i).AutoSize = True
            lbTal1(i).Visible = False

            AddHandler lbTal1(i).MouseDown, AddressOf lbTal1_MouseDown
            AddHandler lbTal1(i).GiveFeedback, AddressOf lbTal1_GiveFeedback

        Next i
        PanelTal1.Controls.AddRange(lbTal1)

        For i = 0 To 138
            lbTal2(i) = New Label
            lbTal2(i).Font = CkFont
            lbTal2(i).Text = ""
            lbTal2(i).Tag = i
            lbTal2(i).AutoSize = True
            lbTal2(i).Visible = False

            AddHandler lbTal2(i).MouseDown, AddressOf lbTal2_MouseDown
            AddHandler lbTal2(i).GiveFeedback, AddressOf lbTal2_GiveFeedback

        Next i
        PanelTal2.Controls.AddRange(lbTal2)

        ' Comprobantes
        For i = 0 To 138
            lbCom(i) = New Label
            lbCom(i).Font = CkFont
            lbCom(i).Text = ""
            lbCom(i).Tag = i
            lbCom(i).AutoSize = True
            lbCom(i).Visible = False

            AddHandler lbCom(i).MouseDown, AddressOf lbCom_MouseDown
            AddHandler lbCom(i).GiveFeedback, AddressOf lbCom_GiveFeedback

        Next i
        PanelCompr.Controls.AddRange(lbCom)

    End Sub


    ''' <summary>
    ''' Uses the stored cheque font name and size when the name is set and the size text reads as a
    ''' positive number. Otherwise it falls back to Microsoft Sans Serif 9 and saves that through
    ''' CompdataXmlSaveNormal, so later calls find the values set. Val turns a non-numeric size into
    ''' 0, which takes the fallback branch. A stored size of 10.6 passes the check, and CInt rounds
    ''' it to 11 for the font.
    ''' </summary>
    Private Sub GetFuenteCks()
        'Traer la fuente configurada
        If Compdata.CkFuentes <> Nothing And Val(Compdata.CkPitchs) > 0 Then
            lbCkFuentes.Text = Trim(Compdata.CkFuentes)
            lbCkPitch.Text = CInt(Compdata.CkPitchs)
        Else
            lbCkFuentes.Text = "Microsoft Sans Serif"
            lbCkPitch.Text = "9"
            Compdata.CkFuentes = Trim(lbCkFuentes.Text)
            Compdata.CkPitchs = CInt(lbCkPitch.Text)
            FilesDef.CompdataXmlSaveNormal()
        End If
        ' The font is always built from the label texts, so both branches end with the same font
        ' that is shown on screen.
        CkFont = New Font(lbCkFuentes.Text, CInt(lbCkPitch.Text), FontStyle.Regular)
    End Sub

    ''' <summary>
    ''' Applies the same rule as GetFuenteCks to the voucher font. A set name with a positive size
    ''' is kept; anything else becomes Microsoft Sans Serif 9 and is saved. The result goes to
    ''' ComproFont.
    ''' </summary>
    Private Sub GetFuenteComprobantes()
        'Traer la fuente configurada
        If Compdata.ComproFuentes <> Nothing And Val(Compdata.ComproPitchs) > 0 Then
            lbCoFuentes.Text = Trim(Compdata.ComproFuentes)
            lbCoPitch.Text = CInt(Compdata.ComproPitchs)
        Else
            lbCoFuentes.Text = "Microsoft Sans Serif"
            lbCoPitch.Text = "9"
            Compdata.ComproFuentes = Trim(lbCoFuentes.Text)
            Compdata.ComproPitchs = CInt(lbCoPitch.Text)
            FilesDef.CompdataXmlSaveNormal()
        End If
        ComproFont = New Font(lbCoFuentes.Text, CInt(lbCoPitch.Text), FontStyle.Regular)
    End Sub

    ''' <summary>
    ''' Fills ListBox2 with one entry per line of DefComprobante.sppr, read with the system's
    ''' default ANSI code page. Only the first line is trimmed; later lines are added as read.
    ''' ComproFont must be built before this runs.
    ''' </summary>
    Private Sub LoadComprobanteCamposConf()
        Dim s As String
        ListBox2.Font = ComproFont
        ListBox2.Items.Clear()

        FileInUse = FreeFile()
        FileTemp = AppDir & "DefComprobante.sppr"
        Using sr As New IO.StreamReader(FileTemp, System.Text.Encoding.Default)
            s = Trim(sr.ReadLine())
            ' ReadLine returns Nothing at the end of the file, which ends the loop.
            Do While Not s Is Nothing
                ListBox2.Items.Add(s)
                s = sr.ReadLine()
            Loop
            sr.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Works like LoadComprobanteCamposConf, but reads DefCheques.sppr into ListBox1 using CkFont.
    ''' </summary>
    Private Sub LoadCKCamposConf()
        Dim s As String
        ListBox1.Font = CkFont
        ListBox1.Items.Clear()

        FileInUse = FreeFile()
        FileTemp = AppDir & "DefCheques.sppr"
        Using sr As New IO.StreamReader(FileTemp, System.Text.Encoding.Default)
            s = Trim(sr.ReadLine())
            Do While Not s Is Nothing
                ListBox1.Items.Add(s)
                s = sr.ReadLine()
            Loop
            sr.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Reads every row of comprobanteconf and places each one on the next voucher label, in the
    ''' order the rows arrive. comTPos becomes Top, comLPos becomes Left and comNomCampo becomes the
    ''' text. A NULL position becomes 0 and a NULL name leaves the label blank. Labels past the last
    ''' row read keep whatever they held before.
    ''' </summary>
    Private Sub LoadSavedComprobante()
        Try
            i2 = 0
            Ln = 0
            ' Open connection.
            Dim myConnString As String = Database.GetMariaConString()
            Using con As New MySqlConnector.MySqlConnection(myConnString)
                con.Open()
                ' 1. Get command object.
                Dim sql1 As String = "SELECT comTPos, comLPos, comNomCampo FROM comprobanteconf"
                Using cmd As New MySqlConnector.MySqlCommand(sql1, con)
                    ' 2. Get the Data Reader.
                    Using reader As MySqlConnector.MySqlDataReader = cmd.ExecuteReader()

                        ' 3. Loop through rows in data reader.
                        Do While reader.Read()
                            ' 4. Access column values (by ordinal or column name).
                            Dim cn As String = ""
                            If Not reader.IsDBNull(reader.GetOrdinal("comNomCampo")) Then
                                cn = reader("comNomCampo").ToString()
                            End If
                            ' Columns are read by name, so the order of columns in the SELECT does
                            ' not matter.
                            Dim tp As Integer = If(reader.IsDBNull(reader.GetOrdinal("comTPos")), 0, CInt(reader("comTPos")))
                            Dim lp As Integer = If(reader.IsDBNull(reader.GetOrdinal("comLPos")), 0, CInt(reader("comLPos")))
                            lbCom(i2).Font = ComproFont
                            lbCom(i2).Tag = i2
                            lbCom(i2).Top = tp
                            lbCom(i2).Left = lp
                            lbCom(i2).Text = cn
                            lbCom(i2).Visible = True
                            ' A 140th row would index past the label array. That exception lands
                            ' in the Catch below, which shows its message and leaves the labels
                            ' already placed.
                            i2 += 1
                            Ln += 1
                        Loop
                    End Using
                End Using
            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
            Return
        End Try

    End Sub

    ''' <summary>
    ''' Loads the cheque layout from ckconf and routes each row by ckDondeVa: 1 goes to the cheque
    ''' panel, 2 to stub 1 and 3 to stub 2. Each destination fills its own array from index 0
    ''' upward, and rows with any other value are skipped. The special row named pos@ selects rbc1,
    ''' rbc2 or rbc3 from its ckTPos value.
    ''' </summary>
    Private Sub LoadSavedCheck()
        Try
            i2 = 0 ' cheque
            i3 = 0 ' tal1
            i4 = 0 ' tal2
            Flg2 = False
            ' Open connection.
            Dim myConnString As String = Database.GetMariaConString()
            Try
                Using con As New MySqlConnector.MySqlConnection(myConnString)
                    con.Open()
                    ' Makes sure the ckDondeVa column exists before the SELECT below names it.
                    ' Rows that existed before the column get 1, so they load onto the cheque
                    ' panel. Any failure here, such as a server that rejects IF NOT EXISTS, is
                    ' ignored. If the column is then still missing, the SELECT fails into the
                    ' outer Catch.
                    Dim addCol As String = "ALTER TABLE ckconf ADD COLUMN IF NOT EXISTS ckDondeVa INT DEFAULT 1;"
                    Using cmdAdd As New MySqlConnector.MySqlCommand(addCol, con)
                        cmdAdd.ExecuteNonQuery()
                    End Using
                End Using
            Catch
            End Try

            Using con As New MySqlConnector.MySqlConnection(myConnString)
                con.Open()
                ' 1. Get command object.
                Dim sql1 As String = "SELECT ckNomCampo, ckTPos, ckLPos, ckDondeVa FROM ckconf"
                Using cmd As New MySqlConnector.MySqlCommand(sql1, con)
                    ' 2. Get the Data Reader.
                    Using reader As MySqlConnector.MySqlDataReader = cmd.ExecuteReader()

                        ' 3. Loop through rows in data reader.
                        Do While reader.Read()
                            ' 4. Access column values (by ordinal or column name).
                            Dim cn As String = ""
                            If Not reader.IsDBNull(reader.GetOrdinal("ckNomCampo")) Then
                                cn = reader("ckNomCampo").ToString()
                            End If
                            Dim tp As Integer = If(reader.IsDBNull(reader.GetOrdinal("ckTPos")), 0, CInt(reader("ckTPos")))
                            Dim lp As Integer = If(reader.IsDBNull(reader.GetOrdinal("ckLPos")), 0, CInt(reader("ckLPos")))
                            ' A NULL ckDondeVa is treated as 1, which matches the column default.
                            Dim dv As Integer = If(reader.IsDBNull(reader.GetOrdinal("ckDondeVa")), 1, CInt(reader("ckDondeVa")))

                            'TRAER los valores para la Pos
                            If cn = "pos@" Then
                                ' For example, a pos@ row with ckTPos 2 checks rbc2. Values other
                                ' than 1 to 3 leave the radio buttons as they are.
                                If tp = 1 Then rbc1.Checked = True
                                If tp = 2 Then rbc2.Checked = True
                                If tp = 3 Then rbc3.Checked = True
                            End If
                            If dv = 1 Then
                                lbNuev(i2).Font = CkFont
                                lbNuev(i2).Top = tp
                                lbNuev(i2).Left = lp
                                s1 = cn
                                If s1 <> "" Then
                                    If Not Flg2 Then Flg2 = True
                                End If
                                ' Instead of the field name, the label shows a long written-out
                                ' sample amount, so its width on the panel matches a full amount
                                ' in words.
                                If s1 = "Cantidad Alfabética" Then s1 = "Novecientos noventa y nueve mil novecientos noventa y nueve con 99/100"
                                lbNuev(i2).Text = s1
                                lbNuev(i2).Visible = True
                                ' Tag is reset to the slot index, so it matches the position the
                                ' row was loaded into.
                                lbNuev(i2).Tag = i2
                                i2 += 1
                                Ln += 1
                            End If
                            If dv = 2 Then
                                lbTal1(i3).Font = CkFont
                                lbTal1(i3).Top = tp
                                lbTal1(i3).Left = lp
                                s1 = cn
                                If s1 <> "" Then
                                    If Not Flg2 Then Flg2 = True
                                End If
                                If s1 = "Cantidad Alfabética" Then s1 = "Novecientos noventa y nueve mil novecientos noventa y nueve con 99/100"
                                lbTal1(i3).Text = s1
                                lbTal1(i3).Visible = True
                                lbTal1(i3).Tag = i3
                                i3 += 1
                                Lm += 1
                            End If
                            If dv = 3 Then
                                lbTal2(i4).Font = CkFont
                                lbTal2(i4).Top = tp
                                lbTal2(i4).Left = lp
                                s1 = cn
                                If s1 <> "" Then
                                    If Not Flg2 Then Flg2 = True
                                End If
                                If s1 = "Cantidad Alfabética" Then s1 = "Novecientos noventa y nueve mil novecientos noventa y nueve con 99/100"
                                lbTal2(i4).Text = s1
                                lbTal2(i4).Visible = True
                                lbTal2(i4).Tag = i4
                                i4 += 1
                                Lz += 1
                            End If

                        Loop
                    End Using
                End Using
            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
            Return
        End Try


    End Sub


    ''' <summary>
    ''' Replaces the voucher layout with the defaults in DratavioComprDef.sppr, a binary file of records
    ''' read one after another into CkDatos until end of file. When the file is missing, the error
    ''' dialog is shown with MsgId NoDratavioCkDefault and the current labels are left alone. Otherwise
    ''' LimpiarPantalla runs before anything is read.
    ''' </summary>
    Private Sub LoadDefaultComproConfDRATAVIO()
        FileTemp = AppDir & "DratavioComprDef.sppr"
        If Not IO.File.Exists(FileTemp) Then
            MsgId = "NoDratavioCkDefault"
            ErrMsgDialog.ShowDialog()
            Exit Sub
        End If
        LimpiarPantalla()
        FileInUse = FreeFile()
        ' The file is opened for binary access with LockReadWrite, so no other process can open it
        ' until FileClose runs.
        FileOpen(FileInUse, FileTemp, OpenMode.Binary, OpenAccess.ReadWrite, OpenShare.LockReadWrite)
        i2 = 0
        Try
            Do While Not EOF(FileInUse)
                FileGet(FileInUse, CkDatos)
                lbCom(i2).Font = ComproFont
                lbCom(i2).Tag = i2
                lbCom(i2).Top = CkDatos.tPos
                lbCom(i2).Left = CkDatos.lPos
                ' Trim removes surrounding spaces from the stored name before it becomes the label
                ' text.
                lbCom(i2).Text = Trim(CkDatos.nCampo)
                s1 = CkDatos.nCampo
                lbCom(i2).Visible = True
                ' As in the database loaders, more than 139 records overruns the array and ends in
                ' the Catch message.
                i2 += 1 : Ln += 1
            Loop
            FileClose(FileInUse)
        Catch ex As Exception
            FileClose(FileInUse)
            MsgBox(ex.Message)
            Return
        End Try
    End Sub

End Class
