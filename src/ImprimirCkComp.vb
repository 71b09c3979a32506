Imports System.IO
Imports MySqlConnector
Imports Infragistics.Win
Imports System.ComponentModel


''' <summary>
''' Screen logic keeps its state in variables not declared in this class (Compdata, sql, valor1,
''' valor8, CkCompTrans, CkCompTPrn, i4, FlagStart). The usual order is ShowFechas, then CreateSQL,
''' then GetContratados. After that, picking a start and end worker builds CkCompTPrn for printing
''' or emailing.
''' </summary>
Public Class ImprimirCkComp

    ''' <summary>
    ''' ReSize1 is turned on only here and turned off again at the end of Activated, so it scales
    ''' the layout only during the first setup pass.
    ''' </summary>
    Private Sub ImprimirCkComp_HandleCreated(sender As Object, e As EventArgs) Handles Me.HandleCreated
        ReSize1.Enabled = True
    End Sub

    ''' <summary>
    ''' Runs on every activation, not only the first. Each time it restores the saved mode, sort and
    ''' filter and rebuilds the worker lists, so any start/end selection is lost when the form
    ''' regains focus.
    ''' </summary>
    Private Sub ImprimirCkComp_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        UseForm = "ImprimirCkComp"
        Me.WindowState = FormWindowState.Maximized
        ' ImpCkOComp True means voucher mode, False means cheque mode.
        If Compdata.ImpCkOComp = True Then ResetToPrintComprobantes() Else ResetToPrintCheques()
        ' ImpSort values 0 to 3 map to rb1 to rb4. Setting Checked in code does not raise the
        ' Click handlers, so nothing is saved or requeried here.
        If Compdata.ImpSort = 0 Then rb1.Checked = True
        If Compdata.ImpSort = 1 Then rb2.Checked = True
        If Compdata.ImpSort = 2 Then rb3.Checked = True
        If Compdata.ImpSort = 3 Then rb4.Checked = True

        ' ImpDebI values 0 to 3 map to rbd1 to rbd4. For 1 to 3, ListBox4 is filled with the
        ' matching list and its first entry becomes the filter value valor1.
        If Compdata.ImpDebI = 0 Then rbd1.Checked = True
        If Compdata.ImpDebI = 1 Then
            rbd2.Checked = True
            ' A filter forces "no sort" because CreateSQL ignores the sort buttons while ListBox4
            ' is visible.
            rb1.Checked = True
            i2 = 0
            ListBox4.Items.Clear()
            For i = 0 To DepList.Count - 1
                ListBox4.Items.Add(DepList(i2)) : i2 += 1
            Next
            ' Count - 1 = -1 means the list is empty. The jump to 880 skips showing ListBox4 and
            ' setting valor1.
            If ListBox4.Items.Count - 1 = -1 Then
                ListBox2.Items.Clear()
                ListBox3.Items.Clear()
                GoTo 880
            End If
            ListBox4.Visible = True
            ' valor1 is the exact column value CreateSQL compares against.
            valor1 = ListBox4.Items(0)
            ListBox4.SelectedIndex = 0
        End If
        If Compdata.ImpDebI = 2 Then
            rbd3.Checked = True
            rb1.Checked = True
            i2 = 0
            ListBox4.Items.Clear()
            For i = 0 To ProyList.Count - 1
                ListBox4.Items.Add(ProyList(i2)) : i2 += 1
            Next
            If ListBox4.Items.Count - 1 = -1 Then
                ListBox2.Items.Clear()
                ListBox3.Items.Clear()
                GoTo 880
            End If
            ListBox4.Visible = True
            valor1 = ListBox4.Items(0)
            ListBox4.SelectedIndex = 0
        End If
        If Compdata.ImpDebI = 3 Then
            rbd4.Checked = True
            rb1.Checked = True
            i2 = 0
            ListBox4.Items.Clear()
            For i = 0 To CatList.Count - 1
                ListBox4.Items.Add(CatList(i2)) : i2 += 1
            Next
            ' This branch is last, so If/Else reaches 880 just as the GoTo does in the two
            ' branches above.
            If ListBox4.Items.Count - 1 = -1 Then
                ListBox2.Items.Clear()
                ListBox3.Items.Clear()
            Else
                ListBox4.Visible = True
                valor1 = ListBox4.Items(0)
                ListBox4.SelectedIndex = 0
            End If
        End If
880:
        ' ShowFechas sorts descending, so item 0 is the greatest stored date. That first date
        ' becomes both the print date and the valor8 key used by CreateSQL and the code search.
        ShowFechas()
        ' Only done when ShowFechas found at least one date.
        If ListBox1.Items.Count > 0 Then
            mbFecha.Text = ListBox1.Items(0)
            valor8 = ParseChar(ListBox1.Items(0), "/")
        End If
        CreateSQL()
        GetContratados()
        ' From here on the radio Click handlers act; Load raised FlagStart so none of them ran
        ' during setup.
        FlagStart = False
        ReSize1.Enabled = False
    End Sub

    ''' <summary>
    ''' Load runs before Activated maximizes the form, so Panel5 is centered on the pre-maximized
    ''' bounds. For example, Width 1000 gives Panel5.Left = 500 - 580/2 = 210.
    ''' </summary>
    Private Sub ImprimirCkComp_Load(sender As Object, e As EventArgs) Handles Me.Load
        FlagStart = True
        Panel1.Left = 3
        Panel1.Top = 53
        ListBox1.ColumnWidth = 90
        Panel5.Left = Me.Width / 2 - Panel5.Width / 2
        Panel5.Top = Me.Height / 2 - Panel5.Height / 2
        ResetTabStop()
    End Sub

    ''' <summary>
    ''' Re-applied after the checked radio changes so that none of the eight radio buttons become
    ''' tab stops.
    ''' </summary>
    Private Sub ResetTabStop()
        rb1.TabStop = False
        rb2.TabStop = False
        rb3.TabStop = False
        rb4.TabStop = False
        rbd1.TabStop = False
        rbd2.TabStop = False
        rbd3.TabStop = False
        rbd4.TabStop = False
    End Sub

    ''' <summary>
    ''' The text of ub3 doubles as the mode flag read by ub1_Click and ub3_Click. Its two strings
    ''' must stay identical in all three places.
    ''' </summary>
    Private Sub ResetToPrintCheques()
        Label10.Text = "Imprimir Cheques"
        ub3.Text = "Reset para Comprobantes"
        ' An empty CkUltImp leaves both boxes as they are. Otherwise, for example, "1250" gives
        ' mNumCk 1251 and tbUCk 1250. A non-numeric value makes CDbl throw.
        If Compdata.CkUltImp = "" Then
        Else
            mNumCk.Text = CDbl(Compdata.CkUltImp) + 1
            tbUCk.Text = Compdata.CkUltImp
        End If
        Panel3.Visible = True
        ck1.Visible = False
        ub5.Visible = False
    End Sub

    Private Sub ResetToPrintComprobantes()
        Label10.Text = "Imprimir Comprobantes"
        ub3.Text = "Reset para Cheques"
        Panel3.Visible = False
        ck1.Visible = True
        ub5.Visible = True
        ' This line only ever sets ck1 to checked. If EmailTodosQT is False, ck1 keeps whatever
        ' state it already had.
        If Compdata.EmailTodosQT = True Then ck1.Checked = True
    End Sub

    Private Sub ck1_Click(sender As Object, e As EventArgs) Handles ck1.Click
        ' The choice is saved at once, so it survives reopening the screen.
        If ck1.Checked = True Then Compdata.EmailTodosQT = True Else Compdata.EmailTodosQT = False
        CompdataXmlSaveNormal()
    End Sub

    ''' <summary>
    ''' An empty address is allowed. An invalid one shows the WrongEmail dialog and refocuses the
    ''' box, but e.Cancel is not set, so this handler does not itself block leaving the field.
    ''' </summary>
    Private Sub ValidateEmail(sender As Object, e As CancelEventArgs) Handles tbEmailFrom.Validating
        If tbEmailFrom.Text = "" Then Exit Sub
        If EmailAddressCheck(tbEmailFrom.Text) = False Then
            MsgId = "WrongEmail"
            ErrMsgDialog.ShowDialog()
            tbEmailFrom.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Hides the "enter your email" hint that ub6_Click shows when From is empty.
    ''' </summary>
    Private Sub tbEmailFrom_KeyUp(sender As Object, e As KeyEventArgs) Handles tbEmailFrom.KeyUp
        Label17.Visible = False
    End Sub

    ''' <summary>
    ''' Builds ListBox1 from the distinct pFechaSer values. Each value is shown as characters 5–6,
    ''' then 7–8, then the first four, separated by "/".
    ''' </summary>
    Private Sub ShowFechas()
        ListBox1.Items.Clear()
        Using mconsult = New MySqlConnection(GetMariaConString)
            mconsult.Open()
            sql = "SELECT DISTINCT pFechaSer FROM pagos ORDER BY pFechaSer DESC"
            Using cmd = New MySqlCommand(sql, mconsult)

                Dim reader = cmd.ExecuteReader
                While reader.Read
                    f = CType(reader("pFechaSer"), String)
                    ' Each stored value needs at least 8 characters, or Substring throws.
                    f = f.Substring(4, 2) & "/" & f.Substring(6, 2) & "/" & f.Substring(0, 4)
                    ListBox1.Items.Add(f)
                End While
                reader.Close()
            End Using
        End Using
        If ListBox1.Items.Count > 0 Then ListBox1.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Leaves the query in the shared variable sql for GetContratados. With a filter (ListBox4
    ''' visible), an equality on department, project or category is added and no ORDER BY.
    ''' Otherwise, sort modes 2 to 4 drop rows whose column is empty and order by it, and rb1 adds
    ''' nothing, so rows come in server order.
    ''' </summary>
    Private Sub CreateSQL()
        ListBox2.Items.Clear()
        ListBox3.Items.Clear()
        ' Appending "" turns a Nothing valor8 into an empty string before escaping.
        sql = "SELECT * FROM pagos WHERE pFechaPag='" & MySqlHelper.EscapeString(valor8 & "") & "'"

        If ListBox4.Visible = True Then
            If rbd2.Checked = True Then sql = sql & " AND pDepartamento='" & MySqlHelper.EscapeString(valor1 & "") & "'"
            If rbd3.Checked = True Then sql = sql & " AND pProyecto='" & MySqlHelper.EscapeString(valor1 & "") & "'"
            If rbd4.Checked = True Then sql = sql & " AND pCategoria='" & MySqlHelper.EscapeString(valor1 & "") & "'"
        Else
            If rb2.Checked = True Then sql += " AND pDepartamento" & "<>'" & "'" & " ORDER BY pDepartamento ASC"
            If rb3.Checked = True Then sql += " AND pProyecto" & "<>'" & "'" & " ORDER BY pProyecto ASC"
            If rb4.Checked = True Then sql += " AND pCategoria" & "<>'" & "'" & " ORDER BY pCategoria ASC"
        End If

    End Sub

    ''' <summary>
    ''' Fills ListBox2 (start) and ListBox3 (end) with the same names and CkCompTrans with the
    ''' matching pID. Index i in any of the three therefore refers to the same payment row. i4 ends
    ''' as the row count, which ub4 uses.
    ''' </summary>
    Private Sub GetContratados()
        i4 = 0
        CkCompTrans.Clear()
        Dim reader As MySqlDataReader = Nothing
        Using mariaconsult = New MySqlConnection(GetMariaConString)
            mariaconsult.Open()
            Using comm = New MySqlCommand(sql, mariaconsult)
                reader = comm.ExecuteReader
                While reader.Read
                    ' Trim removes the gaps left by empty parts, so a missing initial does not
                    ' leave a double space.
                    f = Trim(reader("pNombre") & " " & reader("pInicial"))
                    f = Trim(f & " " & reader("pApePat") & " " & reader("pApeMat"))
                    ListBox2.Items.Add(f)
                    ListBox3.Items.Add(f)
                    ' pID must convert to Integer, or CType throws and the lists stay partly
                    ' filled.
                    CkCompTrans.Add(CType(reader("pID"), Integer))
                    i4 += 1
                End While
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' The mask excludes literals, so Text is digits only, and 8 digits is a full entry. 6 or 8
    ''' digits go to VerificarFecha, where tr = 255 marks a rejection. Any other length, or a
    ''' rejection, keeps the focus in the box.
    ''' </summary>
    Private Sub CheckFecha(sender As Object, e As CancelEventArgs) Handles mbFecha.Validating
        If FlagStart = True Then Exit Sub
        f = Trim(mbFecha.Text)
        If f = "" Then Exit Sub
        f = Replace(f, "/", "")
        f = Replace(f, "-", "")
        If Len(f) <> 6 And Len(f) <> 8 Then
            e.Cancel = True
            mbFecha.Focus()
        Else
            VerificarFecha(f)
            If tr = 255 Then
                e.Cancel = True
                mbFecha.Focus()
            Else
                mbFecha.Text = f
            End If
        End If
    End Sub

    ''' <summary>
    ''' Choosing a date rebuilds both worker lists, which clears any start/end selection.
    ''' </summary>
    Private Sub ListBox1_Click(sender As Object, e As EventArgs) Handles ListBox1.Click
        b = CType(ListBox1.SelectedItem, String)
        mbFecha.Text = b
        valor8 = ParseChar(b, "/")
        CreateSQL()
        GetContratados()
    End Sub

    ''' <summary>
    ''' Keeps end at or after start. For example, start 5 and end 2 snaps end to 5, giving one
    ''' worker. Setting SelectedIndex in code does not re-raise Click.
    ''' </summary>
    Private Sub ListBox2_Click(sender As Object, e As EventArgs) Handles ListBox2.Click
        If ListBox3.SelectedIndex < ListBox2.SelectedIndex Then ListBox3.SelectedIndex = ListBox2.SelectedIndex
        setCkCompList()
    End Sub

    Private Sub ListBox3_Click(sender As Object, e As EventArgs) Handles ListBox3.Click
        If ListBox3.SelectedIndex < ListBox2.SelectedIndex Then ListBox3.SelectedIndex = ListBox2.SelectedIndex
        setCkCompList()
    End Sub

    ''' <summary>
    ''' Copies CkCompTrans from the start index through the end index inclusive, so start 2 and end
    ''' 4 add indexes 2, 3 and 4, a count of 3. With no end selected (-1), the loop runs to the last
    ''' row. With no start selected, it begins at 0.
    ''' </summary>
    Private Sub setCkCompList()
        CkCompTPrn.Clear()
        For i = 0 To ListBox3.Items.Count - 1
            If ListBox2.SelectedIndex > i Then Continue For
            If i = ListBox3.SelectedIndex Then
                CkCompTPrn.Add(CkCompTrans(i))
                Exit For
            Else
                CkCompTPrn.Add(CkCompTrans(i))
            End If
        Next
        ' lbCant is moved to sit 5 pixels after Label20 so the count follows the label text.
        lbCant.Left = Label20.Left + Label20.Width + 5
        lbCant.Text = CkCompTPrn.Count.ToString
    End Sub

    ''' <summary>
    ''' Saves the sort, then hides and empties ListBox4 before CreateSQL so the sort branch applies.
    ''' FlagStart is raised around the change to rbd1 so the guarded handlers ignore it.
    ''' </summary>
    Private Sub rb1_Click(sender As Object, e As EventArgs) Handles rb1.Click
        If FlagStart = True Then Exit Sub
        Compdata.ImpSort = 0
        CompdataXmlSaveNormal()
        ListBox4.Visible = False
        ListBox4.Items.Clear()
        FlagStart = True
        rbd1.Checked = True : ResetTabStop()
        CreateSQL()
        GetContratados()
        FlagStart = False
    End Sub

    ''' <summary>
    ''' Same as rb1_Click with ImpSort 1, sorting by pDepartamento.
    ''' </summary>
    Private Sub rb2_Click(sender As Object, e As EventArgs) Handles rb2.Click
        If FlagStart = True Then Exit Sub
        Compdata.ImpSort = 1
        CompdataXmlSaveNormal()
        ListBox4.Visible = False
        ListBox4.Items.Clear()
        FlagStart = True
        rbd1.Checked = True : ResetTabStop()
        CreateSQL()
        GetContratados()
        FlagStart = False
    End Sub

    ''' <summary>
    ''' Same as rb1_Click with ImpSort 2, sorting by pProyecto.
    ''' </summary>
    Private Sub rb3_Click(sender As Object, e As EventArgs) Handles rb3.Click
        If FlagStart = True Then Exit Sub
        Compdata.ImpSort = 2
        CompdataXmlSaveNormal()
        ListBox4.Visible = False
        ListBox4.Items.Clear()
        FlagStart = True
        rbd1.Checked = True : ResetTabStop()
        CreateSQL()
        GetContratados()
        FlagStart = False
    End Sub

    ''' <summary>
    ''' Same as rb1_Click with ImpSort 3, sorting by pCategoria.
    ''' </summary>
    Private Sub rb4_Click(sender As Object, e As EventArgs) Handles rb4.Click
        If FlagStart = True Then Exit Sub
        Compdata.ImpSort = 3
        CompdataXmlSaveNormal()
        ListBox4.Visible = False
        ListBox4.Items.Clear()
        FlagStart = True
        rbd1.Checked = True : ResetTabStop()
        CreateSQL()
        GetContratados()
        FlagStart = False
    End Sub

    ''' <summary>
    ''' CreateSQL runs before ListBox4 is hidden. If a filter list was showing, none of rbd2 to rbd4
    ''' is checked, so the query filters by date only, with no sort.
    ''' </summary>
    Private Sub rbd1_Click(sender As Object, e As EventArgs) Handles rbd1.Click
        If FlagStart = True Then Exit Sub
        Compdata.ImpDebI = 0
        CompdataXmlSaveNormal()
        CreateSQL()
        GetContratados()
        ListBox4.Visible = False
        ListBox4.Items.Clear()
        ResetTabStop()
    End Sub

    ''' <summary>
    ''' Saves filter mode 1, fills ListBox4 from DepList and forces no sort. An empty DepList leaves
    ''' ListBox4 visible but empty and clears the worker lists. Otherwise the first department is
    ''' queried.
    ''' </summary>
    Private Sub rbd2_Click(sender As Object, e As EventArgs) Handles rbd2.Click
        If FlagStart = True Then Exit Sub
        Compdata.ImpDebI = 1
        CompdataXmlSaveNormal()
        i2 = 0
        ListBox4.Items.Clear()
        For i = 0 To DepList.Count - 1
            ListBox4.Items.Add(DepList(i2)) : i2 += 1
        Next
        ListBox4.Visible = True : rb1.Checked = True
        If ListBox4.Items.Count - 1 = -1 Then
            ListBox2.Items.Clear()
            ListBox3.Items.Clear()
        Else
            valor1 = ListBox4.Items(0)
            ListBox4.SelectedIndex = 0
            CreateSQL()
            GetContratados()
            ResetTabStop()
        End If
    End Sub

    ''' <summary>
    ''' Same as rbd2_Click using ProyList and ImpDebI 2, filtering on pProyecto.
    ''' </summary>
    Private Sub rbd3_Click(sender As Object, e As EventArgs) Handles rbd3.Click
        If FlagStart = True Then Exit Sub
        Compdata.ImpDebI = 2
        CompdataXmlSaveNormal()
        i2 = 0
        ListBox4.Items.Clear()
        For i = 0 To ProyList.Count - 1
            ListBox4.Items.Add(ProyList(i2)) : i2 += 1
        Next
        ListBox4.Visible = True : rb1.Checked = True
        If ListBox4.Items.Count - 1 = -1 Then
            ListBox2.Items.Clear()
            ListBox3.Items.Clear()
        Else
            valor1 = ListBox4.Items(0)
            ListBox4.SelectedIndex = 0
            CreateSQL()
            GetContratados()
            ResetTabStop()
        End If
    End Sub

    ''' <summary>
    ''' Same as rbd2_Click using CatList and ImpDebI 3, filtering on pCategoria.
    ''' </summary>
    Private Sub rbd4_Click(sender As Object, e As EventArgs) Handles rbd4.Click
        If FlagStart = True Then Exit Sub
        Compdata.ImpDebI = 3
        CompdataXmlSaveNormal()
        i2 = 0
        ListBox4.Items.Clear()
        For i = 0 To CatList.Count - 1
            ListBox4.Items.Add(CatList(i2)) : i2 += 1
        Next
        ListBox4.Visible = True : rb1.Checked = True
        If ListBox4.Items.Count - 1 = -1 Then
            ListBox2.Items.Clear()
            ListBox3.Items.Clear()
        Else
            valor1 = ListBox4.Items(0)
            ListBox4.SelectedIndex = 0
            CreateSQL()
            GetContratados()
            ResetTabStop()
        End If
    End Sub

    ''' <summary>
    ''' Clicking a department, project or category entry reruns the query with it as valor1.
    ''' </summary>
    Private Sub ListBox4_Click(sender As Object, e As EventArgs) Handles ListBox4.Click
        If ListBox4.Items.Count - 1 = -1 Then
            ListBox2.Items.Clear()
            ListBox3.Items.Clear()
        Else
            valor1 = ListBox4.Items(ListBox4.SelectedIndex)
            CreateSQL()
            GetContratados()
        End If
    End Sub

    ''' <summary>
    ''' Runs on every key. The query finds the first pID on the current date whose codigo starts
    ''' with the typed text, ordered by codigo, so "A1" matches "A10" before "A12". That row becomes
    ''' both start and end, giving a single worker. A match outside the current filter selects
    ''' nothing.
    ''' </summary>
    Private Sub tbCodigoS_KeyUp(sender As Object, e As KeyEventArgs) Handles tbCodigoS.KeyUp
        Dim sSearch As String = Trim(tbCodigoS.Text)
        If sSearch = "" Then
            ListBox2.ClearSelected()
            ListBox3.ClearSelected()
            Exit Sub
        End If
        Try
            Using conn = New MySqlConnection(GetMariaConString())
                conn.Open()
                Using cmd2 = New MySqlCommand("SELECT pID FROM pagos WHERE pFechaPag=@fecha AND codigo LIKE @codigo ORDER BY codigo LIMIT 1",
                                        conn)
                    cmd2.Parameters.AddWithValue("@fecha", valor8)
                    cmd2.Parameters.AddWithValue("@codigo", sSearch & "%")
                    Dim result = cmd2.ExecuteScalar()
                    ' With no match, the previous selection stays as it was.
                    If result Is Nothing Then Exit Sub ' No hay coincidencia
                    For i As Integer = 0 To CkCompTrans.Count - 1
                        If CkCompTrans(i).ToString = result.ToString Then
                            ListBox2.SelectedIndex = i
                            ListBox3.SelectedIndex = i
                            setCkCompList()
                            Return
                        End If
                    Next
                End Using
            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The mode comes from ub3's text. Print settings are handed to the Imprimir dialog through
    ''' shared variables. AnoInUse takes characters 7 to 10 of FormatFecha's result, so that result
    ''' must be at least 10 characters long.
    ''' </summary>
    Private Sub ub1_Click(sender As Object, e As EventArgs) Handles ub1.Click
        If ListBox2.SelectedIndex < 0 Then
            MsgId = "Falta1erCod" : ErrMsgDialog.ShowDialog() : Exit Sub
        End If
        If ub3.Text = "Reset para Comprobantes" Then
            If mNumCk.Text = "" Then
                MsgId = "FaltaNoCk" : ErrMsgDialog.ShowDialog() : Exit Sub
            End If
            valor5 = FormatFecha(mbFecha.Text)
            valor6 = ListBox1.Items(ListBox1.SelectedIndex)
            valor7 = mNumCk.Text
            valor = "Imprimir Cheques"
            FormToPrint = "PrintCks"
            AnoInUse = valor5.Substring(6, 4)
            FontDef = New Font(Compdata.CkFuentes, CType(Compdata.CkPitchs, Single))
            QinF = True
            Imprimir.ShowDialog()
            tbCodigoS.Text = ""
            ' An answer of 111 leaves the cheque numbers unchanged.
            If answer = 111 Then Exit Sub
            ' If printing advanced valor7, for example from 1251 to 1256, the next number becomes
            ' 1256 and the last used becomes 1255.
            If Val(valor7) > Val(mNumCk.Text) Then tbUCk.Text = CDbl(valor7) - 1 : mNumCk.Text = valor7 'Primer número de Cheque a Imprimir
        End If
        ' Uses a second If, not ElseIf. The cheque branch never changes ub3's text, so at most one
        ' branch runs.
        If ub3.Text = "Reset para Cheques" Then
            valor5 = FormatFecha(mbFecha.Text)
            valor6 = ListBox1.Items(ListBox1.SelectedIndex)
            valor = "Imprimir Comprobantes"
            FormToPrint = "PrintComprobantes"
            AnoInUse = valor5.Substring(6, 4)
            FontDef = New Font(Compdata.ComproFuentes, CType(Compdata.ComproPitchs, Single))
            QinF = True
            Imprimir.ShowDialog()
            tbCodigoS.Text = ""
        End If
    End Sub

    Private Sub ub2_Click(sender As Object, e As EventArgs) Handles ub2.Click
        cuy = 0
        ' Configuration opens only when this form is hosted in an MdiMain.
        Dim myParent As MdiMain = TryCast(Me.MdiParent, MdiMain)
        If myParent IsNot Nothing Then myParent.ConfigurarCheques()
    End Sub

    ''' <summary>
    ''' Switches mode, and the new mode is saved so Activated restores it next time.
    ''' </summary>
    Private Sub ub3_Click(sender As Object, e As EventArgs) Handles ub3.Click
        If ub3.Text = "Reset para Comprobantes" Then
            ResetToPrintComprobantes()
            Compdata.ImpCkOComp = True
            CompdataXmlSaveNormal()
            Exit Sub
        End If
        If ub3.Text = "Reset para Cheques" Then
            ResetToPrintCheques()
            Compdata.ImpCkOComp = False
            CompdataXmlSaveNormal()
            Exit Sub
        End If

    End Sub

    Private Sub ub4_Click(sender As Object, e As EventArgs) Handles ub4.Click
        ' Selects every loaded row, from index 0 to i4 - 1. Does nothing when no worker is
        ' loaded.
        If ListBox2.Items.Count > 0 Then ListBox2.SelectedIndex = 0 : ListBox3.SelectedIndex = i4 - 1 : setCkCompList()
    End Sub

    Private Sub ub5_Click(sender As Object, e As EventArgs) Handles ub5.Click
        tbCodigoS.Text = ""
        ' MsgId is set before both checks, so a missing start or a missing end shows the same
        ' message.
        MsgId = "DebeEscogerEEmail"
        If ListBox2.SelectedIndex = -1 Then
            ErrMsgDialog.ShowDialog()
            Exit Sub
        End If
        If ListBox3.SelectedIndex = -1 Then ErrMsgDialog.ShowDialog() : Exit Sub
        tbEmailFrom.Text = UC(14)
        MsgId = ""
        Panel5.Visible = True
        Panel5.BringToFront()
        ' Focus goes to the first field still needing input.
        If tbEmailFrom.Text = "" Then
            tbEmailFrom.Focus()
        Else
            tbSubject.Focus()
        End If

    End Sub

    Private Sub ub6_Click(sender As Object, e As EventArgs) Handles ub6.Click
        ' vlr(0) to vlr(2) hold From, Subject and Body for the send. An empty subject or body is
        ' replaced with a default and written back to the box.
        ReDim vlr(2)
        vlr(0) = tbEmailFrom.Text
        If vlr(0) = "" Then
            tbEmailFrom.Focus()
            Label17.Visible = True
            Exit Sub
        End If
        vlr(1) = tbSubject.Text
        If vlr(1) = "" Then
            vlr(1) = "Email de Pagos" : tbSubject.Text = vlr(1)
        End If
        ' c is the formatted print date used in the default body text.
        c = mbFecha.Text : c = FormatFecha(c)
        vlr(2) = RichTextBox1.Text
        If vlr(2) = "" Then
            vlr(2) = "Le incluimos el Comprobante del Pago de " & c
        End If
        RichTextBox1.Text = vlr(2)
        b1 = AppDir & "DalveTo"
        ' The working folder under AppDir is wiped recursively and recreated before every send, so
        ' files from an earlier run never remain.
        If Directory.Exists(b1) Then Directory.Delete(b1, True)
        Directory.CreateDirectory(AppDir & "DalveTo")
        PrintForms.SendEmails()
    End Sub

    Private Sub ub7_Click(sender As Object, e As EventArgs) Handles ub7.Click
        ' The From address is kept for the next send; only the subject, body and progress bar are
        ' reset.
        tbSubject.Text = ""
        RichTextBox1.Text = ""
        ProgressBar1.Value = ProgressBar1.Minimum
        ProgressBar1.Visible = False
        Panel5.Visible = False
    End Sub

    Private Sub ub26_Click(sender As Object, e As EventArgs) Handles ub26.Click
        Me.Close()
    End Sub

End Class
