Imports MySqlConnector
Imports System.Data
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.Printing
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Windows.Forms.VisualStyles.VisualStyleElement

Partial Public Class MostrandoPagos
    Inherits System.Windows.Forms.Form

    Private Sub MostrarPagos_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            CloseMostrar()
        End If
    End Sub

    Private Sub MostrarPagos_HandleCreated(sender As Object, e As EventArgs) Handles Me.HandleCreated

        ' ReSize1 is switched on here and off again at the end of the Shown handler, so it is
        ' active only while the form is maximized and its panels are placed.
        ReSize1.Enabled = True

    End Sub

    Private Sub MostrandoPagos_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        Panel1.Left = 3
        Panel1.Top = 73

        Panel2.Left = 3
        Panel2.Top = 72

        ' Centres Panel3 on the form's width. For example, a form Width of 1200, Left of 0 and
        ' Panel3 width of 400 give 600 + 0 - 200 = 400.
        Panel3.Left = Me.Width / 2 + Me.Left - (Panel3.Width / 2)
        Panel3.Top = 72

        ' The list uses this width only when it is in multi-column mode.
        ListBox1.ColumnWidth = 100

        ' Layout is held from here until ResumeLayout below, so the panel moves and grid setup are
        ' laid out in one pass.
        Me.SuspendLayout()

        SetDetailGrid()

        ' Panel2 starts hidden. The date list and start grid are filled only after SetDetailGrid
        ' has run.
        Panel2.Visible = False
        ShowFechas()
        ShowStartGrid()

        ReSize1.Enabled = False

        ' FlagStart was set in Load, and clearing it here marks the end of the startup sequence.
        FlagStart = False
        answer = 0

        Me.ResumeLayout()

        ChangedMP = False

        Me.Cursor = Cursors.Default

        UltraGrid1.Focus()

    End Sub

    Private Sub MostrarPagos_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Raised before Shown, so FlagStart stays True for the whole Shown setup.
        FlagStart = True

        UseForm = "MostrarPagos"

        Me.WindowState = FormWindowState.Maximized

    End Sub

    Private Sub ShowStartGrid()

        UltraGrid1.Layouts.Clear()

        With UltraGrid1.DisplayLayout
            With .Bands(0)
                .HeaderVisible = True
                .Header.Caption = "MOSTRAR PAGOS"

                .Header.Appearance.BackColor = System.Drawing.Color.CornflowerBlue
                .Header.Appearance.ForeColor = System.Drawing.Color.White

            End With

            ' The grid is read-only, and clicking a cell selects the whole row.
            .Override.AllowUpdate = DefaultableBoolean.False
            .Override.RowSelectors = DefaultableBoolean.False
            .Override.CellClickAction = CellClickAction.RowSelect

            .Override.RowAppearance.BackColor = System.Drawing.Color.WhiteSmoke
            .Override.RowAlternateAppearance.BackColor = System.Drawing.Color.FromArgb(254, 228, 209)

            .Override.CellAppearance.TextHAlign = HAlign.Center

            .Override.SelectedRowAppearance.BackColor = System.Drawing.Color.Beige
            .Override.SelectedRowAppearance.ForeColor = System.Drawing.Color.Black

        End With

        Dim col As Data.DataColumn
        Dim row As Data.DataRow

        ' Clearing both collections lets the table be rebuilt with a single string column,
        ' whatever it held before.
        dataTable.Columns.Clear()
        dataTable.Rows.Clear()

        col = New Data.DataColumn
        col = New Data.DataColumn("Columna1", GetType(String))

        dataTable.Columns.Add(col)
        col = Nothing

        UltraGrid1.DisplayLayout.PerformAutoResizeColumns(True, PerformAutoSizeType.VisibleRows)
        row = dataTable.NewRow

        ' Adds one row with an empty cell, so the grid shows only its caption band and one blank
        ' row.
        dataTable.Rows.Add("")

        UltraGrid1.DataSource = dataTable
        UltraGrid1.DataBind()

    End Sub

    Private Sub ShowFechas()

        ListBox1.Items.Clear()

        Using connection = New MySqlConnection(GetMariaConString())

            connection.Open()

            ' Descending order puts the highest stored value first, and the list keeps the
            ' reader's order.
            sql = "SELECT DISTINCT pFechaSer FROM pagos ORDER BY pFechaSer DESC"

            Using command = New MySqlCommand(sql, connection)
                reader = command.ExecuteReader()

                While reader.Read
                    f = reader.Item("pFechaSer")
                    ' Characters 0–3, 4–5 and 6–7 are rearranged into month/day/year. A value
                    ' shorter than eight characters makes Substring throw
                    ' ArgumentOutOfRangeException, and the list filling stops there.
                    f = f.Substring(4, 2) & "/" & f.Substring(6, 2) & "/" & f.Substring(0, 4)
                    ListBox1.Items.Add(f)
                End While

                ' The reader is closed explicitly before the command is disposed.
                reader.Close()

            End Using

        End Using

    End Sub

End Class
