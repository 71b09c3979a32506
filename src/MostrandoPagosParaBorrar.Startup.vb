Imports MySqlConnector

Imports Infragistics.Win
Imports System.Net.Mail
Imports System.Data.SqlClient

Partial Public Class MostrandoPagosParaBorrar
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Resizing is switched on when the window handle is created and switched off again at the end
    ''' of the Shown handler, so it is active only during startup layout.
    ''' </summary>
    Private Sub MostrarPagos_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleCreated

        Me.ReSize1.Enabled = True

    End Sub

    ''' <summary>
    ''' Runs after Load has maximized the form. It positions the panels, fills the date list and the
    ''' empty grid, and then clears the startup flags.
    ''' </summary>
    Private Sub MostrandoPagos_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        Me.Panel1.Left = 3
        Me.Panel1.Top = 73

        Me.Panel2.Left = 3
        Me.Panel2.Top = 72

        Me.ListBox1.ColumnWidth = 100

        ' Layout is suspended until ResumeLayout below, so filling the list and building the grid
        ' cause one layout pass instead of many.
        Me.SuspendLayout()

        Me.Panel2.Visible = False

        Me.ShowFechas()

        Me.ShowStartGrid()

        Me.ReSize1.Enabled = False
        ' FlagStart is set in Load and cleared here, so it stays True only from Load until the
        ' first display has finished.
        Variables.FlagStart = False

        Variables.answer = 0

        Me.ResumeLayout()

        ChangedMP = False

    End Sub

    ''' <summary>
    ''' Load fires before the handle and Shown events. It marks startup, records this form's name in
    ''' UseForm and maximizes the window.
    ''' </summary>
    Private Sub MostrarPagos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Variables.FlagStart = True
        Variables.UseForm = "MostrarPagosBorrar"
        Me.WindowState = FormWindowState.Maximized

    End Sub

    ''' <summary>
    ''' Hides the secondary panel and ends the startup state that Load set.
    ''' </summary>
    Private Sub CloseMostrar()

        Me.Panel2.Visible = False

        Variables.FlagStart = False

    End Sub

    Private Sub ShowStartGrid()

        Dim column As DataColumn
        Dim row As DataRow

        ' Saved layouts are cleared so the appearance settings below are applied to a fresh
        ' layout.
        Me.UltraGrid1.Layouts.Clear()

        With Me.UltraGrid1.DisplayLayout

            With .Bands(0)
                .HeaderVisible = True
                .Header.Caption = "MOSTRAR PAGOS"
                .Header.Appearance.BackColor = Color.CornflowerBlue
                .Header.Appearance.ForeColor = Color.White
            End With 'Me.UltraGrid1.DisplayLayout.Bands(0)

            ' Rows are read-only and have no selector column, and clicking any cell selects its
            ' whole row.
            .Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.False
            .Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False
            .Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect

            .Override.RowAppearance.BackColor = Color.WhiteSmoke
            .Override.RowAlternateAppearance.BackColor = Color.FromArgb(CType(254, Byte), CType(228, Byte), CType(209, Byte))

            .Override.CellAppearance.TextHAlign = HAlign.Right

            .Override.SelectedRowAppearance.BackColor = Color.Beige
            .Override.SelectedRowAppearance.ForeColor = Color.Black

        End With 'Me.UltraGrid1.DisplayLayout

        ' Columns must be cleared as well as rows; otherwise adding Columna1 a second time would
        ' raise a duplicate-column error.
        Me.dataTable.Columns.Clear()
        Me.dataTable.Rows.Clear()

        column = New DataColumn
        column = New DataColumn("Columna1", GetType(System.String))
        Me.dataTable.Columns.Add(column)
        column = Nothing

        Me.UltraGrid1.DisplayLayout.PerformAutoResizeColumns(True, Infragistics.Win.UltraWinGrid.PerformAutoSizeType.VisibleRows)

        row = dataTable.NewRow()

        ' One blank row is added so the grid shows its band header and a single empty line before
        ' any payments are loaded.
        Me.dataTable.Rows.Add(New Object() {""})
        Me.UltraGrid1.DataSource = Me.dataTable

        Me.UltraGrid1.DataBind()

    End Sub

    Private Sub ShowFechas()

        Me.ListBox1.Items.Clear()

        ' Using closes the connection even if the query or the date formatting throws.
        Using cnx As New MySqlConnection(Database.GetMariaConString)
            cnx.Open()

            ' DISTINCT collapses repeated service dates to a single entry, and DESC puts the
            ' newest date at the top of the list.
            sql = "SELECT DISTINCT pFechaSer FROM pagos ORDER BY pFechaSer DESC"

            Using cmdReader As New MySqlCommand(sql, cnx)
                reader = cmdReader.ExecuteReader()

                While reader.Read()

                    Variables.f = reader.Item("pFechaSer")

                    ' pFechaSer is read as eight characters: year in positions 0–3, month in 4–5
                    ' and day in 6–7. These are rearranged into month/day/year, so 4+2+2
                    ' characters become MM/DD/YYYY. A value shorter than eight characters makes
                    ' Substring throw.
                    Variables.f = Variables.f.Substring(4, 2) & "/" & Variables.f.Substring(6, 2) & "/" & Variables.f.Substring(0, 4)

                    Me.ListBox1.Items.Add(Variables.f)

                End While

                ' The reader is closed explicitly because, unlike the command and connection, it
                ' is not wrapped in a Using block.
                reader.Close()

            End Using
        End Using

    End Sub

End Class
