Partial Public Class MostarTotPagosFec
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds dataTable2 from scratch and binds it again to ug2, so the column set always follows
    ''' the current c1, c2 and c3 and never an earlier layout. Columns are added in a fixed order:
    ''' the date, eight fixed totals, the chosen extras in c1, c2, c3 order, then payments, withheld
    ''' and net.
    ''' </summary>
    Private Sub ShowPagoFechaResume()
        With ug2.DisplayLayout.Bands(0)
            Dim col As DataColumn
            With ug2.DisplayLayout
                With .Bands(0)
                    ' Band 0 gets a fixed caption header. It is read-only to the user and allows
                    ' row summaries, so totals can be shown under its Decimal columns.
                    .HeaderVisible = True
                    .Header.Caption = "MOSTRAR TOTALES POR PAGOS ESCOGIDOS"
                    .Header.Appearance.BackColor = Color.CornflowerBlue
                    .Header.Appearance.ForeColor = Color.White
                    .Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.False
                    .Override.AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.True
                End With
                ' These overrides apply to the whole layout, not just band 0: no row selectors,
                ' alternating row colours, and right-aligned cells by default.
                .Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False
                .Override.RowAppearance.BackColor = Color.WhiteSmoke
                .Override.RowAlternateAppearance.BackColor = Color.FromArgb(254, 228, 209)
                ' Right alignment is only the layout-wide default. After binding, the per-column
                ' settings below override it for the date and Contr columns.
                .Override.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
            End With
            ' Both columns and rows are emptied before the rebuild so old and new columns never
            ' mix. The same DataTable instance is reused instead of being replaced.
            dataTable2.Columns.Clear()
            dataTable2.Rows.Clear()
            col = New DataColumn
            ' Only the date column holds text; every other column in the table is Decimal.
            col = New DataColumn("Fecha Pago", GetType(System.String))
            dataTable2.Columns.Add(col)
            ' Contr and the seven fixed totals after it are always present, at indexes 1 to 8.
            col = New DataColumn("Contr", GetType(System.Decimal))
            dataTable2.Columns.Add(col)
            col = New DataColumn("T.Serv Prs", GetType(System.Decimal))
            dataTable2.Columns.Add(col)
            col = New DataColumn("T.Comisión", GetType(System.Decimal))
            dataTable2.Columns.Add(col)
            col = New DataColumn("T.Renta", GetType(System.Decimal))
            dataTable2.Columns.Add(col)
            col = New DataColumn("T.Dividendos", GetType(System.Decimal))
            dataTable2.Columns.Add(col)
            col = New DataColumn("T.Distri Soc", GetType(System.Decimal))
            dataTable2.Columns.Add(col)
            col = New DataColumn("T.Otr Pagos", GetType(System.Decimal))
            dataTable2.Columns.Add(col)
            col = New DataColumn("T.Red Bruto", GetType(System.Decimal))
            dataTable2.Columns.Add(col)
            ' Each nonzero code adds exactly one column, and 0 or a value above 17 adds none.
            ' Example: c1 = 3 adds T.Regalías at index 9. DataColumnCollection rejects duplicate
            ' names, so if c1 and c2 hold the same code, the second Add throws
            ' DuplicateNameException.
            If c1 > 0 Then
                If c1 = 1 Then
                    col = New DataColumn("T.Indemniza", GetType(System.Decimal))
                    dataTable2.Columns.Add(col)
                End If
                If c1 = 2 Then
                    col = New DataColumn("T.Venta Pro", GetType(System.Decimal))
                    dataTable2.Columns.Add(col)
                End If
                If c1 = 3 Then
                    col = New DataColumn("T.Regalías", GetType(System.Decimal))
                    dataTable2.Columns.Add(col)
                End If
                If c1 = 4 Then
                    col = New DataColumn("T.Sal/Jorn", GetType(System.Decimal))
                    dataTable2.Columns.Add(col)
                End If
                If c1 = 5 Then
                    col = New DataColumn("T.Espectac", GetType(System.Decimal))
                    dataTable2.Columns.Add(col)
                End If
                If c1 = 6 Then
                    col = New DataColumn("T.Int1023.05", GetType(System.Decimal))
                    dataTable2.Columns.Add(col)
                End If
                If c1 = 7 Then
                    col = New DataColumn("T.Int1023.04", GetType(System.Decimal))
                    dataTable2.Columns.Add(col)
                End If
                If c1 = 8 Then
                    col = New DataColumn("T.Plan Pens", GetType(System.Decimal))
                    dataTable2.Columns.Add(col)
                End If
                If c1 = 9 Then
                    col = New DataColumn("T.Eq. Depor", GetType(System.Decimal))
                    dataTable2.Columns.Add(col)
                End If
                If c1 = 10 Then
                    col = New DataColumn("T.Div1023.25", GetType(System.Decimal))
                    dataTable2.Columns.Add(col)
                End If
                If c1 = 11 Then
                    col = New DataColumn("T.Div1062.11", GetType(System.Decimal))
                    dataTable2.Columns.Add(col)
                End If
                If c1 = 12 Then
                    col = New DataColumn("T.Div1062.08", GetType(System.Decimal))
                    dataTable2.Columns.Add(col)
                End If
                If c1 = 13 Then
                    col = New DataColumn("T.Prima Seg", GetType(System.Decimal))
                    dataTable2.Columns.Add(col)
                End If
                If c1 = 14 Then
                    col = New DataColumn("T.Telecomu", GetType(System.Decimal))
                    dataTable2.Columns.Add(col)
                End If
                If c1 = 15 Then
                    col = New DataColumn("T.Anuncios", GetType(System.Decimal))
                    dataTable2.Columns.Add(col)
                End If
                If c1 = 16 Then
                    col = New DataColumn("T.Otr Inter", GetType(System.Decimal))
                    dataTable2.Columns.Add(col)
                End If
                If c1 = 17 Then
                    col = New DataColumn("T.Herramien", GetType(System.Decimal))
                    dataTable2.Columns.Add(col)
                End If
            End If
            ' c2's column follows c1's. If c1 is 0 and c2 is 5, T.Espectac lands at index 9, not
            ' 10. Column positions therefore depend on which slots are filled, not only on the
            ' codes.
            If c2 > 0 Then
                If c2 = 1 Then
                    col = New DataColumn("T.Indemniza", GetType(System.Decimal))
                    dataTable2.Columns.Add(col)
                End If
                If c2 = 2 Then
                    col = New DataColumn("T.Venta Pro", GetType(System.Decimal))
                    dataTable2.Columns.Add(col)
                End If
                If c2 = 3 Then
                    col = New DataColumn("T.Regalías", GetType(System.Decimal))
                    dataTable2.Columns.Add(col)
                End If
                If c2 = 4 Then
                    col = New DataColumn("T.Sal/Jorn", GetType(System.Decimal))
                    dataTable2.Columns.Add(col)
                End If
                If c2 = 5 Then
                    col = New DataColumn("T.Espectac", GetType(System.Decimal))
                    dataTable2.Columns.Add(col)
                End If
                If c2 = 6 Then
                    col = New DataColumn("T.Int1023.05", GetType(System.Decimal))
                    dataTable2.Columns.Add(col)
                End If
                If c2 = 7 Then
                    col = New DataColumn("T.Int1023.04", GetType(System.Decimal))
                    dataTable2.Columns.Add(col)
                End If
                If c2 = 8 Then
                    col = New DataColumn("T.Plan Pens", GetType(System.Decimal))
                    dataTable2.Columns.Add(col)
                End If
                If c2 = 9 Then
                    col = New DataColumn("T.Eq. Depor", GetType(System.Decimal))
                    dataTable2.Columns.Add(col)
                End If
                If c2 = 10 Then
                    col = New DataColumn("T.Div1023.25", GetType(System.Decimal))
                    dataTable2.Columns.Add(col)
                End If
                If c2 = 11 Then
                    col = New DataColumn("T.Div1062.11", GetType(System.Decimal))
                    dataTable2.Columns.Add(col)
                End If
                If c2 = 12 Then
                    col = New DataColumn("T.Div1062.08", GetType(System.Decimal))
                    dataTable2.Columns.Add(col)
                End If
                If c2 = 13 Then
                    col = New DataColumn("T.Prima Seg", GetType(System.Decimal))
                    dataTable2.Columns.Add(col)
                End If
                If c2 = 14 Then
                    col = New DataColumn("T.Telecomu", GetType(System.Decimal))
                    dataTable2.Columns.Add(col)
                End If
                If c2 = 15 Then
                    col = New DataColumn("T.Anuncios", GetType(System.Decimal))
                    dataTable2.Columns.Add(col)
                End If
                If c2 = 16 Then
                    col = New DataColumn("T.Otr Inter", GetType(System.Decimal))
                    dataTable2.Columns.Add(col)
                End If
                If c2 = 17 Then
                    col = New DataColumn("T.Herramien", GetType(System.Decimal))
                    dataTable2.Columns.Add(col)
                End If
            End If
            ' c3 works the same way, and its column comes last among the extras, just before the
            ' three closing totals.
            If c3 > 0 Then
                If c3 = 1 Then
                    col = New DataColumn("T.Indemniza", GetType(System.Decimal))
                    dataTable2.Columns.Add(col)
                End If
                If c3 = 2 Then
                    col = New DataColumn("T.Venta Pro", GetType(System.Decimal))
                    dataTable2.Columns.Add(col)
                End If
                If c3 = 3 Then
                    col = New DataColumn("T.Regalías", GetType(System.Decimal))
                    dataTable2.Columns.Add(col)
                End If
                If c3 = 4 Then
                    col = New DataColumn("T.Sal/Jorn", GetType(System.Decimal))
                    dataTable2.Columns.Add(col)
                End If
                If c3 = 5 Then
                    col = New DataColumn("T.Espectac", GetType(System.Decimal))
                    dataTable2.Columns.Add(col)
                End If
                If c3 = 6 Then
                    col = New DataColumn("T.Int1023.05", GetType(System.Decimal))
                    dataTable2.Columns.Add(col)
                End If
                If c3 = 7 Then
                    col = New DataColumn("T.Int1023.04", GetType(System.Decimal))
                    dataTable2.Columns.Add(col)
                End If
                If c3 = 8 Then
                    col = New DataColumn("T.Plan Pens", GetType(System.Decimal))
                    dataTable2.Columns.Add(col)
                End If
                If c3 = 9 Then
                    col = New DataColumn("T.Eq. Depor", GetType(System.Decimal))
                    dataTable2.Columns.Add(col)
                End If
                If c3 = 10 Then
                    col = New DataColumn("T.Div1023.25", GetType(System.Decimal))
                    dataTable2.Columns.Add(col)
                End If
                If c3 = 11 Then
                    col = New DataColumn("T.Div1062.11", GetType(System.Decimal))
                    dataTable2.Columns.Add(col)
                End If
                If c3 = 12 Then
                    col = New DataColumn("T.Div1062.08", GetType(System.Decimal))
                    dataTable2.Columns.Add(col)
                End If
                If c3 = 13 Then
                    col = New DataColumn("T.Prima Seg", GetType(System.Decimal))
                    dataTable2.Columns.Add(col)
                End If
                If c3 = 14 Then
                    col = New DataColumn("T.Telecomu", GetType(System.Decimal))
                    dataTable2.Columns.Add(col)
                End If
                If c3 = 15 Then
                    col = New DataColumn("T.Anuncios", GetType(System.Decimal))
                    dataTable2.Columns.Add(col)
                End If
                If c3 = 16 Then
                    col = New DataColumn("T.Otr Inter", GetType(System.Decimal))
                    dataTable2.Columns.Add(col)
                End If
                If c3 = 17 Then
                    col = New DataColumn("T.Herramien", GetType(System.Decimal))
                    dataTable2.Columns.Add(col)
                End If
            End If
            ' The closing totals always come after the extras. With no extras the table has 12
            ' columns (indexes 0 to 11) and T.Pagos is index 9. With all three extras it has 15
            ' columns and T.Pagos is index 12.
            col = New DataColumn("T.Pagos", GetType(System.Decimal))
            dataTable2.Columns.Add(col)
            col = New DataColumn("T.Retenido", GetType(System.Decimal))
            dataTable2.Columns.Add(col)
            col = New DataColumn("Total Neto", GetType(System.Decimal))
            dataTable2.Columns.Add(col)
            col = Nothing
            ' Auto-sizing is asked for on the layout's visible rows, and this call comes before
            ' the new DataSource is bound below.
            ug2.DisplayLayout.PerformAutoResizeColumns(True, Infragistics.Win.UltraWinGrid.PerformAutoSizeType.VisibleRows)

            ' Adds one placeholder row whose only value is an empty date string. The remaining
            ' cells stay DBNull until something fills them.
            dataTable2.Rows.Add(New Object() {""})
            ' Binding after the schema is complete lets the grid build band 0 from the finished
            ' columns. The indexes used next refer to that band.
            ug2.DataSource = dataTable2
            ug2.DataBind()
            With ug2.DisplayLayout.Bands(0)
                ' The date and Contr columns are centred and given fixed widths of 90 and 50. The
                ' remaining fixed columns are set to right alignment one by one.
                .Columns(0).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
                .Columns(0).Width = 90
                .Columns(1).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
                .Columns(1).Width = 50
                .Columns(2).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
                .Columns(3).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
                .Columns(4).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
                .Columns(5).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
                .Columns(6).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
                .Columns(7).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
                .Columns(8).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
                .Columns(9).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
                .Columns(10).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
                ' These indexes are fixed positions, not the extra columns themselves. Worked
                ' example: with only c1 set, the order is 0–8 fixed, 9 extra, 10 T.Pagos, 11
                ' T.Retenido, 12 Total Neto, so index 11 is T.Retenido.
                If c1 > 0 Then
                    .Columns(11).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
                End If
                ' With only c1 and c2 set, the table has 14 columns (0 to 13), and index 12 is
                ' T.Retenido.
                If c2 > 0 Then
                    .Columns(12).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
                End If
                ' With all three extras set, the table has 15 columns, and index 13 is T.Pagos.
                If c3 > 0 Then
                    .Columns(13).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
                End If
            End With
        End With
    End Sub
    ''' <summary>
    ''' Handles a year change: sets the shared year values and reloads both grids. While FlagStart
    ''' is True the new selection is ignored, so filling or setting the combo in code does not start
    ''' loads.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        If FlagStart = True Then Return
        Cursor = Cursors.WaitCursor
        ' SelectedItem is assigned as it stands; the chosen item becomes the year used by the
        ' loads below.
        AnoInUse = ComboBox1.SelectedItem
        ' AnoInUseDef gets the same year, so the two values agree after every change.
        AnoInUseDef = AnoInUse
        ' ShowStartGrid runs before ShowPagosFecha. The wait cursor covers both loads and is put
        ' back only after ug1 has taken focus.
        ShowStartGrid()
        ShowPagosFecha()
        ug1.Focus()
        Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' One handler serves all seventeen category boxes. It recounts every box instead of tracking
    ''' single changes, so the result depends only on which boxes are ticked now, never on the order
    ''' of the clicks.
    ''' </summary>
    Private Sub CheckCk(ByVal sender As Object, ByVal e As System.EventArgs) Handles ck4.CheckedChanged, ck3.CheckedChanged, ck9.CheckedChanged, ck8.CheckedChanged, ck7.CheckedChanged, ck6.CheckedChanged, ck5.CheckedChanged, ck2.CheckedChanged, ck1.CheckedChanged, ck12.CheckedChanged, ck11.CheckedChanged, ck10.CheckedChanged, ck15.CheckedChanged, ck14.CheckedChanged, ck13.CheckedChanged, ck17.CheckedChanged, ck16.CheckedChanged
        ' This guard stops recursion: unticking the sender below raises CheckedChanged again, and
        ' with FlagStart True that nested call returns at once.
        If FlagStart = True Then Return
        ' valx is not a local here. It is reset to 0 on every call before the count.
        valx = 0
        If ck1.Checked = True Then valx += 1
        If ck2.Checked = True Then valx += 1
        If ck3.Checked = True Then valx += 1
        If ck4.Checked = True Then valx += 1
        If ck5.Checked = True Then valx += 1
        If ck6.Checked = True Then valx += 1
        If ck7.Checked = True Then valx += 1
        If ck8.Checked = True Then valx += 1
        If ck9.Checked = True Then valx += 1
        If ck10.Checked = True Then valx += 1
        If ck11.Checked = True Then valx += 1
        If ck12.Checked = True Then valx += 1
        If ck13.Checked = True Then valx += 1
        If ck14.Checked = True Then valx += 1
        If ck15.Checked = True Then valx += 1
        If ck16.Checked = True Then valx += 1
        If ck17.Checked = True Then valx += 1
        ' A fourth tick is undone. Only the box that raised the event is cleared, so the three
        ' earlier ticks stay. Example: with ck2, ck5 and ck9 ticked, ticking ck12 gives valx = 4,
        ' and only ck12 is unticked.
        If valx > 3 Then
            FlagStart = True
            ' sender is typed Object, so sender.name is resolved late, at run time, and compared
            ' with the designer names. A box renamed in the designer would match none of these
            ' branches.
            If sender.name = "ck1" Then
                ck1.Checked = False
            End If
            If sender.name = "ck2" Then
                ck2.Checked = False
            End If
            If sender.name = "ck3" Then
                ck3.Checked = False
            End If
            If sender.name = "ck4" Then
                ck4.Checked = False
            End If
            If sender.name = "ck5" Then
                ck5.Checked = False
            End If
            If sender.name = "ck6" Then
                ck6.Checked = False
            End If
            If sender.name = "ck7" Then
                ck7.Checked = False
            End If
            If sender.name = "ck8" Then
                ck8.Checked = False
            End If
            If sender.name = "ck9" Then
                ck9.Checked = False
            End If
            If sender.name = "ck10" Then
                ck10.Checked = False
            End If
            If sender.name = "ck11" Then
                ck11.Checked = False
            End If
            If sender.name = "ck12" Then
                ck12.Checked = False
            End If
            If sender.name = "ck13" Then
                ck13.Checked = False
            End If
            If sender.name = "ck14" Then
                ck14.Checked = False
            End If
            If sender.name = "ck15" Then
                ck15.Checked = False
            End If
            If sender.name = "ck16" Then
                ck16.Checked = False
            End If
            If sender.name = "ck17" Then
                ck17.Checked = False
            End If
            ' FlagStart is cleared again before the dialog so later ticks are handled normally.
            ' This path leaves the slots and the grid alone, so the earlier three columns stay.
            FlagStart = False
            ' MsgId chooses what ErrMsgDialog shows, so it must be set before ShowDialog.
            ' ShowDialog is modal and blocks until the dialog closes.
            MsgId = "MasDeTresCol"
            ErrMsgDialog.ShowDialog()
        Else
            ' The slots are cleared and filled again from scratch, so unticking a box moves later
            ' categories forward. Example: ck2, ck9 and ck15 ticked give UnaCol 2, DosCol 9,
            ' TreCol 15; unticking ck2 then gives 9, 15 and 0.
            FilesDef.Compdata.UnaCol = 0
            FilesDef.Compdata.DosCol = 0
            FilesDef.Compdata.TreCol = 0
            ' Each ticked box takes the first empty slot, scanning boxes from ck1 to ck17, and
            ' stores its own number from 1 to 17. Because valx is at most 3 on this path, the
            ' empty innermost Else, for all three slots full, is never reached.
            If ck1.Checked = True Then
                If FilesDef.Compdata.UnaCol = 0 Then
                    FilesDef.Compdata.UnaCol = 1
                Else
                    If FilesDef.Compdata.DosCol = 0 Then
                        FilesDef.Compdata.DosCol = 1
                    Else
                        If FilesDef.Compdata.TreCol = 0 Then
                            FilesDef.Compdata.TreCol = 1
                        Else
                        End If
                    End If
                End If
            Else
            End If
            ' Every remaining box follows the same pattern; only the number stored changes.
            If ck2.Checked = True Then
                If FilesDef.Compdata.UnaCol = 0 Then
                    FilesDef.Compdata.UnaCol = 2
                Else
                    If FilesDef.Compdata.DosCol = 0 Then
                        FilesDef.Compdata.DosCol = 2
                    Else
                        If FilesDef.Compdata.TreCol = 0 Then
                            FilesDef.Compdata.TreCol = 2
                        Else
                        End If
                    End If
                End If
            Else
            End If
            If ck3.Checked = True Then
                If FilesDef.Compdata.UnaCol = 0 Then
                    FilesDef.Compdata.UnaCol = 3
                Else
                    If FilesDef.Compdata.DosCol = 0 Then
                        FilesDef.Compdata.DosCol = 3
                    Else
                        If FilesDef.Compdata.TreCol = 0 Then
                            FilesDef.Compdata.TreCol = 3
                        Else
                        End If
                    End If
                End If
            Else
            End If
            If ck4.Checked = True Then
                If FilesDef.Compdata.UnaCol = 0 Then
                    FilesDef.Compdata.UnaCol = 4
                Else
                    If FilesDef.Compdata.DosCol = 0 Then
                        FilesDef.Compdata.DosCol = 4
                    Else
                        If FilesDef.Compdata.TreCol = 0 Then
                            FilesDef.Compdata.TreCol = 4
                        Else
                        End If
                    End If
                End If
            Else
            End If
            If ck5.Checked = True Then
                If FilesDef.Compdata.UnaCol = 0 Then
                    FilesDef.Compdata.UnaCol = 5
                Else
                    If FilesDef.Compdata.DosCol = 0 Then
                        FilesDef.Compdata.DosCol = 5
                    Else
                        If FilesDef.Compdata.TreCol = 0 Then
                            FilesDef.Compdata.TreCol = 5
                        Else
                        End If
                    End If
                End If
            Else
            End If
            If ck6.Checked = True Then
                If FilesDef.Compdata.UnaCol = 0 Then
                    FilesDef.Compdata.UnaCol = 6
                Else
                    If FilesDef.Compdata.DosCol = 0 Then
                        FilesDef.Compdata.DosCol = 6
                    Else
                        If FilesDef.Compdata.TreCol = 0 Then
                            FilesDef.Compdata.TreCol = 6
                        Else
                        End If
                    End If
                End If
            Else
            End If
            If ck7.Checked = True Then
                If FilesDef.Compdata.UnaCol = 0 Then
                    FilesDef.Compdata.UnaCol = 7
                Else
                    If FilesDef.Compdata.DosCol = 0 Then
                        FilesDef.Compdata.DosCol = 7
                    Else
                        If FilesDef.Compdata.TreCol = 0 Then
                            FilesDef.Compdata.TreCol = 7
                        Else
                        End If
                    End If
                End If
            Else
            End If
            If ck8.Checked = True Then
                If FilesDef.Compdata.UnaCol = 0 Then
                    FilesDef.Compdata.UnaCol = 8
                Else
                    If FilesDef.Compdata.DosCol = 0 Then
                        FilesDef.Compdata.DosCol = 8
                    Else
                        If FilesDef.Compdata.TreCol = 0 Then
                            FilesDef.Compdata.TreCol = 8
                        Else
                        End If
                    End If
                End If
            Else
            End If
            If ck9.Checked = True Then
                If FilesDef.Compdata.UnaCol = 0 Then
                    FilesDef.Compdata.UnaCol = 9
                Else
                    If FilesDef.Compdata.DosCol = 0 Then
                        FilesDef.Compdata.DosCol = 9
                    Else
                        If FilesDef.Compdata.TreCol = 0 Then
                            FilesDef.Compdata.TreCol = 9
                        Else
                        End If
                    End If
                End If
            Else
            End If
            If ck10.Checked = True Then
                If FilesDef.Compdata.UnaCol = 0 Then
                    FilesDef.Compdata.UnaCol = 10
                Else
                    If FilesDef.Compdata.DosCol = 0 Then
                        FilesDef.Compdata.DosCol = 10
                    Else
                        If FilesDef.Compdata.TreCol = 0 Then
                            FilesDef.Compdata.TreCol = 10
                        Else
                        End If
                    End If
                End If
            Else
            End If
            If ck11.Checked = True Then
                If FilesDef.Compdata.UnaCol = 0 Then
                    FilesDef.Compdata.UnaCol = 11
                Else
                    If FilesDef.Compdata.DosCol = 0 Then
                        FilesDef.Compdata.DosCol = 11
                    Else
                        If FilesDef.Compdata.TreCol = 0 Then
                            FilesDef.Compdata.TreCol = 11
                        Else
                        End If
                    End If
                End If
            Else
            End If
            If ck12.Checked = True Then
                If FilesDef.Compdata.UnaCol = 0 Then
                    FilesDef.Compdata.UnaCol = 12
                Else
                    If FilesDef.Compdata.DosCol = 0 Then
                        FilesDef.Compdata.DosCol = 12
                    Else
                        If FilesDef.Compdata.TreCol = 0 Then
                            FilesDef.Compdata.TreCol = 12
                        Else
                        End If
                    End If
                End If
            Else
            End If
            If ck13.Checked = True Then
                If FilesDef.Compdata.UnaCol = 0 Then
                    FilesDef.Compdata.UnaCol = 13
                Else
                    If FilesDef.Compdata.DosCol = 0 Then
                        FilesDef.Compdata.DosCol = 13
                    Else
                        If FilesDef.Compdata.TreCol = 0 Then
                            FilesDef.Compdata.TreCol = 13
                        Else
                        End If
                    End If
                End If
            Else
            End If
            If ck14.Checked = True Then
                If FilesDef.Compdata.UnaCol = 0 Then
                    FilesDef.Compdata.UnaCol = 14
                Else
                    If FilesDef.Compdata.DosCol = 0 Then
                        FilesDef.Compdata.DosCol = 14
                    Else
                        If FilesDef.Compdata.TreCol = 0 Then
                            FilesDef.Compdata.TreCol = 14
                        Else
                        End If
                    End If
                End If
            Else
            End If
            If ck15.Checked = True Then
                If FilesDef.Compdata.UnaCol = 0 Then
                    FilesDef.Compdata.UnaCol = 15
                Else
                    If FilesDef.Compdata.DosCol = 0 Then
                        FilesDef.Compdata.DosCol = 15
                    Else
                        If FilesDef.Compdata.TreCol = 0 Then
                            FilesDef.Compdata.TreCol = 15
                        Else
                        End If
                    End If
                End If
            Else
            End If
            If ck16.Checked = True Then
                If FilesDef.Compdata.UnaCol = 0 Then
                    FilesDef.Compdata.UnaCol = 16
                Else
                    If FilesDef.Compdata.DosCol = 0 Then
                        FilesDef.Compdata.DosCol = 16
                    Else
                        If FilesDef.Compdata.TreCol = 0 Then
                            FilesDef.Compdata.TreCol = 16
                        Else
                        End If
                    End If
                End If
            Else
            End If
            ' Because at most three boxes are ticked here, every ticked box finds an empty slot,
            ' this last one included.
            If ck17.Checked = True Then
                If FilesDef.Compdata.UnaCol = 0 Then
                    FilesDef.Compdata.UnaCol = 17
                Else
                    If FilesDef.Compdata.DosCol = 0 Then
                        FilesDef.Compdata.DosCol = 17
                    Else
                        If FilesDef.Compdata.TreCol = 0 Then
                            FilesDef.Compdata.TreCol = 17
                        Else
                        End If
                    End If
                End If
            Else
            End If

            ' FlagStart is held True while ShowPagosFecha reloads, so any CheckedChanged or
            ' SelectedIndexChanged raised during the reload returns without recounting or
            ' reloading. It is set back to False afterwards.
            FlagStart = True
            ShowPagosFecha()
            FlagStart = False

        End If
    End Sub
End Class
