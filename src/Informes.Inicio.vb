Partial Public Class Informes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs when the window handle is first created, so ReSize1 is active while the form is
    ''' maximized and first laid out; Informes_Shown turns it off again after the year list and grid
    ''' are built.
    ''' </summary>
    Private Sub Informes_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleCreated
        ReSize1.Enabled = True
    End Sub

    ''' <summary>
    ''' Shown fires after Load, so the years and the grid are built against the maximized window;
    ''' FlagStart stays True during this work and is cleared only once both steps are done.
    ''' </summary>
    Private Sub Informes_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        GetLaFechaMasReciente()
        ShowStartGrid()

        Variables.FlagStart = False

        ' From here on ReSize1 no longer adjusts the controls, so later changes to the window size
        ' leave their layout as it was at first showing.
        ReSize1.Enabled = False
        ug1.Focus()


    End Sub

    ''' <summary>
    ''' Load runs before Shown, so these shared values (Variables.FlagStart, Variables.UseForm,
    ''' ColSort) are already set when the years and grid are built.
    ''' </summary>
    Private Sub Informes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
        Variables.FlagStart = True
        Variables.UseForm = "Informes"
        ColSort = "pFechaSer"
        ug1.Location = New Point(5, 84)

    End Sub

    ''' <summary>
    ''' Fills ComboBox1 with years in descending order from AnoInUse down to the oldest year in the
    ''' records, then picks the default year.
    ''' </summary>
    Private Sub GetLaFechaMasReciente()
        ' After this call the method reads FechaMasReciente and FechaMasVieja; if either is empty
        ' it returns at once and ComboBox1 keeps its previous items and selection.
        FilesDef.GetAnoMasReciente()
        If FechaMasReciente = "" OrElse FechaMasVieja = "" Then
            Return
        End If
        ' Mid is 1-based, so for a string like "15/03/2021" characters 7 to 10 give "2021".
        valor1 = Mid(FechaMasReciente, 7, 4) 'Obtiene el ano de la fecha
        valor2 = Mid(FechaMasVieja, 7, 4)    'Obtiene el ano de la fecha
        ComboBox1.Items.Clear()
        ' Step -1 lists the newest year first: with AnoInUse 2024 and valor2 "2021" the items are
        ' 2024, 2023, 2022, 2021; if AnoInUse is below valor2 the loop adds nothing.
        For index As Integer = AnoInUse To valor2 Step -1
            ComboBox1.Items.Add(index.ToString)
        Next
        ' A stored default year wins and also becomes AnoInUse; otherwise index 0, the newest
        ' listed year, is selected, and an empty list is left with nothing selected.
        If AnoInUseDef <> "" Then
            ComboBox1.Text = AnoInUseDef
            AnoInUse = AnoInUseDef
        Else
            If ComboBox1.Items.Count > 0 Then
                ComboBox1.SelectedIndex = 0
            End If

        End If

    End Sub

    ''' <summary>
    ''' Rebuilds ug1 as a read-only grid with a captioned blue header and alternating row colours,
    ''' bound to the shared dataTable with seven columns and a set of blank placeholder rows.
    ''' </summary>
    Private Sub ShowStartGrid()
        ug1.Layouts.Clear()
        ' tn is the point size shared by cell, row and summary text below, so changing it resizes
        ' all three together.
        tn = 10
        ' Creo las columnas del grid principal
        ug1.DisplayLayout.Bands(0).HeaderVisible = True
        ug1.DisplayLayout.Bands(0).Header.Caption = "INFORMES"
        ug1.DisplayLayout.Bands(0).Header.Appearance.BackColor = System.Drawing.Color.CornflowerBlue
        ug1.DisplayLayout.Bands(0).Header.Appearance.ForeColor = System.Drawing.Color.White

        ' AllowUpdate False on band 0 stops users from editing cells.
        ug1.DisplayLayout.Bands(0).Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.False

        With ug1.DisplayLayout.Override
            .RowSelectors = Infragistics.Win.DefaultableBoolean.False
            .RowAppearance.BackColor = Color.WhiteSmoke
            .RowAlternateAppearance.BackColor = System.Drawing.Color.FromArgb(254, 228, 209)
            .CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
            .CellAppearance.FontData.SizeInPoints = tn
            .RowAppearance.FontData.SizeInPoints = tn

            .SummaryValueAppearance.FontData.SizeInPoints = tn
        End With

        ' Columns and rows are cleared first, so calling this again does not raise a
        ' duplicate-column error from re-adding "Columna1".
        dataTable.Columns.Clear()
        dataTable.Rows.Clear()

        ' Creo las columnas del Datatable primario.

        Dim cols As DataColumn
        cols = New DataColumn
        cols = New DataColumn("Columna1", System.Type.GetType("System.String"))
        dataTable.Columns.Add(cols)
        cols = New DataColumn("Columna2", System.Type.GetType("System.String"))
        dataTable.Columns.Add(cols)
        cols = New DataColumn("Columna3", System.Type.GetType("System.String"))
        dataTable.Columns.Add(cols)
        ' The last four columns are Decimal, while the right alignment set above applies to all
        ' cells, including the three text columns.
        cols = New DataColumn("Columna4", System.Type.GetType("System.Decimal"))
        dataTable.Columns.Add(cols)
        cols = New DataColumn("Columna5", System.Type.GetType("System.Decimal"))
        dataTable.Columns.Add(cols)
        cols = New DataColumn("Columna6", System.Type.GetType("System.Decimal"))
        dataTable.Columns.Add(cols)
        cols = New DataColumn("Columna7", System.Type.GetType("System.Decimal"))
        dataTable.Columns.Add(cols)
        cols = Nothing

        ug1.DisplayLayout.PerformAutoResizeColumns(True, Infragistics.Win.UltraWinGrid.PerformAutoSizeType.VisibleRows)
        Dim aRow As DataRow = dataTable.NewRow

        ' 0 To 10 adds 11 rows; each gets "" in Columna1 and DBNull in the other six columns.
        For AddRows As Integer = 0 To 10
            dataTable.Rows.Add("")
        Next

        ' The grid is bound only after the table's columns and rows exist, so it shows all seven
        ' columns and the blank rows.
        ug1.DataSource = dataTable
        ug1.DataBind()
    End Sub

End Class
