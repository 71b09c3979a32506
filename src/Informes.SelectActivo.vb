Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports nsoftware.InQB
Imports System.Drawing.Printing
Imports MySqlConnector

Partial Public Class Informes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles a click on the ug1 grid by adding up the amounts of every selected row and writing
    ''' the totals as one "Resumen" row into dataTable2. Each row is read by position: cells 1 to 8
    ''' are fixed amounts, then up to three optional category cells whose presence depends on c1, c2
    ''' and c3, then the payments, withheld and net cells. The same c1, c2 and c3 values later
    ''' choose which of seventeen category columns gets each optional total. Running totals for the
    ''' fixed and trailing cells live in form-level valCal fields, so the order CleanValcals, loop,
    ''' build row matters. The optional totals live in locals.
    ''' </summary>
    Private Sub SelectActivo(sender As Object, e As EventArgs) Handles ug1.Click
        ' When ModoHorasContratados is set, the click is ignored and dataTable2 keeps whatever
        ' summary it already holds.
        If ModoHorasContratados Then Exit Sub
        ' CleanValcals is called before any summing because valCal1 to valCal10 and valcal11 are
        ' form-level fields that the loop only adds onto. Whatever they hold after this call is
        ' the starting point for the new totals.
        CleanValcals()
        ' Each optional total starts at zero on every click. Going by the code, each one holds the
        ' total for whichever category its c field selects, whatever the variable name says.
        Dim TotIndemCausada1 As Decimal = 0, TotVtVl1 As Decimal = 0, totRegal1 As Decimal = 0
        ' This is a cursor into the variable part of a row. Index 9 is the first cell after the
        ' eight fixed amounts, and the cursor moves forward only past cells that exist for the
        ' current c1, c2 and c3 settings.
        Dim AddValuesCells As Integer = 9

        ' FlagStart stays raised while the totals are rebuilt. It is lowered again only at the end
        ' of the normal path.
        FlagStart = True
        ' Every selected row adds into the same totals. Selecting three rows therefore gives one
        ' summary row for all three, not one row each.
        For Each selRow As UltraGridRow In ug1.Selected.Rows
            ' i2 is a form-level field, not a local. It holds the index that is used to look the
            ' row up again in ug1.Rows.
            i2 = selRow.Index
            Try
                ' If the first cell is DBNull or empty, only this row is skipped. It adds nothing
                ' to the totals, and the other selected rows are still summed.
                If IsDBNull(ug1.Rows(i2).Cells(0).Value) Then Continue For
                If ug1.Rows(i2).Cells(0).Value = "" Then Continue For
                ' Cells 1 to 8 always sit at fixed positions. DBNull is replaced with 0 before
                ' Val, and Val turns text into its leading number, so non-numeric text adds
                ' nothing.
                valCal1 = valCal1 + Val(If(IsDBNull(ug1.Rows(i2).Cells(1).Value), 0, ug1.Rows(i2).Cells(1).Value))
                valCal2 = valCal2 + Val(If(IsDBNull(ug1.Rows(i2).Cells(2).Value), 0, ug1.Rows(i2).Cells(2).Value))
                valCal3 = valCal3 + Val(If(IsDBNull(ug1.Rows(i2).Cells(3).Value), 0, ug1.Rows(i2).Cells(3).Value))
                valCal4 = valCal4 + Val(If(IsDBNull(ug1.Rows(i2).Cells(4).Value), 0, ug1.Rows(i2).Cells(4).Value))
                valCal5 = valCal5 + Val(If(IsDBNull(ug1.Rows(i2).Cells(5).Value), 0, ug1.Rows(i2).Cells(5).Value))
                valCal6 = valCal6 + Val(If(IsDBNull(ug1.Rows(i2).Cells(6).Value), 0, ug1.Rows(i2).Cells(6).Value))
                valCal7 = valCal7 + Val(If(IsDBNull(ug1.Rows(i2).Cells(7).Value), 0, ug1.Rows(i2).Cells(7).Value))
                valCal8 = valCal8 + Val(If(IsDBNull(ug1.Rows(i2).Cells(8).Value), 0, ug1.Rows(i2).Cells(8).Value))
                ' The optional cells appear in the order c1, c2, c3, and each is present only when
                ' its value is above zero. For example, with only c2 set, its total is read from
                ' cell 9.
                If c1 > 0 Then
                    TotIndemCausada1 = TotIndemCausada1 + Val(If(IsDBNull(ug1.Rows(i2).Cells(AddValuesCells).Value), 0, ug1.Rows(i2).Cells(AddValuesCells).Value))
                    AddValuesCells = AddValuesCells + 1
                End If
                ' When c1 is zero, this cell sits where the c1 cell would have been, because the
                ' cursor was not advanced above.
                If c2 > 0 Then
                    TotVtVl1 = TotVtVl1 + Val(If(IsDBNull(ug1.Rows(i2).Cells(AddValuesCells).Value), 0, ug1.Rows(i2).Cells(AddValuesCells).Value))
                    AddValuesCells = AddValuesCells + 1
                End If
                ' The third optional cell follows whichever of the first two were present. With c1
                ' and c3 set and c2 zero, it is cell 10.
                If c3 > 0 Then
                    totRegal1 = totRegal1 + Val(If(IsDBNull(ug1.Rows(i2).Cells(AddValuesCells).Value), 0, ug1.Rows(i2).Cells(AddValuesCells).Value))
                    AddValuesCells = AddValuesCells + 1
                End If
                ' The three trailing amounts shift with the optional cells. With c1 and c3 set and
                ' c2 zero, payments come from cell 11, withheld from 12 and net from 13. With none
                ' set, they come from 9, 10 and 11. With all three set, they come from 12, 13 and
                ' 14.
                valCal9 = valCal9 + Val(If(IsDBNull(ug1.Rows(i2).Cells(AddValuesCells).Value), 0, ug1.Rows(i2).Cells(AddValuesCells).Value))
                AddValuesCells = AddValuesCells + 1
                valCal10 = valCal10 + Val(If(IsDBNull(ug1.Rows(i2).Cells(AddValuesCells).Value), 0, ug1.Rows(i2).Cells(AddValuesCells).Value))
                AddValuesCells = AddValuesCells + 1
                valcal11 = valcal11 + Val(If(IsDBNull(ug1.Rows(i2).Cells(AddValuesCells).Value), 0, ug1.Rows(i2).Cells(AddValuesCells).Value))
                ' The cursor goes back to 9 so the next selected row is read with the same layout
                ' from its first optional cell.
                AddValuesCells = 9
            Catch ex As Exception
                ' Any exception while reading a row shows its message and leaves the handler. This
                ' skips building the summary row and also skips lowering FlagStart.
                MsgBox(ex.Message)
                Exit Sub
            End Try
        Next
        With ug2
            ' Rows are cleared on every click, so after this handler the table holds only the new
            ' summary row. Columns are added only when missing, so repeated clicks keep the schema
            ' and column order created the first time.
            dataTable2.Rows.Clear()
            If Not dataTable2.Columns.Contains("Fecha Pago") Then
                dataTable2.Columns.Add("Fecha Pago", GetType(String))
            End If
            If Not dataTable2.Columns.Contains("Contr") Then
                dataTable2.Columns.Add("Contr", GetType(Decimal))
            End If
            If Not dataTable2.Columns.Contains("T.Serv Prs") Then
                dataTable2.Columns.Add("T.Serv Prs", GetType(Decimal))
            End If
            If Not dataTable2.Columns.Contains("T.Comisión") Then
                dataTable2.Columns.Add("T.Comisión", GetType(Decimal))
            End If
            If Not dataTable2.Columns.Contains("T.Renta") Then
                dataTable2.Columns.Add("T.Renta", GetType(Decimal))
            End If
            If Not dataTable2.Columns.Contains("T.Dividendos") Then
                dataTable2.Columns.Add("T.Dividendos", GetType(Decimal))
            End If
            If Not dataTable2.Columns.Contains("T.Distri Soc") Then
                dataTable2.Columns.Add("T.Distri Soc", GetType(Decimal))
            End If
            If Not dataTable2.Columns.Contains("T.Otr Pagos") Then
                dataTable2.Columns.Add("T.Otr Pagos", GetType(Decimal))
            End If
            If Not dataTable2.Columns.Contains("T.Red Bruto") Then
                dataTable2.Columns.Add("T.Red Bruto", GetType(Decimal))
            End If
            ' The seventeen columns from here to T.Herramien are the possible targets for the
            ' optional totals. Their order matches the codes 1 to 17 tested below.
            If Not dataTable2.Columns.Contains("T.Indenmiza") Then
                dataTable2.Columns.Add("T.Indenmiza", GetType(Decimal))
            End If
            If Not dataTable2.Columns.Contains("T.Venta Pro") Then
                dataTable2.Columns.Add("T.Venta Pro", GetType(Decimal))
            End If
            If Not dataTable2.Columns.Contains("T.Regalías") Then
                dataTable2.Columns.Add("T.Regalías", GetType(Decimal))
            End If
            If Not dataTable2.Columns.Contains("T.Sal/Jorn") Then
                dataTable2.Columns.Add("T.Sal/Jorn", GetType(Decimal))
            End If
            If Not dataTable2.Columns.Contains("T.Espectac") Then
                dataTable2.Columns.Add("T.Espectac", GetType(Decimal))
            End If
            If Not dataTable2.Columns.Contains("T.Int1023.05") Then
                dataTable2.Columns.Add("T.Int1023.05", GetType(Decimal))
            End If
            If Not dataTable2.Columns.Contains("T.Int1023.04") Then
                dataTable2.Columns.Add("T.Int1023.04", GetType(Decimal))
            End If
            If Not dataTable2.Columns.Contains("T.Plan Pens") Then
                dataTable2.Columns.Add("T.Plan Pens", GetType(Decimal))
            End If
            If Not dataTable2.Columns.Contains("T.Eq. Depor") Then
                dataTable2.Columns.Add("T.Eq. Depor", GetType(Decimal))
            End If
            If Not dataTable2.Columns.Contains("T.Div1023.25") Then
                dataTable2.Columns.Add("T.Div1023.25", GetType(Decimal))
            End If
            If Not dataTable2.Columns.Contains("T.Div1062.11") Then
                dataTable2.Columns.Add("T.Div1062.11", GetType(Decimal))
            End If
            If Not dataTable2.Columns.Contains("T.Div1062.08") Then
                dataTable2.Columns.Add("T.Div1062.08", GetType(Decimal))
            End If
            If Not dataTable2.Columns.Contains("T.Prima Seg") Then
                dataTable2.Columns.Add("T.Prima Seg", GetType(Decimal))
            End If
            If Not dataTable2.Columns.Contains("T.Telecomu") Then
                dataTable2.Columns.Add("T.Telecomu", GetType(Decimal))
            End If
            If Not dataTable2.Columns.Contains("T.Anuncios") Then
                dataTable2.Columns.Add("T.Anuncios", GetType(Decimal))
            End If
            If Not dataTable2.Columns.Contains("T.Otr Inter") Then
                dataTable2.Columns.Add("T.Otr Inter", GetType(Decimal))
            End If
            If Not dataTable2.Columns.Contains("T.Herramien") Then
                dataTable2.Columns.Add("T.Herramien", GetType(Decimal))
            End If
            ' The last three columns are always filled, whatever c1, c2 and c3 are.
            If Not dataTable2.Columns.Contains("T.Pagos") Then
                dataTable2.Columns.Add("T.Pagos", GetType(Decimal))
            End If
            If Not dataTable2.Columns.Contains("T.Retenido") Then
                dataTable2.Columns.Add("T.Retenido", GetType(Decimal))
            End If
            If Not dataTable2.Columns.Contains("Total Neto") Then
                dataTable2.Columns.Add("Total Neto", GetType(Decimal))
            End If
            ' Visual Basic names are case-insensitive, so DataTable2 here and dataTable2 above are
            ' the same table.
            Dim newRow As DataRow = DataTable2.NewRow()
            newRow("Fecha Pago") = "Resumen"
            ' Contr receives the raw sum. The other amounts pass through FormatNumber, which
            ' rounds to two decimals and forces a leading zero for values under one; for example,
            ' 1234.567 becomes 1234.57. The resulting text is stored in a Decimal column, so the
            ' cell keeps the rounded number.
            newRow("Contr") = valCal1
            newRow("T.Serv Prs") = FormatNumber(valCal2, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
            newRow("T.Comisión") = FormatNumber(valCal3, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
            newRow("T.Renta") = FormatNumber(valCal4, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
            newRow("T.Dividendos") = FormatNumber(valCal5, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
            newRow("T.Distri Soc") = FormatNumber(valCal6, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
            newRow("T.Otr Pagos") = FormatNumber(valCal7, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
            newRow("T.Red Bruto") = FormatNumber(valCal8, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
            ' The value of c1 from 1 to 17 picks exactly one target column. For example, c1 = 3
            ' puts TotIndemCausada1 into T.Regalías. A value above 17 still reads a cell in the
            ' loop, but its total is never shown. Columns that are not picked stay DBNull in the
            ' new row.
            If c1 > 0 Then
                If c1 = 1 Then newRow("T.Indenmiza") = FormatNumber(TotIndemCausada1, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
                If c1 = 2 Then newRow("T.Venta Pro") = FormatNumber(TotIndemCausada1, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
                If c1 = 3 Then newRow("T.Regalías") = FormatNumber(TotIndemCausada1, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
                If c1 = 4 Then newRow("T.Sal/Jorn") = FormatNumber(TotIndemCausada1, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
                If c1 = 5 Then newRow("T.Espectac") = FormatNumber(TotIndemCausada1, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
                If c1 = 6 Then newRow("T.Int1023.05") = FormatNumber(TotIndemCausada1, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
                If c1 = 7 Then newRow("T.Int1023.04") = FormatNumber(TotIndemCausada1, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
                If c1 = 8 Then newRow("T.Plan Pens") = FormatNumber(TotIndemCausada1, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
                If c1 = 9 Then newRow("T.Eq. Depor") = FormatNumber(TotIndemCausada1, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
                If c1 = 10 Then newRow("T.Div1023.25") = FormatNumber(TotIndemCausada1, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
                If c1 = 11 Then newRow("T.Div1062.11") = FormatNumber(TotIndemCausada1, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
                If c1 = 12 Then newRow("T.Div1062.08") = FormatNumber(TotIndemCausada1, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
                If c1 = 13 Then newRow("T.Prima Seg") = FormatNumber(TotIndemCausada1, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
                If c1 = 14 Then newRow("T.Telecomu") = FormatNumber(TotIndemCausada1, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
                If c1 = 15 Then newRow("T.Anuncios") = FormatNumber(TotIndemCausada1, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
                If c1 = 16 Then newRow("T.Otr Inter") = FormatNumber(TotIndemCausada1, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
                If c1 = 17 Then newRow("T.Herramien") = FormatNumber(TotIndemCausada1, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
            End If
            ' This block runs after the c1 block. If c2 holds the same code as c1, TotVtVl1
            ' overwrites c1's total in that column instead of being added to it.
            If c2 > 0 Then
                If c2 = 1 Then newRow("T.Indenmiza") = FormatNumber(TotVtVl1, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
                If c2 = 2 Then newRow("T.Venta Pro") = FormatNumber(TotVtVl1, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
                If c2 = 3 Then newRow("T.Regalías") = FormatNumber(TotVtVl1, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
                If c2 = 4 Then newRow("T.Sal/Jorn") = FormatNumber(TotVtVl1, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
                If c2 = 5 Then newRow("T.Espectac") = FormatNumber(TotVtVl1, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
                If c2 = 6 Then newRow("T.Int1023.05") = FormatNumber(TotVtVl1, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
                If c2 = 7 Then newRow("T.Int1023.04") = FormatNumber(TotVtVl1, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
                If c2 = 8 Then newRow("T.Plan Pens") = FormatNumber(TotVtVl1, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
                If c2 = 9 Then newRow("T.Eq. Depor") = FormatNumber(TotVtVl1, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
                If c2 = 10 Then newRow("T.Div1023.25") = FormatNumber(TotVtVl1, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
                If c2 = 11 Then newRow("T.Div1062.11") = FormatNumber(TotVtVl1, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
                If c2 = 12 Then newRow("T.Div1062.08") = FormatNumber(TotVtVl1, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
                If c2 = 13 Then newRow("T.Prima Seg") = FormatNumber(TotVtVl1, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
                If c2 = 14 Then newRow("T.Telecomu") = FormatNumber(TotVtVl1, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
                If c2 = 15 Then newRow("T.Anuncios") = FormatNumber(TotVtVl1, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
                If c2 = 16 Then newRow("T.Otr Inter") = FormatNumber(TotVtVl1, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
                If c2 = 17 Then newRow("T.Herramien") = FormatNumber(TotVtVl1, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
            End If
            ' This block runs last. If c3 shares a code with c1 or c2, totRegal1 is the value left
            ' in that column.
            If c3 > 0 Then
                If c3 = 1 Then newRow("T.Indenmiza") = FormatNumber(totRegal1, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
                If c3 = 2 Then newRow("T.Venta Pro") = FormatNumber(totRegal1, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
                If c3 = 3 Then newRow("T.Regalías") = FormatNumber(totRegal1, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
                If c3 = 4 Then newRow("T.Sal/Jorn") = FormatNumber(totRegal1, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
                If c3 = 5 Then newRow("T.Espectac") = FormatNumber(totRegal1, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
                If c3 = 6 Then newRow("T.Int1023.05") = FormatNumber(totRegal1, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
                If c3 = 7 Then newRow("T.Int1023.04") = FormatNumber(totRegal1, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
                If c3 = 8 Then newRow("T.Plan Pens") = FormatNumber(totRegal1, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
                If c3 = 9 Then newRow("T.Eq. Depor") = FormatNumber(totRegal1, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
                If c3 = 10 Then newRow("T.Div1023.25") = FormatNumber(totRegal1, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
                If c3 = 11 Then newRow("T.Div1062.11") = FormatNumber(totRegal1, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
                If c3 = 12 Then newRow("T.Div1062.08") = FormatNumber(totRegal1, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
                If c3 = 13 Then newRow("T.Prima Seg") = FormatNumber(totRegal1, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
                If c3 = 14 Then newRow("T.Telecomu") = FormatNumber(totRegal1, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
                If c3 = 15 Then newRow("T.Anuncios") = FormatNumber(totRegal1, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
                If c3 = 16 Then newRow("T.Otr Inter") = FormatNumber(totRegal1, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
                If c3 = 17 Then newRow("T.Herramien") = FormatNumber(totRegal1, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
            End If
            ' These columns have fixed names even though their source cells moved with the
            ' optional columns during the loop.
            newRow("T.Pagos") = FormatNumber(valCal9, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
            newRow("T.Retenido") = FormatNumber(valCal10, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
            newRow("Total Neto") = FormatNumber(valcal11, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)
            ' The row is added only after every column it writes has been ensured, so the summary
            ' is always the single row of the table.
            DataTable2.Rows.Add(newRow)
        End With
        ' FlagStart is lowered only here. The early exit in the Catch above leaves it as True.
        FlagStart = False
    End Sub
End Class
