Imports Infragistics
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinToolbars

Imports System.Data.Common
Imports MySqlConnector
Imports LarcomAndYoung.Windows.Forms
Imports System.Data.SqlServerCe
Imports Ionic.Zip
Imports System.IO.Compression
Imports Microsoft.VisualBasic.PowerPacks

Partial Public Class Contribuciones
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Steps the display back one group, then rebuilds the grid contents through
    ''' ProcessPorDepPryCatNow.
    ''' </summary>
    Private Sub FlechaLeft_Click(sender As Object, e As EventArgs) Handles FlechaLeft.Click
        ' ic and i4 both drop by 4, the same as the four amount pairs A to D the grid holds; for
        ' example, ic moves from 8 to 4.
        ic = ic - 4
        i4 = i4 - 4
        Flg = False
        ' Runs only after both counters have been lowered, so the refill works from the earlier
        ' position.
        ProcessPorDepPryCatNow()
    End Sub
    ''' <summary>
    ''' Blanks the grid before another group is shown: it resets the counters, hides the left-arrow
    ''' controls and ub7, and empties every value cell while keeping the row titles in DESCRIPCION.
    ''' </summary>
    Private Sub ClearForNextOrPrevDep()
        ' With i9 at -1, FillHeaderRowPorDep must not run until i9 is moved onto an amount column,
        ' because Columns(-1) is not a valid index.
        i9 = -1
        i3 = 1
        valor12 = "1"
        ub7.Visible = False
        FlechaLeft.Visible = False
        lbFlechaLeft.Visible = False
        With ug1
            With .DisplayLayout.Bands(0)
                ' Columns 1 to 8 are the four amount and withholding pairs that follow DESCRIPCION
                ' at index 0; only their captions are cleared here.
                .Columns(1).Header.Caption = ""
                .Columns(2).Header.Caption = ""
                .Columns(3).Header.Caption = ""
                .Columns(4).Header.Caption = ""
                .Columns(5).Header.Caption = ""
                .Columns(6).Header.Caption = ""
                .Columns(7).Header.Caption = ""
                .Columns(8).Header.Caption = ""
            End With
            ' The cell keys must match the names ShowHeadingForTodos created for the same year,
            ' 10% from 2019 and 7% up to 2018, or the named cells would not be found.
            If AnoInUse >= 2019 Then
                ' Indexes 0 to 52 cover the 53 rows that ShowHeadingForTodos adds, so the bound
                ' rows must stay at exactly that count or this loop goes out of range or leaves
                ' rows uncleared.
                For iR = 0 To 52
                    .Rows(iR).Cells("A").Value = ""
                    .Rows(iR).Cells("10% de A").Value = ""
                    .Rows(iR).Cells("B").Value = ""
                    .Rows(iR).Cells("10% de B").Value = ""
                    .Rows(iR).Cells("C").Value = ""
                    .Rows(iR).Cells("10% de C").Value = ""
                    .Rows(iR).Cells("D").Value = ""
                    .Rows(iR).Cells("10% de D").Value = ""
                Next
            End If
            If AnoInUse <= 2018 Then
                For iR = 0 To 52
                    .Rows(iR).Cells("A").Value = ""
                    .Rows(iR).Cells("7% de A").Value = ""
                    .Rows(iR).Cells("B").Value = ""
                    .Rows(iR).Cells("7% de B").Value = ""
                    .Rows(iR).Cells("C").Value = ""
                    .Rows(iR).Cells("7% de C").Value = ""
                    .Rows(iR).Cells("D").Value = ""
                    .Rows(iR).Cells("7% de D").Value = ""
                Next
            End If
        End With
    End Sub
    ''' <summary>
    ''' Writes the group name held in b over the amount column at index i9 and its withholding
    ''' column at i9 + 1.
    ''' </summary>
    Private Sub FillHeaderRowPorDep()
        With ug1.DisplayLayout.Bands(0)
            'FORMATIAR PARA QUE QUEDE IGUAL QUE EN PORDEP... 
            'DONDE DISPUSE Padres = "&SNP" LO CAMBIO POR SIN NOMBRE... 
            If b = "&SNP" Then b = "Sin Nombre"
            ' b itself is overwritten, so whatever reads b after this call gets "Sin Nombre" in
            ' place of either marker.
            If b = "&SNC" Then b = "Sin Nombre"
            ' i9 must point at an amount column (1, 3, 5 or 7) so that i9 + 1 is its withholding
            ' column; for example, i9 = 3 with b = "Obras" gives "Obras" over B and, from 2019 on,
            ' "10% de Obras" over "10% de B".
            .Columns(i9).Header.Caption = b
            If AnoInUse >= 2019 Then .Columns(i9 + 1).Header.Caption = "10% de " & b
            If AnoInUse <= 2018 Then .Columns(i9 + 1).Header.Caption = "7% de " & b
        End With
    End Sub
    ''' <summary>
    ''' Builds the empty report: it styles the grid, rebuilds dataTable with the 53 fixed row titles
    ''' and eight value columns, binds it to ug1, and then swaps the progress panel for the period
    ''' label and buttons.
    ''' </summary>
    Private Sub ShowHeadingForTodos()
        ug1.BringToFront()
        ug1.Visible = True
        With ug1.DisplayLayout
            With .Bands(0)
                .HeaderVisible = True
                ' When none of the three options is checked, the band keeps whatever caption it
                ' had before.
                If rbD2.Checked = True Then .Header.Caption = "TOTALES POR DEPARTAMENTOS"
                If rbD3.Checked = True Then .Header.Caption = "TOTALES POR PROYECTO"
                If rbD4.Checked = True Then .Header.Caption = "TOTALES POR CATEGORIA"
                .Header.Appearance.BackColor = Color.CornflowerBlue
                .Header.Appearance.ForeColor = Color.White
                ' With updates off on the band, the user cannot edit the cells, and values reach
                ' the grid only through dataTable.
                .Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.False
            End With
            .Override.RowSelectors = DefaultableBoolean.False
            .Override.RowAppearance.BackColor = Color.WhiteSmoke
            .Override.RowAlternateAppearance.BackColor = Color.FromArgb(254, 228, 209)
            .Override.CellAppearance.TextHAlign = HAlign.Right
            .Override.ColumnSizingArea = ColumnSizingArea.EntireColumn
            .Override.AllowColSizing = AllowColSizing.Synchronized
            .Override.HeaderAppearance.FontData.SizeInPoints = 7.0F
        End With
        ' Clearing both columns and rows lets a second call start over, rather than adding a
        ' duplicate DESCRIPCION column.
        dataTable.Columns.Clear()
        dataTable.Rows.Clear()
        Dim col As DataColumn
        col = New DataColumn
        ' DESCRIPCION is added first, so it sits at index 0 and the value columns take indexes 1
        ' to 8.
        col = New DataColumn("DESCRIPCION", GetType(String))
        dataTable.Columns.Add(col)
        col = Nothing
        ProgressBar1.Value = 15
        ' The order of these rows matters: it gives the grid row index that ClearForNextOrPrevDep
        ' walks from 0 to 52, and the titles are also the Ds texts SetRowTodos compares against.
        row = dataTable.NewRow()
        row("DESCRIPCION") = "Total Subcontratados" : dataTable.Rows.Add(row)
        row = dataTable.NewRow()
        row("DESCRIPCION") = "Servicios Prestados" : dataTable.Rows.Add(row)
        row = dataTable.NewRow()
        row("DESCRIPCION") = "Servicios Prest. Corp" : dataTable.Rows.Add(row)
        row = dataTable.NewRow()
        row("DESCRIPCION") = "Comisiones" : dataTable.Rows.Add(row)
        row = dataTable.NewRow()
        row("DESCRIPCION") = "Renta" : dataTable.Rows.Add(row)
        row = dataTable.NewRow()
        row("DESCRIPCION") = "Dividendos" : dataTable.Rows.Add(row)
        row = dataTable.NewRow()
        row("DESCRIPCION") = "Distr Sociedades" : dataTable.Rows.Add(row)
        row = dataTable.NewRow()
        row("DESCRIPCION") = "Otros Pagos" : dataTable.Rows.Add(row)
        row = dataTable.NewRow()
        row("DESCRIPCION") = "Redito Bruto" : dataTable.Rows.Add(row)
        row = dataTable.NewRow()
        row("DESCRIPCION") = "Pago Indemnización" : dataTable.Rows.Add(row)
        row = dataTable.NewRow()
        row("DESCRIPCION") = "Venta de Propiedad" : dataTable.Rows.Add(row)
        row = dataTable.NewRow()
        row("DESCRIPCION") = "Regalías" : dataTable.Rows.Add(row)
        row = dataTable.NewRow()
        row("DESCRIPCION") = "Salarior Jornales" : dataTable.Rows.Add(row)
        row = dataTable.NewRow()
        row("DESCRIPCION") = "Espectáculos" : dataTable.Rows.Add(row)
        row = dataTable.NewRow()
        row("DESCRIPCION") = "Regalias Ley 135" : dataTable.Rows.Add(row)
        row = dataTable.NewRow()
        row("DESCRIPCION") = "Intereses Ley 1023.05" : dataTable.Rows.Add(row)
        row = dataTable.NewRow()
        row("DESCRIPCION") = "Intereses Ley 1023.04" : dataTable.Rows.Add(row)
        row = dataTable.NewRow()
        row("DESCRIPCION") = "Div Fomento Ley 8" : dataTable.Rows.Add(row)
        row = dataTable.NewRow()
        row("DESCRIPCION") = "Dist Plan Pensiones" : dataTable.Rows.Add(row)
        row = dataTable.NewRow()
        row("DESCRIPCION") = "Remuneración Eq. Dep" : dataTable.Rows.Add(row)
        row = dataTable.NewRow()
        row("DESCRIPCION") = "Dividendos 1023.25" : dataTable.Rows.Add(row)
        row = dataTable.NewRow()
        row("DESCRIPCION") = "Dividendos 1062.11" : dataTable.Rows.Add(row)
        row = dataTable.NewRow()
        row("DESCRIPCION") = "Dividendos 1062.08" : dataTable.Rows.Add(row)
        row = dataTable.NewRow()
        row("DESCRIPCION") = "Prima Seguros" : dataTable.Rows.Add(row)
        row = dataTable.NewRow()
        row("DESCRIPCION") = "Telecomunicaciones" : dataTable.Rows.Add(row)
        row = dataTable.NewRow()
        row("DESCRIPCION") = "Anuncios" : dataTable.Rows.Add(row)
        row = dataTable.NewRow()
        row("DESCRIPCION") = "Energía Eléctrica" : dataTable.Rows.Add(row)
        row = dataTable.NewRow()
        row("DESCRIPCION") = "Agua y Alcantarillado" : dataTable.Rows.Add(row)
        row = dataTable.NewRow()
        row("DESCRIPCION") = "Cuotas de Colegiación" : dataTable.Rows.Add(row)
        row = dataTable.NewRow()
        row("DESCRIPCION") = "Educación Cont. Prof y Oficios" : dataTable.Rows.Add(row)
        row = dataTable.NewRow()
        row("DESCRIPCION") = "Mantenimiento Asoc Condominios" : dataTable.Rows.Add(row)
        row = dataTable.NewRow()
        row("DESCRIPCION") = "Div bajo Ley 14-2017" : dataTable.Rows.Add(row)
        row = dataTable.NewRow()
        row("DESCRIPCION") = "Div Sujetos al 15%" : dataTable.Rows.Add(row)
        row = dataTable.NewRow()
        row("DESCRIPCION") = "Pago Contratista Independiente" : dataTable.Rows.Add(row)
        row = dataTable.NewRow()
        row("DESCRIPCION") = "Div Tasa Preferen. Esp(480.6B)" : dataTable.Rows.Add(row)
        row = dataTable.NewRow()
        row("DESCRIPCION") = "Div Tasa Preferen. Esp(480.6C)" : dataTable.Rows.Add(row)
        row = dataTable.NewRow()
        row("DESCRIPCION") = "Div No Suj Retención en PR" : dataTable.Rows.Add(row)
        row = dataTable.NewRow()
        row("DESCRIPCION") = "Div No Suj Retención Fuera PR" : dataTable.Rows.Add(row)
        row = dataTable.NewRow()
        row("DESCRIPCION") = "Otros Intereses" : dataTable.Rows.Add(row)
        row = dataTable.NewRow()
        row("DESCRIPCION") = "Herramientas Virtuales y Tecno" : dataTable.Rows.Add(row)
        row = dataTable.NewRow()
        ' "Total de Pagos" is row 40; the payment types above it sit at 0 to 39, and the
        ' extra-payment and fixed-deduction blocks follow it.
        row("DESCRIPCION") = "Total de Pagos" : dataTable.Rows.Add(row)
        row = dataTable.NewRow()
        row("DESCRIPCION") = "Pago Adicional 1" : dataTable.Rows.Add(row)
        row = dataTable.NewRow()
        row("DESCRIPCION") = "Pago Adicional 2" : dataTable.Rows.Add(row)
        row = dataTable.NewRow()
        row("DESCRIPCION") = "Pago Adicional 3" : dataTable.Rows.Add(row)
        row = dataTable.NewRow()
        row("DESCRIPCION") = "Pago Adicional 4" : dataTable.Rows.Add(row)
        row = dataTable.NewRow()
        row("DESCRIPCION") = "Total Pago Adicional" : dataTable.Rows.Add(row)
        row = dataTable.NewRow()
        row("DESCRIPCION") = "Total más Pago Adicional" : dataTable.Rows.Add(row)
        row = dataTable.NewRow()
        row("DESCRIPCION") = "Deducción Fija 1" : dataTable.Rows.Add(row)
        row = dataTable.NewRow()
        row("DESCRIPCION") = "Deducción Fija 2" : dataTable.Rows.Add(row)
        row = dataTable.NewRow()
        row("DESCRIPCION") = "Deducción Fija 3" : dataTable.Rows.Add(row)
        row = dataTable.NewRow()
        row("DESCRIPCION") = "Deducción Fija 4" : dataTable.Rows.Add(row)
        row = dataTable.NewRow()
        row("DESCRIPCION") = "Total Deducción Fija" : dataTable.Rows.Add(row)
        row = dataTable.NewRow()
        row("DESCRIPCION") = "Total Menos Ded Fija" : dataTable.Rows.Add(row)
        ' The value columns are added after the rows, so every existing row holds DBNull in them
        ' until values are written.
        If AnoInUse >= 2019 Then
            col = New DataColumn("A", GetType(String)) : dataTable.Columns.Add(col)
            col = New DataColumn("10% de A", GetType(String)) : dataTable.Columns.Add(col)
            col = New DataColumn("B", GetType(String)) : dataTable.Columns.Add(col)
            col = New DataColumn("10% de B", GetType(String)) : dataTable.Columns.Add(col)
            col = New DataColumn("C", GetType(String)) : dataTable.Columns.Add(col)
            col = New DataColumn("10% de C", GetType(String)) : dataTable.Columns.Add(col)
            col = New DataColumn("D", GetType(String)) : dataTable.Columns.Add(col)
            col = New DataColumn("10% de D", GetType(String)) : dataTable.Columns.Add(col)
        End If
        ' The two year tests cannot both be true, so for a whole-number year exactly one set of
        ' eight columns is added.
        If AnoInUse <= 2018 Then
            col = New DataColumn("A", GetType(String)) : dataTable.Columns.Add(col)
            col = New DataColumn("7% de A", GetType(String)) : dataTable.Columns.Add(col)
            col = New DataColumn("B", GetType(String)) : dataTable.Columns.Add(col)
            col = New DataColumn("7% de B", GetType(String)) : dataTable.Columns.Add(col)
            col = New DataColumn("C", GetType(String)) : dataTable.Columns.Add(col)
            col = New DataColumn("7% de C", GetType(String)) : dataTable.Columns.Add(col)
            col = New DataColumn("D", GetType(String)) : dataTable.Columns.Add(col)
            col = New DataColumn("7% de D", GetType(String)) : dataTable.Columns.Add(col)
        End If
        ProgressBar1.Value = 20
        With ug1
            ' Binding only after all rows and columns exist means the grid's columns match the
            ' DataTable's column order.
            .DataSource = dataTable
            .DataBind()
            .Focus()
        End With
        ProgressBar1.Value = 100
        ' The progress panel and bar are hidden only after binding finishes, and the period label
        ' takes their place with the text in MesCubre.
        Panel1.Visible = False
        ProgressBar1.Visible = False
        lbPeriodo.Text = MesCubre
        lbPeriodo.Visible = True
        Label93.Visible = True
        ub5.Visible = True
        ub6.Visible = True
        ' Repaints the form at once, so the new layout and labels show before any further work
        ' runs.
        Me.Refresh()
    End Sub
    ''' <summary>
    ''' Writes the value for the title in Ds into the matching one of the existing 53 rows, or
    ''' appends a new row when no row has that title.
    ''' </summary>
    Private Sub SetRowTodos()
        'DO NOT OBVIATE THESE HARD FEED TEXTS, THEY ARE ALSO TITLES FOR THE ROWS: 
        row = FindRowTodos(Ds)
        If row Is Nothing Then row = dataTable.NewRow() : row("DESCRIPCION") = Ds
        ' rv picks the target column by name; for example, Ds = "Renta", rv = "b" and Tot = 500
        ' put 500 in column "B".
        row(UCase(rv)) = Tot
        ' This branch is empty on purpose, so "Total Subcontratados" falls through to L0 and is
        ' added without Dt, just like the fixed-deduction and extra-payment rows below.
        If Ds = "Total Subcontratados" Then 'DO NOT REMOVE THIS. KEEP OUT THE ONES THAT NEED TO BE BLANK, DEFINED THROUGH THE "GoTo" IN THE NEXT LINE
        ElseIf Ds = "Deducción Fija 1" Then
            GoTo L0
        ElseIf Ds = "Deducción Fija 2" Then
            GoTo L0
        ElseIf Ds = "Deducción Fija 3" Then
            GoTo L0
        ElseIf Ds = "Deducción Fija 4" Then
            GoTo L0

        ElseIf Ds = "Pago Adicional 1" Then
            GoTo L0
        ElseIf Ds = "Pago Adicional 2" Then
            GoTo L0
        ElseIf Ds = "Pago Adicional 3" Then
            GoTo L0
        ElseIf Ds = "Pago Adicional 4" Then
            GoTo L0
        ElseIf Ds = "Total Deducción Fija" Then
            GoTo L0
        ElseIf Ds = "Total Pago Adicional" Then
            GoTo L0
        Else
            ' Only titles matched by none of the branches above reach this line, so every other
            ' payment type gets Dt in "DESC" when the table has that column.
            If dataTable.Columns.Contains("DESC") Then row("DESC") = Dt
        End If
' Every branch ends here; a row is added only when no existing row had the title.
L0:     If row.RowState = DataRowState.Detached Then dataTable.Rows.Add(row)
    End Sub
    Private Function FindRowTodos(ByVal title As String) As DataRow
        For Each r As DataRow In dataTable.Rows
            If r("DESCRIPCION").ToString() = title Then Return r
        Next
        Return Nothing
    End Function
End Class
