Imports System.IO
Imports System.Data.SqlServerCe
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinGrid

Partial Public Class Formas480
    Inherits System.Windows.Forms.Form

    Private WithEvents ub32 As Infragistics.Win.Misc.UltraButton
    Private WithEvents ub31 As Infragistics.Win.Misc.UltraButton
    Private WithEvents UltraGroupBox8 As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents ub44 As Infragistics.Win.Misc.UltraButton
    Private WithEvents ub46 As Infragistics.Win.Misc.UltraButton
    Private WithEvents ub45 As Infragistics.Win.Misc.UltraButton

    ''' <summary>
    ''' ReSize1 is switched on as soon as the window handle exists and is switched off again at the
    ''' end of the Shown handler, so it runs only while the form first lays itself out.
    ''' </summary>
    Private Sub Contribuciones_HandleCreated(sender As Object, e As System.EventArgs) Handles Me.HandleCreated
        ReSize1.Enabled = True
    End Sub

    ''' <summary>
    ''' Sets up shared state in Variables while the screen opens: it records this form as the one in
    ''' use and keeps FlagStart True for the whole setup, clearing it only after the year and
    ''' Set4806x22 have run.
    ''' </summary>
    Private Sub Contribuciones_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        Variables.UseForm = "Formas480"
        Variables.FlagStart = True
        Me.KeyPreview = True
        Me.AutoScroll = False
        ' Panel17 is pinned to the left edge and placed 20 pixels below Label38.
        Panel17.Left = 8
        Panel17.Top = Label38.Top + 20

        tbNumConf19.Text = ""

        Variables.Flag = 2
        Call GetLaFechaMasReciente()
        ' If AnoInUseDef is empty, neither ComboBox1 nor Variables.AnoInUse is touched, so the
        ' year left by GetLaFechaMasReciente or an earlier screen stays in effect.
        If Variables.AnoInUseDef <> "" Then
            ComboBox1.Text = Variables.AnoInUseDef
            Variables.AnoInUse = Variables.AnoInUseDef
        End If
        ComboBox1.Enabled = True
        Call Set4806x22()

        Variables.FlagStart = False
        Me.ReSize1.Enabled = False
    End Sub

    Private Sub Contribuciones_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The form is maximized first so that the centering below uses the maximized size. The
        ' division gives a Double that VB rounds to the Integer property by banker's rounding, so
        ' (1000 - 401) / 2 = 299.5 becomes 300.
        Me.WindowState = FormWindowState.Maximized
        Panel4.Left = (Me.Width - Panel4.Width) / 2
        Panel4.Top = (Me.Height - Panel4.Height) / 2
        Panel4.BringToFront()
    End Sub

#Region "Exportar"
    ''' <summary>
    ''' Export command. It first checks every provider row in ug9 and collects the problems in
    ''' ListBox4. Only if the list stays empty does it build the export folder and run the export
    ''' routine for the selected tax year.
    ''' </summary>
    Private Sub F4806Exportar480Cmd()
        ListBox4.Items.Clear()
        Dim RutaDocumentos As String
        With ug9
            If .Rows.Count > 0 Then
                For Each unaFila In .Rows
                    Try
                        ' Variables.i2 holds the current row's index so the row can be read again
                        ' through ug9.Rows, and so it stays visible to other methods through the
                        ' shared Variables.
                        Variables.i2 = unaFila.Index
                        CodigoEnUso = ug9.Rows(Variables.i2).Cells(0).Value
                        ' The checks below read Variables.valor1 to valor14, Np and Nm right after
                        ' this call, so they test whatever this call left there for CodigoEnUso.
                        GetDatosSubContratados()
                        If Variables.valor1 = "" Then
                            ListBox4.Items.Add("Complete la Dirección línea 1 de " + CodigoEnUso)
                        End If
                        If Variables.valor3 = "" Then
                            ListBox4.Items.Add("Complete la Ciudad de " + CodigoEnUso)
                        End If
                        If Variables.valor4 = "" Then
                            ListBox4.Items.Add("Complete el País de " + CodigoEnUso)
                        End If
                        If Variables.valor5 = "" Then
                            ListBox4.Items.Add("Complete la zona postal de " + CodigoEnUso)
                        End If
                        ' When valor12 is "1", Np must be filled in. When it is "2", both Np and
                        ' Nm must be empty. Any other valor12 value skips both surname checks.
                        If Variables.valor12 = "1" And Variables.Np = "" Then
                            ListBox4.Items.Add("Entidad Individuo pero falta Apellido de " + CodigoEnUso)
                        End If
                        If Variables.valor12 = "2" And (Variables.Np <> "" Or Variables.Nm <> "") Then
                            ListBox4.Items.Add("Entidad Corporación pero existen apellidos en " + CodigoEnUso)
                        End If
                        ' Characters 3 and 4 of valor14 are read as a number, and anything above
                        ' 12 is reported, so "0513..." gives 13 and is flagged. Non-numeric text
                        ' or a string shorter than 3 characters gives Val 0 and passes.
                        If Val(Mid(Variables.valor14, 3, 2)) > 12 Then
                            ListBox4.Items.Add("Fecha de ingreso incorrecta en " + CodigoEnUso)
                        End If
                    Catch ex As Exception
                        MsgBox(ex.Message, MsgBoxStyle.Critical)
                    End Try
                Next
            End If
        End With
        ' Any problem shows the centered Panel4 with the list and sets answer to 5. It then
        ' returns before any folder is created or any total is cleared.
        If ListBox4.Items.Count > 0 Then
            Panel4.BringToFront()
            Panel4.Visible = True
            Variables.answer = 5
            Exit Sub
        End If
        ' The path is built as Documents\LorneRel-Export\<FilesDef.UC(0)>\<year>, one level at a
        ' time, and each level is created only if it is missing.
        RutaDocumentos = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        Variables.Udir = Path.Combine(RutaDocumentos, "LorneRel-Export")
        If Not Directory.Exists(Variables.Udir) Then
            Directory.CreateDirectory(Variables.Udir)
        End If
        Variables.Udir = Path.Combine(Variables.Udir, FilesDef.UC(0))
        If Not Directory.Exists(Variables.Udir) Then
            Directory.CreateDirectory(Variables.Udir)
        End If
        Variables.Udir = Path.Combine(Variables.Udir, Variables.AnoInUse.ToString)
        If Not Directory.Exists(Variables.Udir) Then
            Directory.CreateDirectory(Variables.Udir)
        End If

        Flg = False
        ' Totals and grand totals are reset before each run so that figures from an earlier export
        ' do not carry into this one.
        Variables.ClearTotales()
        Variables.ClearGTotal()
        ' 2025, 2024 and 2023 each have their own routine. Any other year from 2021 on, including
        ' 2022 and any year after 2025, falls through to ExcelExport4806Process22. For a year
        ' before 2021 the folders are still created, but no export runs.
        If Variables.AnoInUse = 2025 Then
            Call ExcelExport4806Process25()
            Exit Sub
        Else
            If Variables.AnoInUse = 2024 Then
                Call ExcelExport4806Process24()
                Exit Sub
            Else
                If Variables.AnoInUse = 2023 Then
                    Call ExcelExport4806Process23()
                    Exit Sub
                Else
                    If Variables.AnoInUse >= 2021 Then
                        Call ExcelExport4806Process22()
                        Exit Sub
                    End If
                End If
            End If
        End If


    End Sub
#End Region

#Region "Ultragrid"
    ''' <summary>
    ''' Sets up ug8 as a read-only, header-less pick list. Clicking selects the whole row, and the
    ''' grid is bound to dataTable with the single column "LISTADO PARA ESCOGER".
    ''' </summary>
    Private Sub ShowUltragridForContratados19()
        With ug8.DisplayLayout
            .Bands(0).HeaderVisible = False
            .Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False
            .Override.RowAppearance.BackColor = Color.PowderBlue
            .Override.RowAppearance.BorderColor = Color.PowderBlue
            .Override.CellAppearance.BorderAlpha = Infragistics.Win.Alpha.Transparent
            .Override.SelectedRowAppearance.BackColor = Color.Plum
            .Override.SelectedRowAppearance.BackColor2 = Color.Plum
            .Override.SelectedRowAppearance.ForeColor = Color.Black
            .Override.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
            .Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.False
            .Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        End With

        ' Columns and rows are cleared first so the method can be called again. Adding the same
        ' column name to a DataTable twice throws a DuplicateNameException.
        dataTable.Columns.Clear()
        dataTable.Rows.Clear()

        ' The DataColumn made on this line is replaced on the next line before it is used.
        Dim columnA = New DataColumn()
        columnA = New DataColumn("LISTADO PARA ESCOGER", GetType(System.String))
        dataTable.Columns.Add(columnA)

        columnA = Nothing

        ug8.DataSource = dataTable
        ug8.DataBind()
        ug8.BringToFront()
    End Sub
    ''' <summary>
    ''' Sets up ug9, the list of providers to process, bound to dTable. It has a visible "PROCESAR
    ''' A" column and a hidden "CODIGO" column. F4806Exportar480Cmd walks these rows and takes each
    ''' provider code from the row's first cell.
    ''' </summary>
    Private Sub ShowUltragridForContratadosProcess19()
        With ug9.DisplayLayout
            .Bands(0).HeaderVisible = False
            .Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False
            .Override.RowAppearance.BackColor = Color.PowderBlue
            .Override.RowAppearance.BorderColor = Color.PowderBlue
            .Override.CellAppearance.BorderAlpha = Infragistics.Win.Alpha.Transparent
            .Override.SelectedRowAppearance.BackColor = Color.Plum
            .Override.SelectedRowAppearance.BackColor2 = Color.Plum
            .Override.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
            .Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.False
            .Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
            ' This replaces the Plum selected-row back color set a few lines above, so selected
            ' rows in ug9 show Violet with a Plum second color.
            .Override.SelectedRowAppearance.BackColor = Color.Violet
            .Override.SelectedRowAppearance.ForeColor = Color.Black
        End With

        dTable.Columns.Clear()
        dTable.Rows.Clear()

        Dim columnA = New DataColumn()
        columnA = New DataColumn("PROCESAR A", GetType(System.String))
        dTable.Columns.Add(columnA)

        columnA = New DataColumn("CODIGO", GetType(System.String))
        dTable.Columns.Add(columnA)

        columnA = Nothing

        ug9.DataSource = dTable
        ug9.DataBind()
        ug9.BringToFront()

        ' Widths and hiding are set after DataBind because the band's columns only exist once the
        ' grid is bound to dTable. CODIGO is hidden by name, so it stays hidden even if the column
        ' order changes.
        With ug9.DisplayLayout.Bands(0)
            .Columns(0).Width = 120
            .Columns(1).Width = 50
            .Columns("CODIGO").Hidden = True
        End With

    End Sub
#End Region

End Class
