Imports MySqlConnector
Imports Infragistics.Win

''' <summary>
''' Two panels sit at the same spot: Panel1 holds the searchable contractor list and Panel2 holds
''' the payments grid. Picking a contractor runs MakeReport, which reads that contractor's years and
''' finds which income categories occur. ShowPagos then rebuilds the grid's columns and rows from
''' the same query. The shared FlagStart value mutes the list, text box and combo handlers while the
''' code itself changes those controls. The shared variables c, valor, sql and answer pass values
''' between methods, so the order of calls matters.
''' </summary>
Public Class MostrarPagosCont
    ''' <summary>
    ''' Holds the distinct four-character years of the selected contractor's payments, newest first.
    ''' It fills both year combos, and the combo indexes into this order are what get stored as the
    ''' start and end of the range.
    ''' </summary>
    Dim listAnos As New List(Of String)
    ''' <summary>
    ''' Holds the length of the search text when the character filter starts. It is both the loop
    ''' bound and the cut point used to drop the last character.
    ''' </summary>
    Dim StrLength As Integer
    ''' <summary>
    ''' One table serves both the placeholder grid and every report. Its columns and rows are
    ''' cleared and rebuilt each time, and no new table is created, so the grid stays bound to this
    ''' same object.
    ''' </summary>
    Dim dataTable As New DataTable("Mostrar Pagos Contratados")
    ''' <summary>
    ''' False while the active list is shown and True while the inactive list is shown. ub3_Click
    ''' reads it to decide which list to load next, and SetListadoInactivo and ub3_Click flip it.
    ''' </summary>
    Dim flagp As Boolean = False
    ''' <summary>
    ''' Flags indexed by category number, from 1 to 48: income categories, extra payments 20 to 23
    ''' and fixed deductions 24 to 27. MakeReport sets an entry True when any row in the range has a
    ''' positive amount there. ShowPagos adds the matching column, footer sum and row summary only
    ''' for True entries.
    ''' </summary>
    Dim ae() As Boolean

    Private Sub MostrarPagosCont_HandleCreated(sender As Object, e As EventArgs) Handles MyBase.HandleCreated
        ' Turns the resizer on as soon as the window handle exists, so it is active through Load
        ' and the first display. The Shown handler turns it off again.
        ReSize1.Enabled = True
    End Sub

    Private Sub MostrarPagosCont_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Starts with the grid panel hidden, so the contractor list is what the user sees first.
        Panel2.Visible = False
        ' Overrides the designer's width of 120 so longer entries fit in each column of the
        ' multi-column list.
        ListBox1.ColumnWidth = 250
        ' Fills the list from the shared active-contractor array, because the active list is the
        ' default (flagp starts False).
        FillActiveList()
        ' Binds the placeholder table so the grid has a styled band before any contractor is
        ' chosen.
        ShowStartGrid()
        ChangedMC = False
        ' Startup is over. From here the text box, list and combo handlers respond to the user.
        FlagStart = False
        ' Switches the resizer off once the first layout is done.
        ReSize1.Enabled = False
        tbCodigoS.Focus()
    End Sub

    Private Sub MostrarPagosCont_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Keeps TextChanged and list Click from acting while the form loads. The Shown handler
        ' clears it after the list has been filled.
        FlagStart = True
        ' Puts this form's name in the shared UseForm value.
        UseForm = "MostrarPagosCont"
        Me.WindowState = FormWindowState.Maximized
        ' Both panels go to the same position. When the grid panel is made visible it covers the
        ' list, and hiding it shows the list again.
        Panel1.Left = 3
        Panel1.Top = 72
        Panel2.Left = 3
        Panel2.Top = 72
    End Sub

    Private Sub MostrarPagos_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' KeyPreview is True in the designer, so Escape reaches this handler even when a child
        ' control has focus. It only hides the grid panel and never closes the form.
        If e.KeyCode = Keys.Escape Then
            CloseMostrar()
        End If
    End Sub

    ''' <summary>
    ''' Binds a table with one column and one row holding an empty string. The grid then shows its
    ''' band header, "MOSTRAR PAGOS", before a contractor is chosen. ShowPagos later replaces the
    ''' columns of the same table.
    ''' </summary>
    Private Sub ShowStartGrid()
        ' Drops any saved grid layouts so the settings below start from the designer's layout.
        UltraGrid1.Layouts.Clear()
        Dim band As UltraWinGrid.UltraGridBand
        Dim column As DataColumn
        Dim row As DataRow

        '1.- Banda de Cabecera

        With UltraGrid1.DisplayLayout
            ' Band 0 gets a visible header and AllowUpdate False, which makes every cell
            ' read-only. ShowPagos applies the same settings again with the contractor's name in
            ' the caption.
            band = .Bands(0)
            band.HeaderVisible = True
            band.Header.Caption = "MOSTRAR PAGOS"
            band.Header.Appearance.BackColor = Color.CornflowerBlue
            band.Header.Appearance.ForeColor = Color.White
            band.Override.AllowUpdate = DefaultableBoolean.False
            band = Nothing

            ' Hides row selectors, sets white and peach alternating row colors and right-aligns
            ' cells by default. ShowPagos later left-aligns or centers the text columns.
            .Override.RowSelectors = DefaultableBoolean.False
            .Override.RowAppearance.BackColor = Color.WhiteSmoke
            .Override.RowAlternateAppearance.BackColor = Color.FromArgb(254, 228, 209)
            .Override.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
        End With

        '2.- Estructura del datatable
        dataTable.Columns.Clear()
        ' Clearing the shared table's columns and rows removes whatever an earlier report left in
        ' it.
        dataTable.Rows.Clear()

        column = New DataColumn
        column = New DataColumn("Columna1", GetType(System.String))
        dataTable.Columns.Add(column)
        column = Nothing

        UltraGrid1.DisplayLayout.PerformAutoResizeColumns(True, Infragistics.Win.UltraWinGrid.PerformAutoSizeType.VisibleRows)

        row = dataTable.NewRow
        ' Adds the placeholder row straight from an object array holding one empty string, which
        ' matches the single column.
        dataTable.Rows.Add(New Object() {""})
        ' Binding after the column exists makes the grid build its band columns from the table.
        UltraGrid1.DataSource = dataTable
        UltraGrid1.DataBind()
    End Sub

    ''' <summary>
    ''' Copies the shared active-contractor array into the list. With a count of zero it returns
    ''' early and leaves the list's current items in place.
    ''' </summary>
    Private Sub FillActiveList()
        If TotEmpActive = 0 Then
            TotEmpActive = 0
            Exit Sub
        End If
        i2 = 0
        ListBox1.Items.Clear()
        ' i and i2 move together, so entry i of ConActiveList becomes list item i.
        For i = 0 To TotEmpActive - 1
            ListBox1.Items.Add(ConActiveList(i2))
            i2 = i2 + 1
        Next
    End Sub

    Private Sub tbCodigoS_KeyDown(sender As Object, e As KeyEventArgs) Handles tbCodigoS.KeyDown
        ' Enter or Tab opens the report for whichever entry the typing already selected. With no
        ' entry selected, nothing happens and the text is kept.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
            If Not ListBox1.SelectedIndex = -1 Then
                ' Called directly with an empty-string sender. MakeReport reads
                ' ListBox1.SelectedItem, so the text is cleared after this call, with FlagStart
                ' set so that SetChars2 keeps the selection for later range changes.
                ListBox1_Click("", e)
                FlagStart = True
                tbCodigoS.Text = ""
                FlagStart = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Limits the search text to allowed characters and then selects the first list entry that
    ''' starts with that text. The text is passed through the shared c, which SearchListbox reads.
    ''' </summary>
    Private Sub SetChars2(ByVal sender As Object, ByVal e As EventArgs) Handles tbCodigoS.TextChanged
        ' Ignored during startup and while MakeReport fills the controls.
        If FlagStart = True Then Exit Sub
        ' "Don't allow invalid characters"
        StrLength = Len(sender.Text)
        If sender.text = "" Then
        Else
            ' Checks each character by its ASCII code. CharacterCasing.Upper on the box has
            ' already turned lowercase input into capitals.
            For x = 1 To StrLength
                c = Mid(sender.Text, x, 1)
                Select Case Asc(c)
                    ' Allowed characters are space (32), comma through the digit nine (44 to 57)
                    ' and capital letters A to Z (65 to 90).
                    Case 32
                        Continue For
                    Case 44 To 57
                        Continue For
                    Case 65 To 90
                        Continue For
                    ' Any other character, wherever it sits, is removed and the caret put where it
                    ' was. Typing "#" after "AB" gives "AB#", which becomes "AB". Setting Text
                    ' raises TextChanged again, so the shorter text passes through this handler
                    ' once more.
                    Case Else
                        b = sender.text
                        Dim pos As Integer = CInt(x) - 1
                        sender.text = b.Remove(pos, 1)
                        sender.SelectionStart = pos
                        Exit For
                End Select
            Next
        End If
        ' Reloads c from the text, which may have been shortened, because SearchListbox and the
        ' empty check read c.
        c = sender.text
        If c = "" Then
            ' Empty text clears the selection, so Enter or Tab then does nothing.
            ListBox1.SelectedIndex = -1
        Else
            SearchListbox()
        End If

    End Sub

    ''' <summary>
    ''' Selects the first list item whose leading characters equal c. Each item is cut to Len(c)
    ''' characters, so InStr succeeds only on an exact prefix match. With c = "GAR", "GARCIA J" is
    ''' cut to "GAR" and matches, while "OLGAR" is cut to "OLG" and does not.
    ''' </summary>
    Private Sub SearchListbox()
        ListBox1.SelectedIndex = -1
        For i As Integer = 0 To ListBox1.Items.Count - 1
            b1 = ListBox1.Items(i).ToString
            b1 = Mid(b1, 1, Len(c))
            If InStr(b1, c) > 0 Then
                ' Selecting the match makes it the SelectedItem that Enter, Tab or MakeReport will
                ' use. The loop stops at the first hit.
                ListBox1.SetSelected(i, True)
                Exit Sub
            End If
        Next
        ' No prefix match leaves nothing selected.
        ListBox1.SelectedIndex = -1
    End Sub

    ''' <summary>
    ''' Reports through the shared answer whether the year in c is already in listAnos: 90 when
    ''' found and 0 when not. MakeReport adds the year only on 0, so each year appears once.
    ''' </summary>
    Private Sub CheckIfAnoYaExiste()
        answer = 90
        For i = 0 To listAnos.Count - 1
            If listAnos(i) = c Then
                Exit Sub

            End If
        Next
        answer = 00
    End Sub

    Private Sub ListBox1_Click(sender As Object, e As EventArgs) Handles ListBox1.Click
        ' Ignored while FlagStart is set, so filling the list or restoring selections in code
        ' never starts a report.
        If FlagStart = True Then
            Exit Sub
        End If
        MakeReport()
        ' Moves focus to the grid so the user can scroll the new report right away.
        UltraGrid1.Focus()
    End Sub

    ''' <summary>
    ''' Builds the report for the selected contractor in two reads of pagos. The first collects the
    ''' distinct years to fill cb1 and cb2 and restore the saved range. The second reads every
    ''' payment in that range only to set the ae flags. ShowPagos then runs the range query again to
    ''' fill the rows.
    ''' </summary>
    Private Sub MakeReport()
        Dim fardo1 As String
        Dim fardo2 As String
        valor = ListBox1.SelectedItem
        ' valor is Nothing when no list item is selected, and the method ends before any query.
        If valor = Nothing Then Exit Sub
        listAnos.Clear()

        Using conn As New MySqlConnection(GetMariaConString)
            conn.Open()
            ' Dates come back newest first, so the year list and both combos are in descending
            ' order: index 0 is the latest year and higher indexes are older.
            sql = "SELECT DISTINCT pFechaSer " &
                      "FROM pagos WHERE codigo='" & MySqlHelper.EscapeString(valor) & "' ORDER BY pFechaSer DESC"
            Using comand As New MySqlCommand(sql, conn)
                Dim readrx As MySqlDataReader
                readrx = comand.ExecuteReader
                Do While readrx.Read
                    ' Takes the first four characters of pFechaSer as the year: "20230415" gives
                    ' "2023". The range query below compares the same field with text of the form
                    ' year+"0101" and year+"1231".
                    c = Mid(readrx!pFechaSer, 1, 4)
                    CheckIfAnoYaExiste()
                    If answer = 0 Then
                        listAnos.Add(c)
                    End If
                Loop
                readrx.Close()
            End Using
        End Using
        ' While FlagStart is True, the combos' SelectedIndexChanged handlers return at once.
        ' Refilling the lists and setting their indexes below therefore does not start another
        ' report.
        FlagStart = True
        cb1.Items.Clear()
        cb2.Items.Clear()
        For i = 0 To listAnos.Count - 1
            cb1.Items.Add(listAnos(i))
            cb2.Items.Add(listAnos(i))
        Next
        Try
            ' With no stored start index, both combos go to the newest year and 0 is stored for
            ' both ends.
            If FilesDef.Compdata.AnoComienza = Nothing Then
                cb1.SelectedIndex = 0
                cb2.SelectedIndex = 0
                FilesDef.Compdata.AnoComienza = 0
                FilesDef.Compdata.AnoTermina = 0
            Else
                ' The stored values are combo positions, not years, so the same positions are
                ' applied to this contractor's year list. A position past the end of the list
                ' throws and lands in the Catch.
                cb1.SelectedIndex = FilesDef.Compdata.AnoComienza
                cb2.SelectedIndex = FilesDef.Compdata.AnoTermina
            End If
        Catch
            Try
                ' Falls back to the newest year for both ends. Index 0 fails only when the
                ' contractor has no payment years. In that case the NoTieneNom message is shown,
                ' FlagStart is cleared and the report is abandoned.
                cb1.SelectedIndex = 0
                cb2.SelectedIndex = 0
                FilesDef.Compdata.AnoComienza = 0
                FilesDef.Compdata.AnoTermina = 0
            Catch
                FlagStart = False
                MsgId = "NoTieneNom"
                ErrMsgDialog.ShowDialog()
                Exit Sub
            End Try
        End Try
        ' Saves the settings so the chosen indexes are kept for the next report.
        FilesDef.CompdataXmlSaveNormal()

        ' The range runs from 1 January of the start year to 31 December of the end year, as
        ' yyyyMMdd text. With years 2024, 2023 and 2021 and indexes 2 and 0, fardo1 is "20210101"
        ' and fardo2 is "20241231".
        fardo1 = cb1.Items(FilesDef.Compdata.AnoComienza) & "0101"
        fardo2 = cb2.Items(FilesDef.Compdata.AnoTermina) & "1231"

        Try

            ' ReDim without Preserve resets all 49 flags to False, so a previous contractor's
            ' columns do not carry over.
            ReDim ae(48)
            ' This statement stays in the shared sql, and ShowPagos runs that same text to fill
            ' the rows. It therefore has to be built here before ShowPagos is called.
            sql = "SELECT * " &
                      "FROM pagos WHERE codigo='" & MySqlHelper.EscapeString(valor) & "' AND pFechaSer>='" & MySqlHelper.EscapeString(fardo1) & "' AND pFechaSer<='" & MySqlHelper.EscapeString(fardo2) & "' ORDER BY pFechaSer DESC"
            Using conn As New MySqlConnection(GetMariaConString)
                conn.Open()
                Using comand As New MySqlCommand(sql, conn)
                    Dim readrx As MySqlDataReader
                    readrx = comand.ExecuteReader

                    ' Each flag turns True the first time a row has a positive amount in its
                    ' field. Zero or negative amounts never add a column. Val reads the leading
                    ' number from the field's text form.
                    Do While readrx.Read
                        If Val(readrx!pTServPres) > 0 And ae(1) = Nothing Then ae(1) = True
                        If Val(readrx!pSPresCorp) > 0 And ae(2) = Nothing Then ae(2) = True
                        If Val(readrx!pComision) > 0 And ae(3) = Nothing Then ae(3) = True
                        If Val(readrx!pRenta) > 0 And ae(4) = Nothing Then ae(4) = True
                        If Val(readrx!pDividendos) > 0 And ae(5) = Nothing Then ae(5) = True
                        If Val(readrx!pDistSocie) > 0 And ae(6) = Nothing Then ae(6) = True
                        If Val(readrx!pOtrosPagos) > 0 And ae(7) = Nothing Then ae(7) = True
                        If Val(readrx!pReditoBruto) > 0 And ae(8) = Nothing Then ae(8) = True
                        If Val(readrx!pPagIndem) > 0 And ae(9) = Nothing Then ae(9) = True
                        If Val(readrx!pVentaPropi) > 0 And ae(10) = Nothing Then ae(10) = True
                        If Val(readrx!pRegalias) > 0 And ae(11) = Nothing Then ae(11) = True
                        If Val(readrx!pSalarJorn) > 0 And ae(12) = Nothing Then ae(12) = True
                        If Val(readrx!pEspectaculos) > 0 And ae(13) = Nothing Then ae(13) = True
                        If Val(readrx!pRegalias135) > 0 And ae(14) = Nothing Then ae(14) = True
                        If Val(readrx!pInt102305) > 0 And ae(15) = Nothing Then ae(15) = True
                        If Val(readrx!pDivFoLey8) > 0 And ae(16) = Nothing Then ae(16) = True
                        If Val(readrx!pDistPlnPen) > 0 And ae(17) = Nothing Then ae(17) = True
                        If Val(readrx!pRemEqDep) > 0 And ae(18) = Nothing Then ae(18) = True
                        If Val(readrx!pInt102304) > 0 And ae(19) = Nothing Then ae(19) = True

                        If Val(readrx!pPagAdic1) > 0 And ae(20) = Nothing Then ae(20) = True
                        If Val(readrx!pPagAdic2) > 0 And ae(21) = Nothing Then ae(21) = True
                        If Val(readrx!pPagAdic3) > 0 And ae(22) = Nothing Then ae(22) = True
                        If Val(readrx!pPagAdic4) > 0 And ae(23) = Nothing Then ae(23) = True

                        If Val(readrx!pDedFij1) > 0 And ae(24) = Nothing Then ae(24) = True
                        If Val(readrx!pDedFij2) > 0 And ae(25) = Nothing Then ae(25) = True
                        If Val(readrx!pDedFij3) > 0 And ae(26) = Nothing Then ae(26) = True
                        If Val(readrx!pDedFij4) > 0 And ae(27) = Nothing Then ae(27) = True

                        If Val(readrx!pDiv102325) > 0 And ae(29) = Nothing Then ae(29) = True
                        If Val(readrx!pDiv106211) > 0 And ae(30) = Nothing Then ae(30) = True
                        If Val(readrx!pDiv106208) > 0 And ae(31) = Nothing Then ae(31) = True

                        ' pDiv1112 and pConDeuda are checked for DBNull before Val. The row loop
                        ' in ShowPagos checks them the same way.
                        If Not IsDBNull(readrx!pDiv1112) Then
                            If Val(readrx!pDiv1112) > 0 And ae(32) = Nothing Then ae(32) = True
                        End If

                        If Not IsDBNull(readrx!pConDeuda) Then
                            If Val(readrx!pConDeuda) > 0 And ae(33) = Nothing Then ae(33) = True
                        End If

                        If Val(readrx!pPrimaSeg) > 0 And ae(34) = Nothing Then ae(34) = True
                        If Val(readrx!pTelecomu) > 0 And ae(35) = Nothing Then ae(35) = True
                        If Val(readrx!pAnuncios) > 0 And ae(36) = Nothing Then ae(36) = True
                        If Val(readrx!pEnergiaEle) > 0 And ae(37) = Nothing Then ae(37) = True
                        If Val(readrx!pAguaAlcant) > 0 And ae(38) = Nothing Then ae(38) = True
                        If Val(readrx!pCuotasCole) > 0 And ae(39) = Nothing Then ae(39) = True
                        If Val(readrx!pEducProfOf) > 0 And ae(40) = Nothing Then ae(40) = True
                        If Val(readrx!pMantAsocCo) > 0 And ae(41) = Nothing Then ae(41) = True
                        If Val(readrx!pDivLey1417) > 0 And ae(42) = Nothing Then ae(42) = True
                        If Val(readrx!pDiviSuj15p) > 0 And ae(43) = Nothing Then ae(43) = True
                        If Val(readrx!pContrIndep) > 0 And ae(44) = Nothing Then ae(44) = True
                        If Val(readrx!pDivPrefe6B) > 0 And ae(45) = Nothing Then ae(45) = True
                        If Val(readrx!pDivPrefe6C) > 0 And ae(46) = Nothing Then ae(46) = True

                        If Val(readrx!pNoSujaReta) > 0 And ae(47) = Nothing Then ae(47) = True
                        If Val(readrx!pNoSujaRetb) > 0 And ae(48) = Nothing Then ae(48) = True

                    Loop
                    readrx.Close()
                End Using
            End Using
        Catch
        End Try

        ' ShowPagos runs even if this pass failed. In that case every flag is still False and only
        ' the fixed columns are created.
        ShowPagos()
        ' Handlers respond again only after the grid has been rebuilt.
        FlagStart = False
    End Sub

    ''' <summary>
    ''' Rebuilds the shared table's columns from the ae flags and adds a footer sum for each amount
    ''' column. It then runs the range query in sql again and adds one row per payment, with its
    ''' income total, withholding sum, extra payments, fixed deductions and net. The grid is rebound
    ''' and shown only when that read succeeds.
    ''' </summary>
    Private Sub ShowPagos()
        Dim band As UltraWinGrid.UltraGridBand
        Dim column As DataColumn
        Dim suma1, suma2, suma3, suma4 As UltraWinGrid.SummarySettings

        ' Takes band 0 before the columns change. The same band object is used for the summaries
        ' and column settings below.
        band = UltraGrid1.DisplayLayout.Bands(0)

        '1.- Banda de Cabecera
        With UltraGrid1.DisplayLayout
            With .Bands(0)
                .HeaderVisible = True
                ' Puts the selected contractor's list entry into the band caption.
                .Header.Caption = "PAGOS DE: " & ListBox1.SelectedItem
                .Header.Appearance.BackColor = Color.CornflowerBlue
                .Header.Appearance.ForeColor = Color.White
                .Override.AllowUpdate = DefaultableBoolean.False
            End With

            .Override.RowSelectors = DefaultableBoolean.False
            .Override.RowAppearance.BackColor = Color.WhiteSmoke
            .Override.RowAlternateAppearance.BackColor = Color.FromArgb(254, 228, 209)
            .Override.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
            ' Allows row summaries on numeric columns. The per-column settings further down turn
            ' them on for each amount column.
            .Override.AllowRowSummaries = UltraWinGrid.AllowRowSummaries.BasedOnDataType
        End With

        '2.- Estructura del datatable
        dataTable.Columns.Clear()
        dataTable.Rows.Clear()

        column = New DataColumn
        ' The four text columns always come first: date, department, project and check number. The
        ' widths and alignments set by position below depend on this order.
        column = New DataColumn("Fecha", GetType(System.String))
        dataTable.Columns.Add(column)

        column = New DataColumn("Departamento", GetType(System.String))
        dataTable.Columns.Add(column)

        column = New DataColumn("Proyecto", GetType(System.String))
        dataTable.Columns.Add(column)

        column = New DataColumn("Número Ck", GetType(System.String))
        dataTable.Columns.Add(column)

        ' Income columns follow in flag order 1 to 19 and then 29 to 48. The extra-payment columns
        ' (20 to 23) and deduction columns (24 to 27) come after Total and %.
        If ae(1) Then
            column = New DataColumn("Serv Pres", GetType(System.Decimal))
            dataTable.Columns.Add(column)
        End If

        If ae(2) Then
            column = New DataColumn("Serv Corp", GetType(System.Decimal))
            dataTable.Columns.Add(column)
        End If

        If ae(3) Then
            column = New DataColumn("Comision", GetType(System.Decimal))
            dataTable.Columns.Add(column)
        End If

        If ae(4) Then
            column = New DataColumn("Renta", GetType(System.Decimal))
            dataTable.Columns.Add(column)
        End If

        If ae(5) Then
            column = New DataColumn("Divdndos", GetType(System.Decimal))
            dataTable.Columns.Add(column)
        End If

        If ae(6) Then
            column = New DataColumn("Dist Soc", GetType(System.Decimal))
            dataTable.Columns.Add(column)
        End If

        If ae(7) Then
            column = New DataColumn("O. Pagos", GetType(System.Decimal))
            dataTable.Columns.Add(column)
        End If

        If ae(8) Then
            column = New DataColumn("R. Bruto", GetType(System.Decimal))
            dataTable.Columns.Add(column)
        End If

        If ae(9) Then
            column = New DataColumn("Pg Indem", GetType(System.Decimal))
            dataTable.Columns.Add(column)
        End If

        If ae(10) Then
            column = New DataColumn("Vta Prp", GetType(System.Decimal))
            dataTable.Columns.Add(column)
        End If

        If ae(11) Then
            column = New DataColumn("Regalías", GetType(System.Decimal))
            dataTable.Columns.Add(column)
        End If

        If ae(12) Then
            column = New DataColumn("Sal Jorn", GetType(System.Decimal))
            dataTable.Columns.Add(column)
        End If

        If ae(13) Then
            column = New DataColumn("Espectac", GetType(System.Decimal))
            dataTable.Columns.Add(column)
        End If

        If ae(14) Then
            column = New DataColumn("Rgls 135", GetType(System.Decimal))
            dataTable.Columns.Add(column)
        End If

        If ae(15) Then
            column = New DataColumn("Int 3.05", GetType(System.Decimal))
            dataTable.Columns.Add(column)
        End If

        If ae(16) Then
            column = New DataColumn("Div Ley8", GetType(System.Decimal))
            dataTable.Columns.Add(column)
        End If

        If ae(17) Then
            column = New DataColumn("Dis PPen", GetType(System.Decimal))
            dataTable.Columns.Add(column)
        End If

        If ae(18) Then
            column = New DataColumn("Rem Eq Dp", GetType(System.Decimal))
            dataTable.Columns.Add(column)
        End If

        If ae(19) Then
            column = New DataColumn("Int 3.04", GetType(System.Decimal))
            dataTable.Columns.Add(column)
        End If


        If ae(29) Then
            column = New DataColumn("Div 1023.25", GetType(System.Decimal))
            dataTable.Columns.Add(column)
        End If

        If ae(30) Then
            column = New DataColumn("Div 1062.11", GetType(System.Decimal))
            dataTable.Columns.Add(column)
        End If

        If ae(31) Then
            column = New DataColumn("Div 1062.08", GetType(System.Decimal))
            dataTable.Columns.Add(column)
        End If

        If ae(32) Then
            column = New DataColumn("Div 1112.01", GetType(System.Decimal))
            dataTable.Columns.Add(column)
        End If

        If ae(33) Then
            column = New DataColumn("Cond Deuda", GetType(System.Decimal))
            dataTable.Columns.Add(column)
        End If

        If ae(34) Then
            column = New DataColumn("Prima Seg", GetType(System.Decimal))
            dataTable.Columns.Add(column)
        End If

        If ae(35) Then
            column = New DataColumn("Telecomu", GetType(System.Decimal))
            dataTable.Columns.Add(column)
        End If

        If ae(36) Then
            column = New DataColumn("Anuncios", GetType(System.Decimal))
            dataTable.Columns.Add(column)
        End If

        If ae(37) Then
            column = New DataColumn("Energ Eléc", GetType(System.Decimal))
            dataTable.Columns.Add(column)
        End If

        If ae(38) Then
            column = New DataColumn("Agua Alcan", GetType(System.Decimal))
            dataTable.Columns.Add(column)
        End If

        If ae(39) Then
            column = New DataColumn("Cuotas Colg", GetType(System.Decimal))
            dataTable.Columns.Add(column)
        End If

        If ae(40) Then
            column = New DataColumn("Ed Continua", GetType(System.Decimal))
            dataTable.Columns.Add(column)
        End If

        If ae(41) Then
            column = New DataColumn("Cuota Mant", GetType(System.Decimal))
            dataTable.Columns.Add(column)
        End If

        If ae(42) Then
            column = New DataColumn("D.Ley 14-17", GetType(System.Decimal))
            dataTable.Columns.Add(column)
        End If

        If ae(43) Then
            column = New DataColumn("D.Suj 15%", GetType(System.Decimal))
            dataTable.Columns.Add(column)
        End If

        If ae(44) Then
            column = New DataColumn("Contr Ind", GetType(System.Decimal))
            dataTable.Columns.Add(column)
        End If

        If ae(45) Then
            column = New DataColumn("D.Suj Prf B", GetType(System.Decimal))
            dataTable.Columns.Add(column)
        End If

        If ae(46) Then
            column = New DataColumn("D.Suj Prf C", GetType(System.Decimal))
            dataTable.Columns.Add(column)
        End If

        If ae(47) Then
            column = New DataColumn("P.No Suj", GetType(System.Decimal))
            dataTable.Columns.Add(column)
        End If

        If ae(48) Then
            column = New DataColumn("P.NS(fraPR)", GetType(System.Decimal))
            dataTable.Columns.Add(column)
        End If

        ' Total, % and TotNeto are always created, so their sums below always find a column.
        column = New DataColumn("Total", GetType(System.Decimal))
        dataTable.Columns.Add(column)

        ' "%" holds the row's sum of withholding fields (valCal2). It is not a rate.
        column = New DataColumn("%", GetType(System.Decimal))
        dataTable.Columns.Add(column)

        If ae(20) Then
            column = New DataColumn("PAdic 1", GetType(System.Decimal))
            dataTable.Columns.Add(column)
        End If

        If ae(21) Then
            column = New DataColumn("PAdic 2", GetType(System.Decimal))
            dataTable.Columns.Add(column)
        End If

        If ae(22) Then
            column = New DataColumn("PAdic 3", GetType(System.Decimal))
            dataTable.Columns.Add(column)
        End If

        If ae(23) Then
            column = New DataColumn("PAdic 4", GetType(System.Decimal))
            dataTable.Columns.Add(column)
        End If

        ' TotPAd is added whenever at least one of the four extra payments has a column.
        If ae(20) Or ae(21) Or ae(22) Or ae(23) Then
            column = New DataColumn("TotPAd", GetType(System.Decimal))
            dataTable.Columns.Add(column)
        End If

        If ae(24) Then
            column = New DataColumn("DedFja1", GetType(System.Decimal))
            dataTable.Columns.Add(column)
        End If

        If ae(25) Then
            column = New DataColumn("DedFja2", GetType(System.Decimal))
            dataTable.Columns.Add(column)
        End If

        If ae(26) Then
            column = New DataColumn("DedFja3", GetType(System.Decimal))
            dataTable.Columns.Add(column)
        End If

        If ae(27) Then
            column = New DataColumn("DedFja4", GetType(System.Decimal))
            dataTable.Columns.Add(column)
        End If

        column = New DataColumn("TotNeto", GetType(System.Decimal))
        dataTable.Columns.Add(column)

        column = Nothing

        ' Asks the grid to fit columns to the visible rows.
        UltraGrid1.DisplayLayout.PerformAutoResizeColumns(True, Infragistics.Win.UltraWinGrid.PerformAutoSizeType.VisibleRows)

        '3.- Se calculan las sumas
        band.Summaries.Clear()

        If ae(1) Then
            ' Each summary finds its column by name through band.Columns. Every name must match a
            ' DataColumn added above exactly, and each lookup sits behind the same flag that
            ' created that column.
            suma4 = band.Summaries.Add(Infragistics.Win.UltraWinGrid.SummaryType.Sum, band.Columns("Serv Pres"))
            ' "{0:n}" shows the sum with group separators and two decimals in the current culture.
            suma4.DisplayFormat = "{0:n}"
            suma4.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
        End If

        If ae(2) Then
            suma4 = band.Summaries.Add(Infragistics.Win.UltraWinGrid.SummaryType.Sum, band.Columns("Serv Corp"))
            suma4.DisplayFormat = "{0:n}"
            suma4.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
        End If

        If ae(3) Then
            suma4 = band.Summaries.Add(Infragistics.Win.UltraWinGrid.SummaryType.Sum, band.Columns("Comision"))
            suma4.DisplayFormat = "{0:n}"
            suma4.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
        End If

        If ae(4) Then
            suma4 = band.Summaries.Add(Infragistics.Win.UltraWinGrid.SummaryType.Sum, band.Columns("Renta"))
            suma4.DisplayFormat = "{0:n}"
            suma4.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
        End If

        If ae(5) Then
            suma4 = band.Summaries.Add(Infragistics.Win.UltraWinGrid.SummaryType.Sum, band.Columns("Divdndos"))
            suma4.DisplayFormat = "{0:n}"
            suma4.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
        End If

        If ae(6) Then
            suma4 = band.Summaries.Add(Infragistics.Win.UltraWinGrid.SummaryType.Sum, band.Columns("Dist Soc"))
            suma4.DisplayFormat = "{0:n}"
            suma4.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
        End If

        If ae(7) Then
            suma4 = band.Summaries.Add(Infragistics.Win.UltraWinGrid.SummaryType.Sum, band.Columns("O. Pagos"))
            suma4.DisplayFormat = "{0:n}"
            suma4.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
        End If

        If ae(8) Then
            suma4 = band.Summaries.Add(Infragistics.Win.UltraWinGrid.SummaryType.Sum, band.Columns("R. Bruto"))
            suma4.DisplayFormat = "{0:n}"
            suma4.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
        End If

        If ae(9) Then
            suma4 = band.Summaries.Add(Infragistics.Win.UltraWinGrid.SummaryType.Sum, band.Columns("Pg Indem"))
            suma4.DisplayFormat = "{0:n}"
            suma4.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
        End If

        If ae(10) Then
            suma4 = band.Summaries.Add(Infragistics.Win.UltraWinGrid.SummaryType.Sum, band.Columns("Vta Prp"))
            suma4.DisplayFormat = "{0:n}"
            suma4.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
        End If

        If ae(11) Then
            suma4 = band.Summaries.Add(Infragistics.Win.UltraWinGrid.SummaryType.Sum, band.Columns("Regalías"))
            suma4.DisplayFormat = "{0:n}"
            suma4.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
        End If

        If ae(12) Then
            suma4 = band.Summaries.Add(Infragistics.Win.UltraWinGrid.SummaryType.Sum, band.Columns("Sal Jorn"))
            suma4.DisplayFormat = "{0:n}"
            suma4.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
        End If

        If ae(13) Then
            suma4 = band.Summaries.Add(Infragistics.Win.UltraWinGrid.SummaryType.Sum, band.Columns("Espectac"))
            suma4.DisplayFormat = "{0:n}"
            suma4.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
        End If

        If ae(14) Then
            suma4 = band.Summaries.Add(Infragistics.Win.UltraWinGrid.SummaryType.Sum, band.Columns("Rgls 135"))
            suma4.DisplayFormat = "{0:n}"
            suma4.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
        End If

        If ae(15) Then
            suma4 = band.Summaries.Add(Infragistics.Win.UltraWinGrid.SummaryType.Sum, band.Columns("Int 3.05"))
            suma4.DisplayFormat = "{0:n}"
            suma4.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
        End If

        If ae(16) Then
            suma4 = band.Summaries.Add(Infragistics.Win.UltraWinGrid.SummaryType.Sum, band.Columns("Div Ley8"))
            suma4.DisplayFormat = "{0:n}"
            suma4.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
        End If

        If ae(17) Then
            suma4 = band.Summaries.Add(Infragistics.Win.UltraWinGrid.SummaryType.Sum, band.Columns("Dis PPen"))
            suma4.DisplayFormat = "{0:n}"
            suma4.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
        End If

        If ae(18) Then
            suma4 = band.Summaries.Add(Infragistics.Win.UltraWinGrid.SummaryType.Sum, band.Columns("Rem Eq Dp"))
            suma4.DisplayFormat = "{0:n}"
            suma4.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
        End If

        If ae(19) Then
            suma4 = band.Summaries.Add(Infragistics.Win.UltraWinGrid.SummaryType.Sum, band.Columns("Int 3.04"))
            suma4.DisplayFormat = "{0:n}"
            suma4.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
        End If

        If ae(20) Then
            suma4 = band.Summaries.Add(Infragistics.Win.UltraWinGrid.SummaryType.Sum, band.Columns("PAdic 1"))
            suma4.DisplayFormat = "{0:n}"
            suma4.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
        End If

        If ae(21) Then
            suma4 = band.Summaries.Add(Infragistics.Win.UltraWinGrid.SummaryType.Sum, band.Columns("PAdic 2"))
            suma4.DisplayFormat = "{0:n}"
            suma4.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
        End If

        If ae(22) Then
            suma4 = band.Summaries.Add(Infragistics.Win.UltraWinGrid.SummaryType.Sum, band.Columns("PAdic 3"))
            suma4.DisplayFormat = "{0:n}"
            suma4.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
        End If

        If ae(23) Then
            suma4 = band.Summaries.Add(Infragistics.Win.UltraWinGrid.SummaryType.Sum, band.Columns("PAdic 4"))
            suma4.DisplayFormat = "{0:n}"
            suma4.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
        End If


        If ae(24) Then
            suma4 = band.Summaries.Add(Infragistics.Win.UltraWinGrid.SummaryType.Sum, band.Columns("DedFja1"))
            suma4.DisplayFormat = "{0:n}"
            suma4.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
        End If

        If ae(25) Then
            suma4 = band.Summaries.Add(Infragistics.Win.UltraWinGrid.SummaryType.Sum, band.Columns("DedFja2"))
            suma4.DisplayFormat = "{0:n}"
            suma4.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
        End If

        If ae(26) Then
            suma4 = band.Summaries.Add(Infragistics.Win.UltraWinGrid.SummaryType.Sum, band.Columns("DedFja3"))
            suma4.DisplayFormat = "{0:n}"
            suma4.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
        End If

        If ae(27) Then
            suma4 = band.Summaries.Add(Infragistics.Win.UltraWinGrid.SummaryType.Sum, band.Columns("DedFja4"))
            suma4.DisplayFormat = "{0:n}"
            suma4.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
        End If

        ' Uses the same condition that created TotPAd, so the column exists whenever its sum is
        ' requested.
        If ae(20) Or ae(21) Or ae(22) Or ae(23) Then
            suma4 = band.Summaries.Add(Infragistics.Win.UltraWinGrid.SummaryType.Sum, band.Columns("TotPAd"))
            suma4.DisplayFormat = "{0:n}"
            suma4.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
        End If

        If ae(29) Then
            suma4 = band.Summaries.Add(Infragistics.Win.UltraWinGrid.SummaryType.Sum, band.Columns("Div 1023.25"))
            suma4.DisplayFormat = "{0:n}"
            suma4.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
        End If

        If ae(30) Then
            suma4 = band.Summaries.Add(Infragistics.Win.UltraWinGrid.SummaryType.Sum, band.Columns("Div 1062.11"))
            suma4.DisplayFormat = "{0:n}"
            suma4.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
        End If

        If ae(31) Then
            suma4 = band.Summaries.Add(Infragistics.Win.UltraWinGrid.SummaryType.Sum, band.Columns("Div 1062.08"))
            suma4.DisplayFormat = "{0:n}"
            suma4.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
        End If

        If ae(32) Then
            suma4 = band.Summaries.Add(Infragistics.Win.UltraWinGrid.SummaryType.Sum, band.Columns("Div 1112.01"))
            suma4.DisplayFormat = "{0:n}"
            suma4.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
        End If

        If ae(33) Then
            suma4 = band.Summaries.Add(Infragistics.Win.UltraWinGrid.SummaryType.Sum, band.Columns("Cond Deuda"))
            suma4.DisplayFormat = "{0:n}"
            suma4.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
        End If

        If ae(34) Then
            suma4 = band.Summaries.Add(Infragistics.Win.UltraWinGrid.SummaryType.Sum, band.Columns("Prima Seg"))
            suma4.DisplayFormat = "{0:n}"
            suma4.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
        End If

        If ae(35) Then
            suma4 = band.Summaries.Add(Infragistics.Win.UltraWinGrid.SummaryType.Sum, band.Columns("Telecomu"))
            suma4.DisplayFormat = "{0:n}"
            suma4.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
        End If

        If ae(36) Then
            suma4 = band.Summaries.Add(Infragistics.Win.UltraWinGrid.SummaryType.Sum, band.Columns("Anuncios"))
            suma4.DisplayFormat = "{0:n}"
            suma4.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
        End If

        If ae(37) Then
            suma4 = band.Summaries.Add(Infragistics.Win.UltraWinGrid.SummaryType.Sum, band.Columns("Energ Eléc"))
            suma4.DisplayFormat = "{0:n}"
            suma4.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
        End If

        If ae(38) Then
            suma4 = band.Summaries.Add(Infragistics.Win.UltraWinGrid.SummaryType.Sum, band.Columns("Agua Alcan"))
            suma4.DisplayFormat = "{0:n}"
            suma4.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
        End If

        If ae(39) Then
            suma4 = band.Summaries.Add(Infragistics.Win.UltraWinGrid.SummaryType.Sum, band.Columns("Cuotas Colg"))
            suma4.DisplayFormat = "{0:n}"
            suma4.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
        End If

        If ae(40) Then
            suma4 = band.Summaries.Add(Infragistics.Win.UltraWinGrid.SummaryType.Sum, band.Columns("Ed Continua"))
            suma4.DisplayFormat = "{0:n}"
            suma4.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
        End If

        If ae(41) Then
            suma4 = band.Summaries.Add(Infragistics.Win.UltraWinGrid.SummaryType.Sum, band.Columns("Cuota Mant"))
            suma4.DisplayFormat = "{0:n}"
            suma4.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
        End If

        If ae(42) Then
            suma4 = band.Summaries.Add(Infragistics.Win.UltraWinGrid.SummaryType.Sum, band.Columns("D.Ley 14-17"))
            suma4.DisplayFormat = "{0:n}"
            suma4.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
        End If

        If ae(43) Then
            suma4 = band.Summaries.Add(Infragistics.Win.UltraWinGrid.SummaryType.Sum, band.Columns("D.Suj 15%"))
            suma4.DisplayFormat = "{0:n}"
            suma4.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
        End If

        If ae(44) Then
            suma4 = band.Summaries.Add(Infragistics.Win.UltraWinGrid.SummaryType.Sum, band.Columns("Contr Ind"))
            suma4.DisplayFormat = "{0:n}"
            suma4.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
        End If

        If ae(45) Then
            suma4 = band.Summaries.Add(Infragistics.Win.UltraWinGrid.SummaryType.Sum, band.Columns("D.Suj Prf B"))
            suma4.DisplayFormat = "{0:n}"
            suma4.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
        End If

        If ae(46) Then
            suma4 = band.Summaries.Add(Infragistics.Win.UltraWinGrid.SummaryType.Sum, band.Columns("D.Suj Prf C"))
            suma4.DisplayFormat = "{0:n}"
            suma4.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
        End If

        If ae(47) Then
            suma4 = band.Summaries.Add(Infragistics.Win.UltraWinGrid.SummaryType.Sum, band.Columns("P.No Suj"))
            suma4.DisplayFormat = "{0:n}"
            suma4.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
        End If
        If ae(48) Then
            suma4 = band.Summaries.Add(Infragistics.Win.UltraWinGrid.SummaryType.Sum, band.Columns("P.NS(fraPR)"))
            suma4.DisplayFormat = "{0:n}"
            suma4.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
        End If


        ' Sums for the three columns that always exist, so these run for every contractor.
        suma1 = band.Summaries.Add(Infragistics.Win.UltraWinGrid.SummaryType.Sum, band.Columns("Total"))
        suma1.DisplayFormat = "{0:n}"
        suma1.Appearance.TextHAlign = Infragistics.Win.HAlign.Right

        suma2 = band.Summaries.Add(Infragistics.Win.UltraWinGrid.SummaryType.Sum, band.Columns("%"))
        suma2.DisplayFormat = "{0:n}"
        suma2.Appearance.TextHAlign = Infragistics.Win.HAlign.Right

        suma3 = band.Summaries.Add(Infragistics.Win.UltraWinGrid.SummaryType.Sum, band.Columns("TotNeto"))
        suma3.DisplayFormat = "{0:n}"
        suma3.Appearance.TextHAlign = Infragistics.Win.HAlign.Right

        ' A Count summary on Fecha whose display format has no placeholder. The date column's
        ' footer cell therefore reads "Totales" and labels the row of sums.
        suma4 = band.Summaries.Add(Infragistics.Win.UltraWinGrid.SummaryType.Count, band.Columns("Fecha"))
        suma4.DisplayFormat = "Totales"

        With band
            ' Gives the footer and its values a gold background and hides the footer caption, so
            ' only the sums and the "Totales" label show.
            .Override.SummaryFooterCaptionAppearance.BackColor = Color.Gold
            .Override.SummaryFooterCaptionVisible = DefaultableBoolean.False
            .Override.SummaryFooterAppearance.BackColor = Color.Gold
            .Override.SummaryValueAppearance.BackColor = Color.Gold
            ' Turns on row summaries column by column with the same flags used to create the
            ' columns, since asking for a column that was not created fails.
            If ae(1) Then .Columns("Serv Pres").AllowRowSummaries = UltraWinGrid.AllowRowSummaries.True
            If ae(2) Then .Columns("Serv Corp").AllowRowSummaries = UltraWinGrid.AllowRowSummaries.True
            If ae(3) Then .Columns("Comision").AllowRowSummaries = UltraWinGrid.AllowRowSummaries.True
            If ae(4) Then .Columns("Renta").AllowRowSummaries = UltraWinGrid.AllowRowSummaries.True
            If ae(5) Then .Columns("Divdndos").AllowRowSummaries = UltraWinGrid.AllowRowSummaries.True
            If ae(6) Then .Columns("Dist Soc").AllowRowSummaries = UltraWinGrid.AllowRowSummaries.True
            If ae(7) Then .Columns("O. Pagos").AllowRowSummaries = UltraWinGrid.AllowRowSummaries.True
            If ae(8) Then .Columns("R. Bruto").AllowRowSummaries = UltraWinGrid.AllowRowSummaries.True
            If ae(9) Then .Columns("Pg Indem").AllowRowSummaries = UltraWinGrid.AllowRowSummaries.True
            If ae(10) Then .Columns("Vta Prp").AllowRowSummaries = UltraWinGrid.AllowRowSummaries.True
            If ae(11) Then .Columns("Regalías").AllowRowSummaries = UltraWinGrid.AllowRowSummaries.True
            If ae(12) Then .Columns("Sal Jorn").AllowRowSummaries = UltraWinGrid.AllowRowSummaries.True
            If ae(13) Then .Columns("Espectac").AllowRowSummaries = UltraWinGrid.AllowRowSummaries.True
            If ae(14) Then .Columns("Rgls 135").AllowRowSummaries = UltraWinGrid.AllowRowSummaries.True
            If ae(15) Then .Columns("Int 3.05").AllowRowSummaries = UltraWinGrid.AllowRowSummaries.True
            If ae(16) Then .Columns("Div Ley8").AllowRowSummaries = UltraWinGrid.AllowRowSummaries.True
            If ae(17) Then .Columns("Dis PPen").AllowRowSummaries = UltraWinGrid.AllowRowSummaries.True
            If ae(18) Then .Columns("Rem Eq Dp").AllowRowSummaries = UltraWinGrid.AllowRowSummaries.True
            If ae(19) Then .Columns("Int 3.04").AllowRowSummaries = UltraWinGrid.AllowRowSummaries.True

            If ae(20) Then .Columns("PAdic 1").AllowRowSummaries = UltraWinGrid.AllowRowSummaries.True
            If ae(21) Then .Columns("PAdic 2").AllowRowSummaries = UltraWinGrid.AllowRowSummaries.True
            If ae(22) Then .Columns("PAdic 3").AllowRowSummaries = UltraWinGrid.AllowRowSummaries.True
            If ae(23) Then .Columns("PAdic 4").AllowRowSummaries = UltraWinGrid.AllowRowSummaries.True

            If ae(20) Or ae(21) Or ae(22) Or ae(23) Then .Columns("TotPAd").AllowRowSummaries = UltraWinGrid.AllowRowSummaries.True

            If ae(24) Then .Columns("DedFja1").AllowRowSummaries = UltraWinGrid.AllowRowSummaries.True
            If ae(25) Then .Columns("DedFja2").AllowRowSummaries = UltraWinGrid.AllowRowSummaries.True
            If ae(26) Then .Columns("DedFja3").AllowRowSummaries = UltraWinGrid.AllowRowSummaries.True
            If ae(27) Then .Columns("DedFja4").AllowRowSummaries = UltraWinGrid.AllowRowSummaries.True

            If ae(29) Then .Columns("Div 1023.25").AllowRowSummaries = UltraWinGrid.AllowRowSummaries.True
            If ae(30) Then .Columns("Div 1062.11").AllowRowSummaries = UltraWinGrid.AllowRowSummaries.True
            If ae(31) Then .Columns("Div 1062.08").AllowRowSummaries = UltraWinGrid.AllowRowSummaries.True
            If ae(32) Then .Columns("Div 1112.01").AllowRowSummaries = UltraWinGrid.AllowRowSummaries.True
            If ae(33) Then .Columns("Cond Deuda").AllowRowSummaries = UltraWinGrid.AllowRowSummaries.True
            If ae(34) Then .Columns("Prima Seg").AllowRowSummaries = UltraWinGrid.AllowRowSummaries.True
            If ae(35) Then .Columns("Telecomu").AllowRowSummaries = UltraWinGrid.AllowRowSummaries.True
            If ae(36) Then .Columns("Anuncios").AllowRowSummaries = UltraWinGrid.AllowRowSummaries.True
            If ae(37) Then .Columns("Energ Eléc").AllowRowSummaries = UltraWinGrid.AllowRowSummaries.True
            If ae(38) Then .Columns("Agua Alcan").AllowRowSummaries = UltraWinGrid.AllowRowSummaries.True
            If ae(39) Then .Columns("Cuotas Colg").AllowRowSummaries = UltraWinGrid.AllowRowSummaries.True
            If ae(40) Then .Columns("Ed Continua").AllowRowSummaries = UltraWinGrid.AllowRowSummaries.True
            If ae(41) Then .Columns("Cuota Mant").AllowRowSummaries = UltraWinGrid.AllowRowSummaries.True
            If ae(42) Then .Columns("D.Ley 14-17").AllowRowSummaries = UltraWinGrid.AllowRowSummaries.True
            If ae(43) Then .Columns("D.Suj 15%").AllowRowSummaries = UltraWinGrid.AllowRowSummaries.True
            If ae(44) Then .Columns("Contr Ind").AllowRowSummaries = UltraWinGrid.AllowRowSummaries.True
            If ae(45) Then .Columns("D.Suj Prf B").AllowRowSummaries = UltraWinGrid.AllowRowSummaries.True
            If ae(46) Then .Columns("D.Suj Prf C").AllowRowSummaries = UltraWinGrid.AllowRowSummaries.True
            If ae(47) Then .Columns("P.No Suj").AllowRowSummaries = UltraWinGrid.AllowRowSummaries.True
            If ae(48) Then .Columns("P.NS(fraPR)").AllowRowSummaries = UltraWinGrid.AllowRowSummaries.True

            .Columns("Total").AllowRowSummaries = UltraWinGrid.AllowRowSummaries.True
            .Columns("%").AllowRowSummaries = UltraWinGrid.AllowRowSummaries.True
            .Columns("TotNeto").AllowRowSummaries = UltraWinGrid.AllowRowSummaries.True
        End With

        With UltraGrid1.DisplayLayout.Bands(0)
            ' Sets widths and alignments by position: 0 date, 1 department, 2 project, 3 check
            ' number. Position 4 is whichever amount column comes first, which is Total when no
            ' income flag is set.
            .Columns(0).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
            .Columns(0).Width = 60
            .Columns(1).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
            .Columns(1).Width = 120
            .Columns(2).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
            .Columns(2).Width = 100
            .Columns(3).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
            .Columns(4).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
        End With

        ' TotTmp slots 20 to 31 gather running totals across rows: Total, %, each extra payment,
        ' TotPAd, each deduction and the net. ReDim clears them on every report.
        ReDim TotTmp(51)
        ' Starts the per-row sums from Nothing, which counts as zero in the additions below.
        valCal1 = Nothing
        valCal2 = Nothing
        valCal3 = Nothing
        valCal4 = Nothing

        valor = ListBox1.SelectedItem
        Try
            Using conn As New MySqlConnection(GetMariaConString)
                conn.Open()
                ' Runs the sql text built in MakeReport again. The rows therefore follow the same
                ' contractor, date range and newest-first order that the flags were set from.
                Using comand As New MySqlCommand(sql, conn)
                    Dim readrx As MySqlDataReader
                    readrx = comand.ExecuteReader
                    Do While readrx.Read
                        Dim row As DataRow
                        row = dataTable.NewRow
                        ' The shown date comes from pFechaPag through DratavioFunctions.FormatFecha,
                        ' while the range filter uses pFechaSer.
                        row("Fecha") = DratavioFunctions.FormatFecha(readrx!pFechaPag)
                        row("Departamento") = readrx!pDepartamento
                        ' A project value of "&SNP" is shown as "Ninguno". Any other value is
                        ' copied as it is.
                        If readrx!pProyecto = "&SNP" Then
                            row("Proyecto") = "Ninguno"
                        Else
                            row("Proyecto") = readrx!pProyecto
                        End If
                        row("Número Ck") = readrx!pNumeroCk
                        ' Each positive income amount goes into its column and into valCal1, the
                        ' row's Total. A column exists for it because the flag pass saw the same
                        ' positive value in this range.
                        If Val(readrx!pTServPres) > 0 Then
                            row("Serv Pres") = FormatNumber(Val(readrx!pTServPres), 2)
                            valCal1 = valCal1 + (Val(readrx!pTServPres))
                        End If
                        If Val(readrx!pSPresCorp) > 0 Then
                            row("Serv Corp") = FormatNumber(Val(readrx!pSPresCorp), 2)
                            valCal1 = valCal1 + (Val(readrx!pSPresCorp))
                        End If
                        If Val(readrx!pComision) > 0 Then
                            row("Comision") = FormatNumber(Val(readrx!pComision), 2)
                            valCal1 = valCal1 + (Val(readrx!pComision))
                        End If
                        If Val(readrx!pRenta) > 0 Then
                            row("Renta") = FormatNumber(Val(readrx!pRenta), 2)
                            valCal1 = valCal1 + (Val(readrx!pRenta))
                        End If
                        If Val(readrx!pDividendos) > 0 Then
                            row("Divdndos") = FormatNumber(Val(readrx!pDividendos), 2)
                            valCal1 = valCal1 + (Val(readrx!pDividendos))
                        End If
                        If Val(readrx!pDistSocie) > 0 Then
                            row("Dist Soc") = FormatNumber(Val(readrx!pDistSocie), 2)
                            valCal1 = valCal1 + (Val(readrx!pDistSocie))
                        End If
                        If Val(readrx!pOtrosPagos) > 0 Then
                            row("O. Pagos") = FormatNumber(Val(readrx!pOtrosPagos), 2)
                            valCal1 = valCal1 + (Val(readrx!pOtrosPagos))
                        End If
                        If Val(readrx!pReditoBruto) > 0 Then
                            row("R. Bruto") = FormatNumber(Val(readrx!pReditoBruto), 2)
                            valCal1 = valCal1 + (Val(readrx!pReditoBruto))
                        End If
                        If Val(readrx!pPagIndem) > 0 Then
                            row("Pg Indem") = FormatNumber(Val(readrx!pPagIndem), 2)
                            valCal1 = valCal1 + (Val(readrx!pPagIndem))
                        End If
                        If Val(readrx!pVentaPropi) > 0 Then
                            row("Vta Prp") = FormatNumber(Val(readrx!pVentaPropi), 2)
                            valCal1 = valCal1 + (Val(readrx!pVentaPropi))
                        End If
                        If Val(readrx!pRegalias) > 0 Then
                            row("Regalías") = FormatNumber(Val(readrx!pRegalias), 2)
                            valCal1 = valCal1 + (Val(readrx!pRegalias))
                        End If
                        If Val(readrx!pSalarJorn) > 0 Then
                            row("Sal Jorn") = FormatNumber(Val(readrx!pSalarJorn), 2)
                            valCal1 = valCal1 + (Val(readrx!pSalarJorn))
                        End If
                        If Val(readrx!pEspectaculos) > 0 Then
                            row("Espectac") = FormatNumber(Val(readrx!pEspectaculos), 2)
                            valCal1 = valCal1 + (Val(readrx!pEspectaculos))
                        End If
                        If Val(readrx!pRegalias135) > 0 Then
                            row("Rgls 135") = FormatNumber(Val(readrx!pRegalias135), 2)
                            valCal1 = valCal1 + (Val(readrx!pRegalias135))
                        End If
                        If Val(readrx!pInt102305) > 0 Then
                            row("Int 3.05") = FormatNumber(Val(readrx!pInt102305), 2)
                            valCal1 = valCal1 + (Val(readrx!pInt102305))
                        End If
                        If Val(readrx!pDivFoLey8) > 0 Then
                            row("Div Ley8") = FormatNumber(Val(readrx!pDivFoLey8), 2)
                            valCal1 = valCal1 + (Val(readrx!pDivFoLey8))
                        End If
                        If Val(readrx!pDistPlnPen) > 0 Then
                            row("Dis PPen") = FormatNumber(Val(readrx!pDistPlnPen), 2)
                            valCal1 = valCal1 + (Val(readrx!pDistPlnPen))
                        End If
                        If Val(readrx!pRemEqDep) > 0 Then
                            row("Rem Eq Dp") = FormatNumber(Val(readrx!pRemEqDep), 2)
                            valCal1 = valCal1 + (Val(readrx!pRemEqDep))
                        End If
                        If Val(readrx!pInt102304) > 0 Then
                            row("Int 3.04") = FormatNumber(Val(readrx!pInt102304), 2)
                            valCal1 = valCal1 + (Val(readrx!pInt102304))
                        End If
                        If Val(readrx!pDiv102325) > 0 Then
                            row("Div 1023.25") = FormatNumber(Val(readrx!pDiv102325), 2)
                            valCal1 = valCal1 + (Val(readrx!pDiv102325))
                        End If
                        If Val(readrx!pDiv106211) > 0 Then
                            row("Div 1062.11") = FormatNumber(Val(readrx!pDiv106211), 2)
                            valCal1 = valCal1 + (Val(readrx!pDiv106211))
                        End If
                        If Val(readrx!pDiv106208) > 0 Then
                            row("Div 1062.08") = FormatNumber(Val(readrx!pDiv106208), 2)
                            valCal1 = valCal1 + (Val(readrx!pDiv106208))
                        End If

                        ' The DBNull checks match the flag pass, so a null in these two fields
                        ' adds nothing to the row.
                        If Not IsDBNull(readrx!pDiv1112) Then
                            If Val(readrx!pDiv1112) > 0 Then
                                row("Div 1112.01") = FormatNumber(Val(readrx!pDiv1112), 2)
                                valCal1 = valCal1 + (Val(readrx!pDiv1112))
                            End If
                        End If

                        If Not IsDBNull(readrx!pConDeuda) Then
                            If Val(readrx!pConDeuda) > 0 Then
                                row("Cond Deuda") = FormatNumber(Val(readrx!pConDeuda), 2)
                                valCal1 = valCal1 + (Val(readrx!pConDeuda))
                            End If
                        End If

                        If Val(readrx!pPrimaSeg) > 0 Then
                            row("Prima Seg") = FormatNumber(Val(readrx!pPrimaSeg), 2)
                            valCal1 = valCal1 + (Val(readrx!pPrimaSeg))
                        End If

                        If Val(readrx!pTelecomu) > 0 Then
                            row("Telecomu") = FormatNumber(Val(readrx!pTelecomu), 2)
                            valCal1 = valCal1 + (Val(readrx!pTelecomu))
                        End If

                        If Val(readrx!pAnuncios) > 0 Then
                            row("Anuncios") = FormatNumber(Val(readrx!pAnuncios), 2)
                            valCal1 = valCal1 + (Val(readrx!pAnuncios))
                        End If

                        If Val(readrx!pEnergiaEle) > 0 Then
                            row("Energ Eléc") = FormatNumber(Val(readrx!pEnergiaEle), 2)
                            valCal1 = valCal1 + (Val(readrx!pEnergiaEle))
                        End If

                        If Val(readrx!pAguaAlcant) > 0 Then
                            row("Agua Alcan") = FormatNumber(Val(readrx!pAguaAlcant), 2)
                            valCal1 = valCal1 + (Val(readrx!pAguaAlcant))
                        End If

                        If Val(readrx!pCuotasCole) > 0 Then
                            row("Cuotas Colg") = FormatNumber(Val(readrx!pCuotasCole), 2)
                            valCal1 = valCal1 + (Val(readrx!pCuotasCole))
                        End If

                        If Val(readrx!pEducProfOf) > 0 Then
                            row("Ed Continua") = FormatNumber(Val(readrx!pEducProfOf), 2)
                            valCal1 = valCal1 + (Val(readrx!pEducProfOf))
                        End If

                        If Val(readrx!pMantAsocCo) > 0 Then
                            row("Cuota Mant") = FormatNumber(Val(readrx!pMantAsocCo), 2)
                            valCal1 = valCal1 + (Val(readrx!pMantAsocCo))
                        End If

                        If Val(readrx!pDivLey1417) > 0 Then
                            row("D.Ley 14-17") = FormatNumber(Val(readrx!pDivLey1417), 2)
                            valCal1 = valCal1 + (Val(readrx!pDivLey1417))
                        End If

                        If Val(readrx!pDiviSuj15p) > 0 Then
                            row("D.Suj 15%") = FormatNumber(Val(readrx!pDiviSuj15p), 2)
                            valCal1 = valCal1 + (Val(readrx!pDiviSuj15p))
                        End If

                        If Val(readrx!pContrIndep) > 0 Then
                            row("Contr Ind") = FormatNumber(Val(readrx!pContrIndep), 2)
                            valCal1 = valCal1 + (Val(readrx!pContrIndep))
                        End If

                        If Val(readrx!pDivPrefe6B) > 0 Then
                            row("D.Suj Prf B") = FormatNumber(Val(readrx!pDivPrefe6B), 2)
                            valCal1 = valCal1 + (Val(readrx!pDivPrefe6B))
                        End If

                        If Val(readrx!pDivPrefe6C) > 0 Then
                            row("D.Suj Prf C") = FormatNumber(Val(readrx!pDivPrefe6C), 2)
                            valCal1 = valCal1 + (Val(readrx!pDivPrefe6C))
                        End If

                        If Val(readrx!pNoSujaReta) > 0 Then
                            row("P.No Suj") = FormatNumber(Val(readrx!pNoSujaReta), 2)
                            valCal1 = valCal1 + (Val(readrx!pNoSujaReta))
                        End If

                        If Val(readrx!pNoSujaRetb) > 0 Then
                            row("P.NS(fraPR)") = FormatNumber(Val(readrx!pNoSujaRetb), 2)
                            valCal1 = valCal1 + (Val(readrx!pNoSujaRetb))
                        End If

                        ' Total is the sum of positive income amounts only. TotTmp(20) keeps the
                        ' running sum across rows.
                        row("Total") = FormatNumber(valCal1, 2)
                        TotTmp(20) = Val(TotTmp(20)) + (valCal1)

                        ' valCal2, shown under "%", adds the withholding field (ending in R) of
                        ' each income category listed here. Val turns each one into a number
                        ' before the addition.
                        valCal2 = (Val(readrx!pServPresR) + Val(readrx!pSPresCorpR) + Val(readrx!pComisionR) + Val(readrx!pRentaR) + Val(readrx!pDividendosR) + Val(readrx!pDistSocieR) + Val(readrx!pOtrosPagosR) + Val(readrx!pReditoBrutoR) + Val(readrx!pPagIndemR) + Val(readrx!pVentaPropiR) + Val(readrx!pRegaliasR) + Val(readrx!pSalarJornR) + Val(readrx!pEspectaculosR) + Val(readrx!pRegalias135R) + Val(readrx!pInt102305R) + Val(readrx!pDivFoLey8R) + Val(readrx!pDistPlnPenR) + Val(readrx!pRemEqDepR) + Val(readrx!pInt102304R) + Val(readrx!pDiv102325R) + Val(readrx!pDiv106211R) + Val(readrx!pDiv106208R) + Val(readrx!pDivLey1417R) + Val(readrx!pDiviSuj15pR) + Val(readrx!pContrIndepR) + Val(readrx!pDivPrefe6BR) + Val(readrx!pDivPrefe6CR))
                        row("%") = FormatNumber(valCal2, 2)
                        TotTmp(21) = Val(TotTmp(21)) + (valCal2)

                        ' Each positive extra payment fills its column and its own running slot,
                        ' TotTmp(22) to TotTmp(25).
                        If Val(readrx!pPagAdic1) > 0 Then
                            row("PAdic 1") = FormatNumber(Val(readrx!pPagAdic1), 2)
                            TotTmp(22) = Val(TotTmp(22)) + (Val(readrx!pPagAdic1))
                        End If
                        If Val(readrx!pPagAdic2) > 0 Then
                            row("PAdic 2") = FormatNumber(Val(readrx!pPagAdic2), 2)
                            TotTmp(23) = Val(TotTmp(23)) + (Val(readrx!pPagAdic2))
                        End If
                        If Val(readrx!pPagAdic3) > 0 Then
                            row("PAdic 3") = FormatNumber(Val(readrx!pPagAdic3), 2)
                            TotTmp(24) = Val(TotTmp(24)) + (Val(readrx!pPagAdic3))
                        End If
                        If Val(readrx!pPagAdic4) > 0 Then
                            row("PAdic 4") = FormatNumber(Val(readrx!pPagAdic4), 2)
                            TotTmp(25) = Val(TotTmp(25)) + (Val(readrx!pPagAdic4))
                        End If

                        ' valCal3 adds all four extra payments as read. TotPAd is filled only when
                        ' that sum is positive.
                        valCal3 = (Val(readrx!pPagAdic1) + Val(readrx!pPagAdic2) + Val(readrx!pPagAdic3) + Val(readrx!pPagAdic4))
                        If valCal3 > 0 Then
                            row("TotPAd") = FormatNumber(valCal3, 2)
                            TotTmp(26) = Val(TotTmp(26)) + (valCal3)
                        End If
                        ' Each positive fixed deduction fills its column and its running slot,
                        ' TotTmp(27) to TotTmp(30).
                        If Val(readrx!pDedFij1) > 0 Then
                            row("DedFja1") = FormatNumber(Val(readrx!pDedFij1), 2)
                            TotTmp(27) = Val(TotTmp(27)) + (Val(readrx!pDedFij1))
                        End If
                        If Val(readrx!pDedFij2) > 0 Then
                            row("DedFja2") = FormatNumber(Val(readrx!pDedFij2), 2)
                            TotTmp(28) = Val(TotTmp(28)) + (Val(readrx!pDedFij2))
                        End If
                        If Val(readrx!pDedFij3) > 0 Then
                            row("DedFja3") = FormatNumber(Val(readrx!pDedFij3), 2)
                            TotTmp(29) = Val(TotTmp(29)) + (Val(readrx!pDedFij3))
                        End If
                        If Val(readrx!pDedFij4) > 0 Then
                            row("DedFja4") = FormatNumber(Val(readrx!pDedFij4), 2)
                            TotTmp(30) = Val(TotTmp(30)) + (Val(readrx!pDedFij4))
                        End If

                        ' Net = (income + extra payments) − (withholding + the four fixed
                        ' deductions). For example, Serv Pres 1,000.00 with 100.00 withheld, PAdic
                        ' 1 of 50.00 and DedFja1 of 25.00 gives Total 1,000.00, % 100.00, TotPAd
                        ' 50.00 and TotNeto 1,050.00 − 125.00 = 925.00.
                        valCal4 = ((valCal1 + valCal3) - (valCal2 + Val(readrx!pDedFij1) + Val(readrx!pDedFij2) + Val(readrx!pDedFij3) + Val(readrx!pDedFij4)))
                        row("TotNeto") = FormatNumber(valCal4, 2)

                        TotTmp(31) = Val(TotTmp(31)) + (valCal4)

                        dataTable.Rows.Add(row)
                        ' Resets the per-row sums so the next payment starts from zero and does
                        ' not add onto this row's totals.
                        valCal1 = Nothing
                        valCal2 = Nothing
                        valCal3 = Nothing
                        valCal4 = Nothing
                    Loop
                    readrx.Close()
                End Using
            End Using
        Catch ex As Exception
            ' On any read error the message is shown and the method returns before rebinding. The
            ' grid panel is not shown, and the list stays in front.
            MsgId = "ME-CorrerResconstruccion"
            ErrMsgDialog.ShowDialog()
            Exit Sub
        End Try
        ' Rebinds after all rows are in, so the grid shows the new columns with their sums.
        UltraGrid1.DataSource = dataTable
        UltraGrid1.DataBind()
        Panel2.Visible = True
        ' Shows the grid panel over the list panel, which shares its position.
        Panel2.BringToFront()
    End Sub

    ''' <summary>
    ''' Sets up the grid's print preview: landscape, narrow margins, a dialog that fills the
    ''' screen's working area, and all columns scaled to one page width. The page header text comes
    ''' from UC(0), and the footer holds the page-number token.
    ''' </summary>
    Private Sub UltraGrid1_InitializePrintPreview(sender As Object, e As Infragistics.Win.UltraWinGrid.CancelablePrintPreviewEventArgs) Handles UltraGrid1.InitializePrintPreview
        e.PrintPreviewSettings.Zoom = 0.92
        e.PrintDocument.DefaultPageSettings.Landscape = True
        e.PrintDocument.DefaultPageSettings.Margins.Top = 40
        e.PrintDocument.DefaultPageSettings.Margins.Left = 25
        e.PrintDocument.DefaultPageSettings.Margins.Right = 40
        e.PrintDocument.DefaultPageSettings.Margins.Bottom = 40
        e.PrintPreviewSettings.DialogLeft = System.Windows.Forms.SystemInformation.WorkingArea.X
        e.PrintPreviewSettings.DialogTop = System.Windows.Forms.SystemInformation.WorkingArea.Y
        e.PrintPreviewSettings.DialogWidth = System.Windows.Forms.SystemInformation.WorkingArea.Width
        e.PrintPreviewSettings.DialogHeight = System.Windows.Forms.SystemInformation.WorkingArea.Height
        e.DefaultLogicalPageLayoutInfo.FitWidthToPages = 1
        e.DefaultLogicalPageLayoutInfo.PageHeader = UC(0)
        e.DefaultLogicalPageLayoutInfo.PageHeaderHeight = 25
        e.DefaultLogicalPageLayoutInfo.PageHeaderAppearance.FontData.SizeInPoints = 14
        e.DefaultLogicalPageLayoutInfo.PageHeaderAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        e.DefaultLogicalPageLayoutInfo.PageFooter = "Página <#>."
        e.DefaultLogicalPageLayoutInfo.PageFooterHeight = 40
        e.DefaultLogicalPageLayoutInfo.PageFooterAppearance.TextHAlign = Infragistics.Win.HAlign.Right
        e.DefaultLogicalPageLayoutInfo.PageFooterAppearance.FontData.Italic = DefaultableBoolean.False
        e.DefaultLogicalPageLayoutInfo.PageFooterBorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        e.DefaultLogicalPageLayoutInfo.PageHeaderAppearance.BackColor = Color.Transparent
        e.DefaultLogicalPageLayoutInfo.PageHeaderAppearance.BackColor2 = Color.Transparent
        e.DefaultLogicalPageLayoutInfo.ClippingOverride = Infragistics.Win.UltraWinGrid.ClippingOverride.Yes
        e.PrintDocument.DocumentName = "Mostrar Pagos Contratados"
    End Sub

    ''' <summary>
    ''' Sets up direct printing of the grid. It matches the preview, with a 25-point top margin, a
    ''' bordered header and an italic footer.
    ''' </summary>
    Private Sub UltraGrid1_InitializePrint(sender As Object, e As Infragistics.Win.UltraWinGrid.CancelablePrintEventArgs) Handles UltraGrid1.InitializePrint
        e.PrintDocument.DocumentName = "Mostrar Pagos"
        e.PrintDocument.DefaultPageSettings.Landscape = True
        e.PrintDocument.DefaultPageSettings.Margins.Top = 25
        e.PrintDocument.DefaultPageSettings.Margins.Left = 25
        e.PrintDocument.DefaultPageSettings.Margins.Right = 40
        e.PrintDocument.DefaultPageSettings.Margins.Bottom = 40
        e.DefaultLogicalPageLayoutInfo.FitWidthToPages = 1

        e.DefaultLogicalPageLayoutInfo.PageHeader = UC(0)
        e.DefaultLogicalPageLayoutInfo.PageHeaderHeight = 25
        e.DefaultLogicalPageLayoutInfo.PageHeaderAppearance.FontData.SizeInPoints = 14
        e.DefaultLogicalPageLayoutInfo.PageHeaderAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        e.DefaultLogicalPageLayoutInfo.PageHeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Solid

        e.DefaultLogicalPageLayoutInfo.PageFooter = "Página <#>."
        e.DefaultLogicalPageLayoutInfo.PageFooterHeight = 40
        e.DefaultLogicalPageLayoutInfo.PageFooterAppearance.TextHAlign = Infragistics.Win.HAlign.Right
        e.DefaultLogicalPageLayoutInfo.PageFooterAppearance.FontData.Italic = DefaultableBoolean.True
        e.DefaultLogicalPageLayoutInfo.PageFooterBorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        e.DefaultLogicalPageLayoutInfo.ClippingOverride = Infragistics.Win.UltraWinGrid.ClippingOverride.Yes
        ' Colors depend on the shared answer. A value of 112 keeps the screen's blue header and
        ' alternating row colors. Any other value prints a transparent header with black text on
        ' white cells.
        If Not answer = 112 Then
            e.PrintLayout.Bands(0).Header.Appearance.BackColor = Color.Transparent
            e.PrintLayout.Bands(0).Header.Appearance.ForeColor = Color.Black
            e.PrintLayout.Bands(0).Override.CellAppearance.BackColor = Color.White
        Else
            e.PrintLayout.Bands(0).Header.Appearance.BackColor = Color.CornflowerBlue
            e.PrintLayout.Bands(0).Header.Appearance.ForeColor = Color.White
            e.PrintLayout.Override.RowAppearance.BackColor = Color.WhiteSmoke
            e.PrintLayout.Override.RowAlternateAppearance.BackColor = Color.FromArgb(254, 228, 209)
        End If
    End Sub

    ''' <summary>
    ''' Shows the inactive contractors instead of the active ones. The button caption then offers
    ''' the other list, and the label names the one on screen.
    ''' </summary>
    Private Sub SetListadoInactivo()
        i2 = 0
        ListBox1.Items.Clear()
        For i = 0 To TotEmpInactive - 1
            ListBox1.Items.Add(ConInactiveList(i2))
            i2 = i2 + 1
        Next
        ub3.Text = "Listado de Contratados Activos"
        Label1.Text = "Listado de Contratados Inactivos"
        ' Marks the inactive list as shown, so the next ub3 click loads the active list.
        flagp = True
        tbCodigoS.Focus()
    End Sub

    Private Sub cb1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cb1.SelectedIndexChanged
        If FlagStart Then Exit Sub
        ' Val turns the year text into a number. When the end year is smaller than the start year,
        ' cb2 takes cb1's index.
        If Val(cb2.SelectedItem) < Val(cb1.SelectedItem) Then
            FilesDef.Compdata.AnoComienza = cb1.SelectedIndex
            cb2.SelectedIndex = cb1.SelectedIndex
        End If
        ' Stores the combo position, not the year. MakeReport applies it back to the rebuilt
        ' combo.
        FilesDef.Compdata.AnoComienza = cb1.SelectedIndex
        FilesDef.CompdataXmlSaveNormal()
        ' Builds the report again for the new range. FlagStart keeps the combo refills inside it
        ' from calling back here.
        MakeReport()
    End Sub

    Private Sub cb2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cb2.SelectedIndexChanged
        If FlagStart Then Exit Sub
        ' Applies the same start-not-after-end check when the end combo changes.
        If Val(cb2.SelectedItem) < Val(cb1.SelectedItem) Then
            cb2.SelectedIndex = cb1.SelectedIndex
        End If
        ' Stores the end position for MakeReport to restore.
        FilesDef.Compdata.AnoTermina = cb2.SelectedIndex
        FilesDef.CompdataXmlSaveNormal()
        MakeReport()
    End Sub

    Private Sub ub1_Click(sender As Object, e As EventArgs) Handles ub1.Click
        ' Same action as pressing Escape.
        CloseMostrar()
    End Sub

    Private Sub CloseMostrar()
        ' Only hides the grid panel, which reveals the contractor list. The form stays open.
        Panel2.Visible = False
    End Sub

    ''' <summary>
    ''' Passes printing to the Imprimir dialog through shared values. valor holds the title, FontDef
    ''' the font from the stored settings, and answer is set to 221 before the dialog opens. After
    ''' it closes, only 121 or 131 lead to PrintPagosContratado, and every outcome sets answer back
    ''' to 0.
    ''' </summary>
    Private Sub ub2_Click(sender As Object, e As EventArgs) Handles ub2.Click
        valor = "Mostrar Pagos Contratados"
        FormToPrint = ""
        FontDef = New Font(FilesDef.Compdata.CkFuentes, CSng(FilesDef.Compdata.CkPitchs))
        QinF = False
        answer = 221
        Imprimir.ShowDialog()
        If answer = 111 Then
            answer = 0
            UltraGrid1.Focus()
        Else
            If answer = 121 Or answer = 131 Then
                PrintPagosContratado()
            End If
            answer = 0
            UltraGrid1.Focus()
        End If
    End Sub

    Private Sub ub3_Click(sender As Object, e As EventArgs) Handles ub3.Click
        ' Switches between the two lists. From the active list it calls SetListadoInactivo. From
        ' the inactive list it reloads the active array and restores the captions.
        If flagp = False Then
            SetListadoInactivo()
            Exit Sub
        End If
        i2 = 0
        ListBox1.Items.Clear()
        For i = 0 To TotEmpActive - 1
            ListBox1.Items.Add(ConActiveList(i2))
            i2 = i2 + 1
        Next
        ub3.Text = "Listado de Contratados Inactivos"
        Label1.Text = "Listado de Contratados Activos"
        ' Marks the active list as shown, so the next click loads the inactive list.
        flagp = False
        tbCodigoS.Focus()
    End Sub

    ''' <summary>
    ''' Stores both combo positions as the range and builds the report again. It is ignored while
    ''' FlagStart is set.
    ''' </summary>
    Private Sub ub4_Click(sender As Object, e As EventArgs)
        If FlagStart = True Then
            Exit Sub
        End If
        FilesDef.Compdata.AnoComienza = cb1.SelectedIndex
        FilesDef.Compdata.AnoTermina = cb2.SelectedIndex
        FilesDef.CompdataXmlSaveNormal()
        MakeReport()
        UltraGrid1.Focus()
    End Sub

    Private Sub ub5_Click(sender As Object, e As EventArgs) Handles ub5.Click
        If FlagStart = True Then
            Exit Sub
        End If
        ' Selects the widest range. The combos list years newest first, so cb1's last position is
        ' the oldest year and position 0 is the newest. With years 2024, 2023 and 2021 the range
        ' becomes 20210101 to 20241231.
        FilesDef.Compdata.AnoComienza = cb1.Items.Count - 1
        FilesDef.Compdata.AnoTermina = 0
        FilesDef.CompdataXmlSaveNormal()
        ' MakeReport applies the stored positions to the combos while FlagStart is set, so the
        ' combos show the new range without firing their handlers.
        MakeReport()
        UltraGrid1.Focus()
    End Sub

    Private Sub ub6_Click(sender As Object, e As EventArgs) Handles ub6.Click
        ' Closes the whole form, unlike ub1 and Escape, which only hide the grid panel.
        Close()
    End Sub
End Class
