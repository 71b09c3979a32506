Partial Public Class MostarTotPagosFec
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Ticks the checkbox for each of the three configured category codes and stores those codes in
    ''' c1, c2 and c3 for SelectActivo. It only sets Checked to True and never clears a box, so a
    ''' box ticked earlier stays ticked. A code outside 1 to 17 ticks nothing but is still stored,
    ''' so SelectActivo will read a grid column for it yet write no summary cell.
    ''' </summary>
    Private Sub GetColAdicional()
        ' FlagStart is held True while the boxes change and set back to False at the end of the
        ' method.
        Variables.FlagStart = True
        '----------------ComboColumAdicional----------------
        If FilesDef.Compdata.UnaCol = 1 Then
            ck1.Checked = True
        End If
        If FilesDef.Compdata.UnaCol = 2 Then
            ck2.Checked = True
        End If
        If FilesDef.Compdata.UnaCol = 3 Then
            ck3.Checked = True
        End If
        If FilesDef.Compdata.UnaCol = 4 Then
            ck4.Checked = True
        End If
        If FilesDef.Compdata.UnaCol = 5 Then
            ck5.Checked = True
        End If
        If FilesDef.Compdata.UnaCol = 6 Then
            ck6.Checked = True
        End If
        If FilesDef.Compdata.UnaCol = 7 Then
            ck7.Checked = True
        End If
        If FilesDef.Compdata.UnaCol = 8 Then
            ck8.Checked = True
        End If
        If FilesDef.Compdata.UnaCol = 9 Then
            ck9.Checked = True
        End If
        If FilesDef.Compdata.UnaCol = 10 Then
            ck10.Checked = True
        End If
        If FilesDef.Compdata.UnaCol = 11 Then
            ck11.Checked = True
        End If
        If FilesDef.Compdata.UnaCol = 12 Then
            ck12.Checked = True
        End If
        If FilesDef.Compdata.UnaCol = 13 Then
            ck13.Checked = True
        End If
        If FilesDef.Compdata.UnaCol = 14 Then
            ck14.Checked = True
        End If
        If FilesDef.Compdata.UnaCol = 15 Then
            ck15.Checked = True
        End If
        If FilesDef.Compdata.UnaCol = 16 Then
            ck16.Checked = True
        End If
        If FilesDef.Compdata.UnaCol = 17 Then
            ck17.Checked = True
        End If
        ' Stored whether or not a box matched; this value drives the cell offsets in SelectActivo.
        c1 = FilesDef.Compdata.UnaCol
        '-----------Dos
        If FilesDef.Compdata.DosCol = 1 Then
            ck1.Checked = True
        End If
        If FilesDef.Compdata.DosCol = 2 Then
            ck2.Checked = True
        End If
        If FilesDef.Compdata.DosCol = 3 Then
            ck3.Checked = True
        End If
        If FilesDef.Compdata.DosCol = 4 Then
            ck4.Checked = True
        End If
        If FilesDef.Compdata.DosCol = 5 Then
            ck5.Checked = True
        End If
        If FilesDef.Compdata.DosCol = 6 Then
            ck6.Checked = True
        End If
        If FilesDef.Compdata.DosCol = 7 Then
            ck7.Checked = True
        End If
        If FilesDef.Compdata.DosCol = 8 Then
            ck8.Checked = True
        End If
        If FilesDef.Compdata.DosCol = 9 Then
            ck9.Checked = True
        End If
        If FilesDef.Compdata.DosCol = 10 Then
            ck10.Checked = True
        End If
        If FilesDef.Compdata.DosCol = 11 Then
            ck11.Checked = True
        End If
        If FilesDef.Compdata.DosCol = 12 Then
            ck12.Checked = True
        End If
        If FilesDef.Compdata.DosCol = 13 Then
            ck13.Checked = True
        End If
        If FilesDef.Compdata.DosCol = 14 Then
            ck14.Checked = True
        End If
        If FilesDef.Compdata.DosCol = 15 Then
            ck15.Checked = True
        End If
        If FilesDef.Compdata.DosCol = 16 Then
            ck16.Checked = True
        End If
        If FilesDef.Compdata.DosCol = 17 Then
            ck17.Checked = True
        End If
        c2 = FilesDef.Compdata.DosCol
        'Tres
        If FilesDef.Compdata.TreCol = 1 Then
            ck1.Checked = True
        End If
        If FilesDef.Compdata.TreCol = 2 Then
            ck2.Checked = True
        End If
        If FilesDef.Compdata.TreCol = 3 Then
            ck3.Checked = True
        End If
        If FilesDef.Compdata.TreCol = 4 Then
            ck4.Checked = True
        End If
        If FilesDef.Compdata.TreCol = 5 Then
            ck5.Checked = True
        End If
        If FilesDef.Compdata.TreCol = 6 Then
            ck6.Checked = True
        End If
        If FilesDef.Compdata.TreCol = 7 Then
            ck7.Checked = True
        End If
        If FilesDef.Compdata.TreCol = 8 Then
            ck8.Checked = True
        End If
        If FilesDef.Compdata.TreCol = 9 Then
            ck9.Checked = True
        End If
        If FilesDef.Compdata.TreCol = 10 Then
            ck10.Checked = True
        End If
        If FilesDef.Compdata.TreCol = 11 Then
            ck11.Checked = True
        End If
        If FilesDef.Compdata.TreCol = 12 Then
            ck12.Checked = True
        End If
        If FilesDef.Compdata.TreCol = 13 Then
            ck13.Checked = True
        End If
        If FilesDef.Compdata.TreCol = 14 Then
            ck14.Checked = True
        End If
        If FilesDef.Compdata.TreCol = 15 Then
            ck15.Checked = True
        End If
        If FilesDef.Compdata.TreCol = 16 Then
            ck16.Checked = True
        End If
        If FilesDef.Compdata.TreCol = 17 Then
            ck17.Checked = True
        End If
        c3 = FilesDef.Compdata.TreCol
        Variables.FlagStart = False
    End Sub

    ''' <summary>
    ''' Rebuilds the summary row from the rows selected in ug1 each time the grid is clicked. Fixed
    ''' cells are added into Variables.valCal1 to valcal11 and the extra slots into the local val1
    ''' to val3; then dataTable2 is emptied and refilled with one formatted row.
    ''' </summary>
    Private Sub SelectActivo(sender As Object, e As EventArgs) Handles ug1.Click
        ' The shared totals are added onto, never assigned, in the loop below, so each click
        ' depends on CleanValcals running first.
        Variables.CleanValcals()
        Dim val1, val2, val3 As Decimal
        val1 = 0
        val2 = 0
        val3 = 0
        ' Index of the first cell after the eight fixed amount cells; it moves forward as each
        ' used slot takes a cell.
        Dim Cols As Integer = 9
        Variables.FlagStart = True
        ' Selected.Rows holds only the rows the user highlighted; with none selected the loop is
        ' skipped and the summary is built from the shared totals as CleanValcals leaves them.
        With ug1.Selected
            If .Rows.Count > 0 Then
                For Each row As Infragistics.Win.UltraWinGrid.UltraGridRow In .Rows
                    ' The row is fetched again from ug1.Rows by this index rather than used
                    ' through the loop variable.
                    Variables.i2 = row.Index
                    Try
                        ' When the first cell of a selected row equals an empty string the handler
                        ' returns here, before the summary is rebuilt, so the summary grid keeps
                        ' what it showed before.
                        If ug1.Rows(Variables.i2).Cells(0).Value = "" Then
                            Exit Sub
                        End If
                        ' Val turns each cell into a number by reading only its leading numeric
                        ' text, with a period as the decimal point, and gives 0 when there is
                        ' none.
                        Variables.valCal1 = Variables.valCal1 + Val(ug1.Rows(Variables.i2).Cells(1).Value)
                        Variables.valCal2 = Variables.valCal2 + Val(ug1.Rows(Variables.i2).Cells(2).Value)
                        Variables.valCal3 = Variables.valCal3 + Val(ug1.Rows(Variables.i2).Cells(3).Value)
                        Variables.valCal4 = Variables.valCal4 + Val(ug1.Rows(Variables.i2).Cells(4).Value)
                        Variables.valCal5 = Variables.valCal5 + Val(ug1.Rows(Variables.i2).Cells(5).Value)
                        Variables.valCal6 = Variables.valCal6 + Val(ug1.Rows(Variables.i2).Cells(6).Value)
                        Variables.valCal7 = Variables.valCal7 + Val(ug1.Rows(Variables.i2).Cells(7).Value)
                        Variables.valCal8 = Variables.valCal8 + Val(ug1.Rows(Variables.i2).Cells(8).Value)
                        ' Only used slots take a cell, so an unused slot shifts every later cell
                        ' left. Example: c1 = 4, c2 = 0, c3 = 7 puts val1 at cell 9 and val3 at
                        ' cell 10, and the three trailing totals at cells 11, 12 and 13; with no
                        ' slots used they sit at 9, 10 and 11.
                        If c1 > 0 Then
                            val1 = val1 + Val(ug1.Rows(Variables.i2).Cells(Cols).Value)
                            Cols = Cols + 1
                        End If
                        If c2 > 0 Then
                            val2 = val2 + Val(ug1.Rows(Variables.i2).Cells(Cols).Value)
                            Cols = Cols + 1
                        End If
                        If c3 > 0 Then
                            val3 = val3 + Val(ug1.Rows(Variables.i2).Cells(Cols).Value)
                            Cols = Cols + 1
                        End If
                        ' The last three cells are found through Cols, after any extra cells.
                        Variables.valCal9 = Variables.valCal9 + Val(ug1.Rows(Variables.i2).Cells(Cols).Value)
                        Cols = Cols + 1
                        Variables.valCal10 = Variables.valCal10 + Val(ug1.Rows(Variables.i2).Cells(Cols).Value)
                        Cols = Cols + 1
                        Variables.valcal11 = Variables.valcal11 + Val(ug1.Rows(Variables.i2).Cells(Cols).Value)
                        ' Reset for the next row, because the offsets above were advanced for this
                        ' one.
                        Cols = 9
                    Catch ex As Exception
                        ' Any failure reading or converting a cell shows its message and stops the
                        ' handler, so totals gathered so far are not shown.
                        MsgBox(ex.Message)
                        Exit Sub
                    End Try

                Next row
            End If
        End With
        With ug2

            ' The summary always holds a single row: the old one is removed before the new one is
            ' added.
            dataTable2.Rows.Clear()
            Dim dataRow As DataRow = dataTable2.NewRow()
            ' In the summary row the date column carries a label instead of a date.
            dataRow("Fecha Pago") = "Resumen"
            ' Contr is stored as a plain number, unlike the money columns, which go through
            ' FormatNumber.
            dataRow("Contr") = Variables.valCal1
            ' FormatNumber with 2 decimals and a leading digit turns 0.5 into 0.50; grouping of
            ' thousands follows the regional settings.
            dataRow("T.Serv Prs") = FormatNumber(Variables.valCal2, 2, TriState.True)
            dataRow("T.Comisión") = FormatNumber(Variables.valCal3, 2, TriState.True)
            dataRow("T.Renta") = FormatNumber(Variables.valCal4, 2, TriState.True)
            dataRow("T.Dividendos") = FormatNumber(Variables.valCal5, 2, TriState.True)
            dataRow("T.Distri Soc") = FormatNumber(Variables.valCal6, 2, TriState.True)
            dataRow("T.Otr Pagos") = FormatNumber(Variables.valCal7, 2, TriState.True)
            dataRow("T.Red Bruto") = FormatNumber(Variables.valCal8, 2, TriState.True)
            ' Each used slot writes its sum under the summary column for its code, in the same 1
            ' to 17 order as ck1 to ck17. Columns of categories not chosen stay unset in the new
            ' row.
            If c1 > 0 Then
                If c1 = 1 Then
                    dataRow("T.Indemniza") = FormatNumber(val1, 2, TriState.True)
                End If
                If c1 = 2 Then
                    dataRow("T.Venta Pro") = FormatNumber(val1, 2, TriState.True)
                End If
                If c1 = 3 Then
                    dataRow("T.Regalías") = FormatNumber(val1, 2, TriState.True)
                End If
                If c1 = 4 Then
                    dataRow("T.Sal/Jorn") = FormatNumber(val1, 2, TriState.True)
                End If
                If c1 = 5 Then
                    dataRow("T.Espectac") = FormatNumber(val1, 2, TriState.True)
                End If
                If c1 = 6 Then
                    dataRow("T.Int1023.05") = FormatNumber(val1, 2, TriState.True)
                End If
                If c1 = 7 Then
                    dataRow("T.Int1023.04") = FormatNumber(val1, 2, TriState.True)
                End If
                If c1 = 8 Then
                    dataRow("T.Plan Pens") = FormatNumber(val1, 2, TriState.True)
                End If
                If c1 = 9 Then
                    dataRow("T.Eq. Depor") = FormatNumber(val1, 2, TriState.True)
                End If
                If c1 = 10 Then
                    dataRow("T.Div1023.25") = FormatNumber(val1, 2, TriState.True)
                End If
                If c1 = 11 Then
                    dataRow("T.Div1062.11") = FormatNumber(val1, 2, TriState.True)
                End If
                If c1 = 12 Then
                    dataRow("T.Div1062.08") = FormatNumber(val1, 2, TriState.True)
                End If
                If c1 = 13 Then
                    dataRow("T.Prima Seg") = FormatNumber(val1, 2, TriState.True)
                End If
                If c1 = 14 Then
                    dataRow("T.Telecomu") = FormatNumber(val1, 2, TriState.True)
                End If
                If c1 = 15 Then
                    dataRow("T.Anuncios") = FormatNumber(val1, 2, TriState.True)
                End If
                If c1 = 16 Then
                    dataRow("T.Otr Inter") = FormatNumber(val1, 2, TriState.True)
                End If
                If c1 = 17 Then
                    dataRow("T.Herramien") = FormatNumber(val1, 2, TriState.True)
                End If
            End If
            ' If two slots share a code, the later slot's sum overwrites the earlier one in the
            ' same column, so c3 wins over c2 and c2 over c1.
            If c2 > 0 Then
                If c2 = 1 Then
                    dataRow("T.Indemniza") = FormatNumber(val2, 2, TriState.True)
                End If
                If c2 = 2 Then
                    dataRow("T.Venta Pro") = FormatNumber(val2, 2, TriState.True)
                End If
                If c2 = 3 Then
                    dataRow("T.Regalías") = FormatNumber(val2, 2, TriState.True)
                End If
                If c2 = 4 Then
                    dataRow("T.Sal/Jorn") = FormatNumber(val2, 2, TriState.True)
                End If
                If c2 = 5 Then
                    dataRow("T.Espectac") = FormatNumber(val2, 2, TriState.True)
                End If
                If c2 = 6 Then
                    dataRow("T.Int1023.05") = FormatNumber(val2, 2, TriState.True)
                End If
                If c2 = 7 Then
                    dataRow("T.Int1023.04") = FormatNumber(val2, 2, TriState.True)
                End If
                If c2 = 8 Then
                    dataRow("T.Plan Pens") = FormatNumber(val2, 2, TriState.True)
                End If
                If c2 = 9 Then
                    dataRow("T.Eq. Depor") = FormatNumber(val2, 2, TriState.True)
                End If
                If c2 = 10 Then
                    dataRow("T.Div1023.25") = FormatNumber(val2, 2, TriState.True)
                End If
                If c2 = 11 Then
                    dataRow("T.Div1062.11") = FormatNumber(val2, 2, TriState.True)
                End If
                If c2 = 12 Then
                    dataRow("T.Div1062.08") = FormatNumber(val2, 2, TriState.True)
                End If
                If c2 = 13 Then
                    dataRow("T.Prima Seg") = FormatNumber(val2, 2, TriState.True)
                End If
                If c2 = 14 Then
                    dataRow("T.Telecomu") = FormatNumber(val2, 2, TriState.True)
                End If
                If c2 = 15 Then
                    dataRow("T.Anuncios") = FormatNumber(val2, 2, TriState.True)
                End If
                If c2 = 16 Then
                    dataRow("T.Otr Inter") = FormatNumber(val2, 2, TriState.True)
                End If
                If c2 = 17 Then
                    dataRow("T.Herramien") = FormatNumber(val2, 2, TriState.True)
                End If
            End If
            ' Third slot, same mapping, with val3.
            If c3 > 0 Then
                If c3 = 1 Then
                    dataRow("T.Indemniza") = FormatNumber(val3, 2, TriState.True)
                End If
                If c3 = 2 Then
                    dataRow("T.Venta Pro") = FormatNumber(val3, 2, TriState.True)
                End If
                If c3 = 3 Then
                    dataRow("T.Regalías") = FormatNumber(val3, 2, TriState.True)
                End If
                If c3 = 4 Then
                    dataRow("T.Sal/Jorn") = FormatNumber(val3, 2, TriState.True)
                End If
                If c3 = 5 Then
                    dataRow("T.Espectac") = FormatNumber(val3, 2, TriState.True)
                End If
                If c3 = 6 Then
                    dataRow("T.Int1023.05") = FormatNumber(val3, 2, TriState.True)
                End If
                If c3 = 7 Then
                    dataRow("T.Int1023.04") = FormatNumber(val3, 2, TriState.True)
                End If
                If c3 = 8 Then
                    dataRow("T.Plan Pens") = FormatNumber(val3, 2, TriState.True)
                End If
                If c3 = 9 Then
                    dataRow("T.Eq. Depor") = FormatNumber(val3, 2, TriState.True)
                End If
                If c3 = 10 Then
                    dataRow("T.Div1023.25") = FormatNumber(val3, 2, TriState.True)
                End If
                If c3 = 11 Then
                    dataRow("T.Div1062.11") = FormatNumber(val3, 2, TriState.True)
                End If
                If c3 = 12 Then
                    dataRow("T.Div1062.08") = FormatNumber(val3, 2, TriState.True)
                End If
                If c3 = 13 Then
                    dataRow("T.Prima Seg") = FormatNumber(val3, 2, TriState.True)
                End If
                If c3 = 14 Then
                    dataRow("T.Telecomu") = FormatNumber(val3, 2, TriState.True)
                End If
                If c3 = 15 Then
                    dataRow("T.Anuncios") = FormatNumber(val3, 2, TriState.True)
                End If
                If c3 = 16 Then
                    dataRow("T.Otr Inter") = FormatNumber(val3, 2, TriState.True)
                End If
                If c3 = 17 Then
                    dataRow("T.Herramien") = FormatNumber(val3, 2, TriState.True)
                End If
            End If
            ' The three trailing totals fill the last summary columns whatever extra slots are in
            ' use.
            dataRow("T.Pagos") = FormatNumber(Variables.valCal9, 2, TriState.True)
            Variables.valcal = 0
            dataRow("T.Retenido") = FormatNumber(Variables.valCal10, 2, TriState.True)
            dataRow("Total Neto") = FormatNumber(Variables.valcal11, 2, TriState.True)
            ' The row only reaches dataTable2 here; if a column name above is not in the table,
            ' the indexer throws before this line and the table stays empty after the Clear.
            dataTable2.Rows.Add(dataRow)
        End With
        ' FlagStart goes back to False once the summary row is in place.
        Variables.FlagStart = False
    End Sub

End Class
