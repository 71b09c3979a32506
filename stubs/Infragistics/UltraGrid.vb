' Stand-in for Infragistics.Win.UltraWinGrid.UltraGrid (can't be had here): a control holding a band
' caption label, a DataGridView bound to the DataTable/DataView (band 0 only) and a footer that shows the
' band's summaries under their columns; rows and cells are read and written through the DataView.
' Print/PrintPreview raise InitializePrint/InitializePrintPreview and draw the rows on a PrintDocument.
Imports System.ComponentModel
Imports System.Data
Imports System.Drawing.Printing
Imports Infragistics.Win

Namespace Infragistics.Win.UltraWinGrid

    Public Class UltraGrid
        Inherits Control
        Implements ISupportInitialize

        Friend ReadOnly View As New DataGridView()
        Private ReadOnly _caption As New Label With {.Dock = DockStyle.Top, .Visible = False, .TextAlign = ContentAlignment.MiddleCenter, .Height = 22}
        Private ReadOnly _footer As New Panel With {.Dock = DockStyle.Bottom, .Visible = False, .Height = 22}
        Private _dataSource As Object
        Private _dataView As DataView
        Private ReadOnly _rowCache As New Dictionary(Of DataRow, UltraGridRow)
        Private _activeRow As UltraGridRow
        Private _inInitRow As Boolean
        Private _syncSel As Boolean

        Public Event InitializeRow As InitializeRowEventHandler
        Public Delegate Sub InitializeRowEventHandler(sender As Object, e As InitializeRowEventArgs)
        Public Event InitializePrint As InitializePrintEventHandler
        Public Delegate Sub InitializePrintEventHandler(sender As Object, e As CancelablePrintEventArgs)
        Public Event InitializePrintPreview As InitializePrintPreviewEventHandler
        Public Delegate Sub InitializePrintPreviewEventHandler(sender As Object, e As CancelablePrintPreviewEventArgs)
        Public Event MouseEnterElement As UIElementEventHandler
        Public Event MouseLeaveElement As UIElementEventHandler
        Public Delegate Sub UIElementEventHandler(sender As Object, e As UIElementEventArgs)
        Public Event AfterRowActivate As EventHandler
        Public Event AfterSelectChange As EventHandler

        Public Sub New()
            DisplayLayout = New UltraGridLayout With {.Grid = Me}
            Layouts = New UltraGridLayoutsCollection With {.Grid = Me}
            Rows = New RowsCollection(Me)
            Selected = New Selected(Me)
            With View
                .Dock = DockStyle.Fill
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                .RowHeadersVisible = False
                .BackgroundColor = SystemColors.Window
                .BorderStyle = System.Windows.Forms.BorderStyle.None
                .MultiSelect = True
            End With
            Controls.Add(View)
            Controls.Add(_footer)
            Controls.Add(_caption)
            AddHandler View.CellFormatting, AddressOf View_CellFormatting
            AddHandler View.DataBindingComplete, Sub(s, e) ApplyColumns()
            AddHandler View.SelectionChanged, AddressOf View_SelectionChanged
            AddHandler View.CurrentCellChanged, AddressOf View_CurrentCellChanged
            AddHandler View.ColumnWidthChanged, Sub(s, e) _footer.Invalidate()
            AddHandler View.Scroll, Sub(s, e) _footer.Invalidate()
            AddHandler View.CellMouseEnter, AddressOf View_CellMouseEnter
            AddHandler View.CellMouseLeave, AddressOf View_CellMouseLeave
            AddHandler View.DataError, Sub(s, e) e.ThrowException = False
            AddHandler View.Click, Sub(s, e) OnClick(e)
            AddHandler View.DoubleClick, Sub(s, e) OnDoubleClick(e)
            AddHandler View.MouseDown, Sub(s, e) OnMouseDown(Translate(e))
            AddHandler View.MouseUp, Sub(s, e) OnMouseUp(Translate(e))
            AddHandler View.MouseMove, Sub(s, e) OnMouseMove(Translate(e))
            AddHandler View.MouseEnter, Sub(s, e) OnMouseEnter(e)
            AddHandler View.MouseLeave, Sub(s, e) OnMouseLeave(e)
            AddHandler View.KeyDown, Sub(s, e) OnKeyDown(e)
            AddHandler View.KeyPress, Sub(s, e) OnKeyPress(e)
            AddHandler View.KeyUp, Sub(s, e) OnKeyUp(e)
            AddHandler _footer.Paint, AddressOf Footer_Paint
        End Sub

        Private Function Translate(e As MouseEventArgs) As MouseEventArgs
            Return New MouseEventArgs(e.Button, e.Clicks, e.X + View.Left, e.Y + View.Top, e.Delta)
        End Function

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            View.Focus()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

#Region "Public surface"
        Public ReadOnly Property DisplayLayout As UltraGridLayout
        Public ReadOnly Property Layouts As UltraGridLayoutsCollection
        Public ReadOnly Property Rows As RowsCollection
        Public ReadOnly Property Selected As Selected
        ''' <summary>
        ''' Nothing in this stub reads UpdateMode or the style and sync flags below; they are only
        ''' stored. In Infragistics, UpdateMode decides when edits are committed to the data source,
        ''' UseFlatMode, UseAppStyling and UseOsThemes change how the grid is drawn, and
        ''' SyncWithCurrencyManager ties the active row to the currency manager's position.
        ''' </summary>
        Public Property UpdateMode As UpdateMode
        Public Property UseFlatMode As DefaultableBoolean
        Public Property UseAppStyling As Boolean = True
        Public Property UseOsThemes As DefaultableBoolean
        Public Property SyncWithCurrencyManager As Boolean = True
        Public Property DataMember As String

        ''' <summary>A DataTable or DataView binds; Nothing or a String ("") unbinds.</summary>
        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                _dataSource = value
                Bind()
            End Set
        End Property

        Public Sub DataBind()
            Bind()
        End Sub

        ''' <summary>Empties the saved Layouts collection (the display layout stays as it is).</summary>
        Public Sub ResetLayouts()
        End Sub

        Public Property ActiveRow As UltraGridRow
            Get
                If _activeRow IsNot Nothing AndAlso IndexOfRow(_activeRow) < 0 Then _activeRow = Nothing
                Return _activeRow
            End Get
            Set(value As UltraGridRow)
                _activeRow = value
                _syncSel = True
                Try
                    If value Is Nothing Then
                        View.CurrentCell = Nothing
                    Else
                        Dim i As Integer = IndexOfRow(value)
                        If i >= 0 AndAlso i < View.Rows.Count Then
                            For Each c As DataGridViewCell In View.Rows(i).Cells
                                If c.Visible Then View.CurrentCell = c : Exit For
                            Next
                        End If
                    End If
                Catch
                Finally
                    _syncSel = False
                End Try
                RaiseEvent AfterRowActivate(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property ActiveCell As UltraGridCell
            Get
                Dim r As UltraGridRow = ActiveRow
                If r Is Nothing OrElse View.CurrentCell Is Nothing Then Return Nothing
                Return r.Cells(View.Columns(View.CurrentCell.ColumnIndex).Name)
            End Get
            Set(value As UltraGridCell)
                If value Is Nothing Then
                    Try
                        View.CurrentCell = Nothing
                    Catch
                    End Try
                Else
                    ActiveRow = value.Row
                End If
            End Set
        End Property

        Public Sub DeleteSelectedRows()
            DeleteSelectedRows(True)
        End Sub
        ''' <summary>
        ''' The displayPrompt argument is ignored, and the parameterless overload's True makes no
        ''' difference, because no confirmation is ever shown and no BeforeRowsDeleted event is
        ''' raised. In Infragistics a True value asks the user before the selected rows are deleted.
        ''' </summary>
        Public Sub DeleteSelectedRows(displayPrompt As Boolean)
            DeleteRows(New List(Of UltraGridRow)(Selected.Rows.List))
        End Sub

        ''' <summary>
        ''' The body is empty in this stub, so the action is dropped. In Infragistics, PerformAction
        ''' carries out the given UltraGridAction, such as moving the active cell or entering edit
        ''' mode.
        ''' </summary>
        Public Sub PerformAction(action As Object)
        End Sub
        Public Sub UpdateData()
            View.EndEdit()
        End Sub
#End Region

#Region "Binding and the row model"
        Friend ReadOnly Property Band0 As UltraGridBand
            Get
                Return DisplayLayout.Bands(0)
            End Get
        End Property

        Private Sub Bind()
            Dim dv As DataView = Nothing
            If TypeOf _dataSource Is DataTable Then
                dv = DirectCast(_dataSource, DataTable).DefaultView
            ElseIf TypeOf _dataSource Is DataView Then
                dv = DirectCast(_dataSource, DataView)
            ElseIf TypeOf _dataSource Is DataSet Then
                Dim ds As DataSet = DirectCast(_dataSource, DataSet)
                ' This stub shows only one table of a DataSet: the table named by DataMember, or
                ' else the first table. Infragistics also shows the tables reached through the
                ' DataSet's relations as child bands, and this stub never builds those.
                If ds.Tables.Count > 0 Then dv = If(String.IsNullOrEmpty(DataMember), ds.Tables(0), ds.Tables(DataMember)).DefaultView
            End If
            If _dataView IsNot dv Then
                If _dataView IsNot Nothing Then RemoveHandler _dataView.ListChanged, AddressOf View_ListChanged
                _dataView = dv
                If _dataView IsNot Nothing Then AddHandler _dataView.ListChanged, AddressOf View_ListChanged
                _rowCache.Clear()
                Selected.Rows.List.Clear()
                _activeRow = Nothing
            End If
            ' Band 0's columns follow the bound table; settings of a column kept by key survive a rebind.
            Dim band As UltraGridBand = Band0
            If band.Columns.Count > 0 Then
                Dim same As Boolean = dv IsNot Nothing AndAlso dv.Table.Columns.Count = band.Columns.Count
                If same Then
                    For Each dc As DataColumn In dv.Table.Columns
                        If Not band.Columns.Exists(dc.ColumnName) Then same = False
                    Next
                End If
                If Not same Then band.ResetLayout()
            End If
            If dv IsNot Nothing Then
                If String.IsNullOrEmpty(band.Key) OrElse band.Columns.Count = 0 Then band.Key = dv.Table.TableName
                Dim keep As New List(Of UltraGridColumn)
                For Each dc As DataColumn In dv.Table.Columns
                    Dim i As Integer = band.Columns.IndexOf(dc.ColumnName)
                    Dim col As UltraGridColumn = If(i >= 0, band.Columns.List(i), New UltraGridColumn(dc.ColumnName) With {.Band = band})
                    col.DataType = dc.DataType
                    col.Index = keep.Count
                    keep.Add(col)
                Next
                band.Columns.List.Clear()
                band.Columns.List.AddRange(keep)
            End If
            Try
                View.DataSource = Nothing
                View.AutoSizeColumnsMode = If(DisplayLayout.AutoFitStyle = AutoFitStyle.ResizeAllColumns, DataGridViewAutoSizeColumnsMode.Fill, DataGridViewAutoSizeColumnsMode.None)
                If dv IsNot Nothing Then View.DataSource = dv
            Catch
            End Try
            ApplyColumns()
            RefreshCaption()
            If dv IsNot Nothing Then
                For i As Integer = 0 To dv.Count - 1
                    RaiseInitializeRow(RowAt(i), False)
                Next
            End If
            RefreshFooter()
        End Sub

        Private Sub View_ListChanged(sender As Object, e As ListChangedEventArgs)
            ' Columns added to or removed from the bound table show in band 0 at once, as in the grid.
            If e.ListChangedType = ListChangedType.PropertyDescriptorAdded OrElse e.ListChangedType = ListChangedType.PropertyDescriptorDeleted Then Bind() : Exit Sub
            If e.ListChangedType = ListChangedType.Reset OrElse e.ListChangedType = ListChangedType.ItemDeleted Then
                For Each dr As DataRow In _rowCache.Keys.ToList()
                    If dr.RowState = DataRowState.Detached OrElse dr.RowState = DataRowState.Deleted Then _rowCache.Remove(dr)
                Next
            End If
            RefreshFooter()
        End Sub

        Friend ReadOnly Property RowCount As Integer
            Get
                Return If(_dataView Is Nothing, 0, _dataView.Count)
            End Get
        End Property

        Friend Function RowAt(index As Integer) As UltraGridRow
            If _dataView Is Nothing OrElse index < 0 OrElse index >= _dataView.Count Then
                Throw New IndexOutOfRangeException("Row index " & index & " is out of range (" & RowCount & " rows).")
            End If
            Return RowFor(_dataView(index).Row)
        End Function

        Friend Function RowFor(dr As DataRow) As UltraGridRow
            Dim r As UltraGridRow = Nothing
            If Not _rowCache.TryGetValue(dr, r) Then
                r = New UltraGridRow(Me, dr)
                _rowCache(dr) = r
            End If
            Return r
        End Function

        Friend Function IndexOfRow(row As UltraGridRow) As Integer
            If _dataView Is Nothing OrElse row Is Nothing Then Return -1
            For i As Integer = 0 To _dataView.Count - 1
                If _dataView(i).Row Is row.DataRow Then Return i
            Next
            Return -1
        End Function

        Friend Function AddNewRow() As UltraGridRow
            If _dataView Is Nothing Then Throw New InvalidOperationException("The grid has no data source.")
            Dim t As DataTable = _dataView.Table
            Dim dr As DataRow = t.NewRow()
            t.Rows.Add(dr)
            Dim r As UltraGridRow = RowFor(dr)
            RaiseInitializeRow(r, False)
            ActiveRow = r
            RefreshFooter()
            Return r
        End Function

        Friend Sub DeleteRows(list As List(Of UltraGridRow))
            For Each r As UltraGridRow In list
                Selected.Rows.List.Remove(r)
                If r Is _activeRow Then _activeRow = Nothing
                If r.DataRow.RowState <> DataRowState.Deleted AndAlso r.DataRow.RowState <> DataRowState.Detached Then r.DataRow.Delete()
                _rowCache.Remove(r.DataRow)
            Next
            RefreshFooter()
        End Sub

        Friend Sub OnRowValueChanged(row As UltraGridRow)
            RaiseInitializeRow(row, True)
            View.Invalidate()
            RefreshFooter()
        End Sub

        Private Sub RaiseInitializeRow(row As UltraGridRow, re As Boolean)
            If _inInitRow Then Return
            _inInitRow = True
            Try
                RaiseEvent InitializeRow(Me, New InitializeRowEventArgs(row, re))
            Finally
                _inInitRow = False
            End Try
        End Sub

        Friend Shared Function TryNumber(v As Object, ByRef d As Decimal) As Boolean
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return False
            If TypeOf v Is String Then
                Return Decimal.TryParse(CStr(v), Globalization.NumberStyles.Any, Globalization.CultureInfo.CurrentCulture, d)
            End If
            Try
                d = Convert.ToDecimal(v)
                Return True
            Catch
                Return False
            End Try
        End Function
#End Region

#Region "Display"
        Friend Sub ApplyColumns()
            For Each c As UltraGridColumn In Band0.Columns.List
                c.Apply()
            Next
            Dim ov As UltraGridOverride = DisplayLayout.Override
            Dim bov As UltraGridOverride = Band0.Override
            Dim upd As DefaultableBoolean = If(bov.AllowUpdate <> DefaultableBoolean.Default, bov.AllowUpdate, ov.AllowUpdate)
            View.ReadOnly = (upd = DefaultableBoolean.False)
            Dim act As CellClickAction = If(bov.CellClickAction <> CellClickAction.Default, bov.CellClickAction, ov.CellClickAction)
            Try
                View.SelectionMode = If(act = CellClickAction.RowSelect, DataGridViewSelectionMode.FullRowSelect, DataGridViewSelectionMode.RowHeaderSelect)
            Catch
            End Try
            View.RowHeadersVisible = (ov.RowSelectors = DefaultableBoolean.True OrElse bov.RowSelectors = DefaultableBoolean.True)
            If ov.DefaultRowHeight > 0 Then View.RowTemplate.Height = ov.DefaultRowHeight
            Dim h As Appearance = If(IsSet(bov.HeaderAppearance), bov.HeaderAppearance, ov.HeaderAppearance)
            If h.BackColor <> Color.Empty AndAlso h.BackColor <> Color.Transparent Then
                View.EnableHeadersVisualStyles = False
                View.ColumnHeadersDefaultCellStyle.BackColor = h.BackColor
            End If
            If h.ForeColor <> Color.Empty Then View.ColumnHeadersDefaultCellStyle.ForeColor = h.ForeColor
            Dim back As Color = DisplayLayout.Appearance.BackColor
            If back <> Color.Empty AndAlso back <> Color.Transparent Then View.BackgroundColor = back
            View.Invalidate()
        End Sub

        Private Shared Function IsSet(a As Appearance) As Boolean
            Return a IsNot Nothing AndAlso (a.BackColor <> Color.Empty OrElse a.ForeColor <> Color.Empty OrElse a.TextHAlign <> HAlign.Default OrElse a.HasFont)
        End Function

        Friend Sub RefreshCaption()
            Dim b As UltraGridBand = Band0
            Dim text As String = If(b.Header.Caption, b.Key)
            _caption.Text = text
            _caption.Visible = b.HeaderVisible AndAlso Not String.IsNullOrEmpty(text)
            Dim a As Appearance = b.Header.Appearance
            _caption.BackColor = If(a.BackColor <> Color.Empty AndAlso a.BackColor <> Color.Transparent, a.BackColor, SystemColors.Control)
            _caption.ForeColor = If(a.ForeColor <> Color.Empty, a.ForeColor, SystemColors.ControlText)
        End Sub

        ''' <summary>Summaries per column, in the order they were added.</summary>
        Private Function SummaryLines() As Dictionary(Of String, List(Of SummarySettings))
            Dim d As New Dictionary(Of String, List(Of SummarySettings))(StringComparer.OrdinalIgnoreCase)
            For Each s As SummarySettings In Band0.Summaries.List
                If s.SourceColumn Is Nothing OrElse s.Hidden Then Continue For
                If Not d.ContainsKey(s.SourceColumn.Key) Then d(s.SourceColumn.Key) = New List(Of SummarySettings)
                d(s.SourceColumn.Key).Add(s)
            Next
            Return d
        End Function

        Friend Sub RefreshFooter()
            Dim lines As Integer = 0
            For Each l As List(Of SummarySettings) In SummaryLines().Values
                lines = Math.Max(lines, l.Count)
            Next
            _footer.Visible = lines > 0 AndAlso _dataView IsNot Nothing
            _footer.Height = Math.Max(1, lines) * (Font.Height + 6)
            _footer.Invalidate()
        End Sub

        Private Sub Footer_Paint(sender As Object, e As PaintEventArgs)
            Dim ov As UltraGridOverride = DisplayLayout.Override
            Dim bg As Color = FirstColor(Band0.Override.SummaryFooterAppearance.BackColor, ov.SummaryFooterAppearance.BackColor, SystemColors.Control)
            e.Graphics.Clear(bg)
            Dim lh As Integer = Font.Height + 6
            For Each kv As KeyValuePair(Of String, List(Of SummarySettings)) In SummaryLines()
                If Not View.Columns.Contains(kv.Key) Then Continue For
                Dim dc As DataGridViewColumn = View.Columns(kv.Key)
                If Not dc.Visible Then Continue For
                Dim rc As Rectangle = View.GetColumnDisplayRectangle(dc.Index, False)
                If rc.Width <= 0 Then Continue For
                For i As Integer = 0 To kv.Value.Count - 1
                    Dim s As SummarySettings = kv.Value(i)
                    Dim r As New Rectangle(rc.X + View.Left + 2, i * lh + 2, rc.Width - 4, lh - 4)
                    Dim fc As Color = FirstColor(s.Appearance.ForeColor, ov.SummaryValueAppearance.ForeColor, ForeColor)
                    Dim al As HAlign = If(s.Appearance.TextHAlign <> HAlign.Default, s.Appearance.TextHAlign, HAlign.Right)
                    TextRenderer.DrawText(e.Graphics, s.SummaryText, Font, r, fc, ToFlags(al) Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
                    ControlPaint.DrawBorder(e.Graphics, Rectangle.Inflate(r, 1, 1), SystemColors.ControlDark, ButtonBorderStyle.Solid)
                Next
            Next
        End Sub

        Private Shared Function ToFlags(a As HAlign) As TextFormatFlags
            Select Case a
                Case HAlign.Right : Return TextFormatFlags.Right
                Case HAlign.Center : Return TextFormatFlags.HorizontalCenter
                Case Else : Return TextFormatFlags.Left
            End Select
        End Function

        Private Shared Function FirstColor(ParamArray cs() As Color) As Color
            For Each c As Color In cs
                If c <> Color.Empty AndAlso c <> Color.Transparent Then Return c
            Next
            Return cs(cs.Length - 1)
        End Function

        Private Sub View_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs)
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse _dataView Is Nothing OrElse e.RowIndex >= _dataView.Count Then Return
            Dim key As String = View.Columns(e.ColumnIndex).Name
            Dim ov As UltraGridOverride = DisplayLayout.Override
            Dim bov As UltraGridOverride = Band0.Override
            Dim row As UltraGridRow = Nothing
            _rowCache.TryGetValue(_dataView(e.RowIndex).Row, row)
            Dim cell As UltraGridCell = If(row Is Nothing, Nothing, row.Cells.Peek(key))
            Dim col As UltraGridColumn = Nothing
            If Band0.Columns.Exists(key) Then col = Band0.Columns(key)
            Dim alt As Boolean = (e.RowIndex Mod 2 = 1)
            Dim chain As New List(Of Appearance)
            If cell IsNot Nothing Then chain.Add(cell.Appearance)
            If row IsNot Nothing Then chain.Add(row.Appearance)
            If col IsNot Nothing Then chain.Add(col.CellAppearance)
            If alt Then chain.Add(bov.RowAlternateAppearance) : chain.Add(ov.RowAlternateAppearance)
            chain.AddRange({bov.RowAppearance, ov.RowAppearance, bov.CellAppearance, ov.CellAppearance})
            For Each a As Appearance In chain
                If a.TextHAlign <> HAlign.Default Then e.CellStyle.Alignment = Appearance.ToContentAlignment(a.TextHAlign) : Exit For
            Next
            For Each a As Appearance In chain
                If a.BackColor <> Color.Empty AndAlso a.BackColor <> Color.Transparent Then e.CellStyle.BackColor = a.BackColor : Exit For
            Next
            For Each a As Appearance In chain
                If a.ForeColor <> Color.Empty Then e.CellStyle.ForeColor = a.ForeColor : Exit For
            Next
            For Each a As Appearance In chain
                If a.HasFont Then e.CellStyle.Font = a.FontData.ToFont(View.Font) : Exit For
            Next
            Dim sel As Appearance = If(bov.SelectedRowAppearance.BackColor <> Color.Empty, bov.SelectedRowAppearance, ov.SelectedRowAppearance)
            If sel.BackColor <> Color.Empty AndAlso sel.BackColor <> Color.Transparent Then e.CellStyle.SelectionBackColor = sel.BackColor
            If sel.ForeColor <> Color.Empty Then e.CellStyle.SelectionForeColor = sel.ForeColor
        End Sub

        Friend Sub AutoResize()
            Try
                If View.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill Then
                    For Each c As DataGridViewColumn In View.Columns
                        If c.Visible Then c.FillWeight = Math.Max(1, c.GetPreferredWidth(DataGridViewAutoSizeColumnMode.AllCells, True))
                    Next
                Else
                    View.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
                End If
            Catch
            End Try
            _footer.Invalidate()
        End Sub

        ''' <summary>Mirrors the selected rows list on the DataGridView.</summary>
        Friend Sub ShowSelection()
            If _dataView Is Nothing Then Return
            _syncSel = True
            Try
                View.ClearSelection()
                For Each r As UltraGridRow In Selected.Rows.List
                    Dim i As Integer = IndexOfRow(r)
                    If i >= 0 AndAlso i < View.Rows.Count Then View.Rows(i).Selected = True
                Next
            Catch
            Finally
                _syncSel = False
            End Try
        End Sub

        Private Sub View_SelectionChanged(sender As Object, e As EventArgs)
            If _syncSel OrElse _dataView Is Nothing Then Return
            Dim l As List(Of UltraGridRow) = Selected.Rows.List
            l.Clear()
            Dim idx As New List(Of Integer)
            For Each r As DataGridViewRow In View.SelectedRows
                idx.Add(r.Index)
            Next
            idx.Sort()
            For Each i As Integer In idx
                If i < _dataView.Count Then l.Add(RowAt(i))
            Next
            RaiseEvent AfterSelectChange(Me, EventArgs.Empty)
        End Sub

        Private Sub View_CurrentCellChanged(sender As Object, e As EventArgs)
            If _syncSel OrElse _dataView Is Nothing OrElse View.CurrentCell Is Nothing Then Return
            Dim i As Integer = View.CurrentCell.RowIndex
            If i >= 0 AndAlso i < _dataView.Count Then
                _activeRow = RowAt(i)
                RaiseEvent AfterRowActivate(Me, EventArgs.Empty)
            End If
        End Sub

        ''' <summary>The element under a point in the grid's coordinates: its row and cell, if any.</summary>
        Friend Function HitTest(pt As Point) As UIElement
            If Not ClientRectangle.Contains(pt) Then Return Nothing
            Dim h As DataGridView.HitTestInfo = View.HitTest(pt.X - View.Left, pt.Y - View.Top)
            If _dataView Is Nothing OrElse h.RowIndex < 0 OrElse h.RowIndex >= _dataView.Count Then Return New UIElement()
            Dim row As UltraGridRow = RowAt(h.RowIndex)
            If h.ColumnIndex < 0 Then Return New UIElement(row)
            Return New UIElement(row, row.Cells(View.Columns(h.ColumnIndex).Name))
        End Function

        Private Sub View_CellMouseEnter(sender As Object, e As DataGridViewCellEventArgs)
            If _dataView Is Nothing OrElse e.RowIndex < 0 OrElse e.RowIndex >= _dataView.Count Then Return
            Dim row As UltraGridRow = RowAt(e.RowIndex)
            Dim el As UIElement = If(e.ColumnIndex < 0, New UIElement(row), New UIElement(row, row.Cells(View.Columns(e.ColumnIndex).Name)))
            RaiseEvent MouseEnterElement(Me, New UIElementEventArgs(el))
        End Sub

        Private Sub View_CellMouseLeave(sender As Object, e As DataGridViewCellEventArgs)
            If e.RowIndex < 0 Then Return
            RaiseEvent MouseLeaveElement(Me, New UIElementEventArgs(New UIElement()))
        End Sub
#End Region

#Region "Printing"
        Private _pr As PrintJob

        Public Sub Print()
            Print(DisplayLayout, RowPropertyCategories.All)
        End Sub
        Public Sub Print(layout As UltraGridLayout)
            Print(layout, RowPropertyCategories.All)
        End Sub
        ''' <summary>Raises InitializePrint, then prints the rows through PrintDocument.Print().</summary>
        Public Sub Print(layout As UltraGridLayout, categories As RowPropertyCategories)
            Dim doc As PrintDocument = NewDocument()
            ' The layout and categories arguments are ignored here. Handlers get a new, empty
            ' UltraGridLayout as the print layout, while in Infragistics the print layout they
            ' receive is a copy of the layout passed in.
            Dim e As New CancelablePrintEventArgs(doc, New UltraGridLayout(), New LogicalPageLayoutInfo())
            RaiseEvent InitializePrint(Me, e)
            If e.Cancel Then Return
            _pr = New PrintJob(Me, e)
            doc.Print()
        End Sub

        Public Sub PrintPreview()
            PrintPreview(DisplayLayout, RowPropertyCategories.All)
        End Sub
        Public Sub PrintPreview(layout As UltraGridLayout)
            PrintPreview(layout, RowPropertyCategories.All)
        End Sub
        ''' <summary>Raises InitializePrintPreview, then shows the pages in a PrintPreviewDialog.</summary>
        Public Sub PrintPreview(layout As UltraGridLayout, categories As RowPropertyCategories)
            Dim doc As PrintDocument = NewDocument()
            ' As in Print, the layout and categories arguments are ignored, and the event carries
            ' a new, empty layout rather than a copy of the layout passed in.
            Dim e As New CancelablePrintPreviewEventArgs(doc, New UltraGridLayout(), New LogicalPageLayoutInfo())
            RaiseEvent InitializePrintPreview(Me, e)
            If e.Cancel Then Return
            _pr = New PrintJob(Me, e)
            Using dlg As New PrintPreviewDialog()
                dlg.Document = doc
                Dim s As PrintPreviewSettings = e.PrintPreviewSettings
                If s.DialogWidth > 0 AndAlso s.DialogHeight > 0 Then
                    dlg.StartPosition = FormStartPosition.Manual
                    dlg.Bounds = New Rectangle(s.DialogLeft, s.DialogTop, s.DialogWidth, s.DialogHeight)
                End If
                If s.Zoom > 0 Then dlg.PrintPreviewControl.Zoom = s.Zoom
                If Not String.IsNullOrEmpty(s.DialogCaption) Then dlg.Text = s.DialogCaption
                dlg.ShowDialog(FindForm())
            End Using
        End Sub

        Private Function NewDocument() As PrintDocument
            Dim doc As New PrintDocument()
            AddHandler doc.BeginPrint, Sub(s, a) _pr?.Begin()
            AddHandler doc.PrintPage, Sub(s, a) _pr?.PrintPage(a, DirectCast(s, PrintDocument).PrintController.IsPreview)
            Return doc
        End Function

        ''' <summary>Draws page header, column headers, rows, totals and page footer, page by page.</summary>
        Private Class PrintJob
            Private ReadOnly _g As UltraGrid
            Private ReadOnly _e As CancelablePrintEventArgs
            Private _next As Integer
            Private _page As Integer
            Sub New(g As UltraGrid, e As CancelablePrintEventArgs)
                _g = g
                _e = e
            End Sub
            Sub Begin()
                _next = 0
                _page = 0
            End Sub
            Private Function VisibleCols() As List(Of DataGridViewColumn)
                Dim l As New List(Of DataGridViewColumn)
                For Each c As DataGridViewColumn In _g.View.Columns
                    If c.Visible Then l.Add(c)
                Next
                l.Sort(Function(a, b) a.DisplayIndex.CompareTo(b.DisplayIndex))
                Return l
            End Function
            Private Shared Function Fmt(a As HAlign, fallback As StringAlignment) As StringFormat
                Dim sf As New StringFormat With {.LineAlignment = StringAlignment.Center, .Trimming = StringTrimming.EllipsisCharacter, .FormatFlags = StringFormatFlags.NoWrap}
                sf.Alignment = If(a = HAlign.Right, StringAlignment.Far, If(a = HAlign.Center, StringAlignment.Center, If(a = HAlign.Left, StringAlignment.Near, fallback)))
                Return sf
            End Function
            Sub PrintPage(a As PrintPageEventArgs, vista As Boolean)
                _page += 1
                Dim g As Graphics = a.Graphics
                ' Mono's printer graphics (in points) place text in points whatever the PageUnit, while lines
                ' follow it: on paper the page is drawn in points scaled to hundredths of an inch, which text
                ' follows too. Heights are taken at 100 dpi, in hundredths either way.
                If Not vista Then
                    g.PageUnit = GraphicsUnit.Point
                    g.ScaleTransform(0.72F, 0.72F)
                End If
                Dim info As LogicalPageLayoutInfo = _e.DefaultLogicalPageLayoutInfo
                Dim m As Rectangle = a.MarginBounds
                Dim baseFont As Font = _g.View.Font
                Dim y As Single = m.Top
                ' Page header
                If Not String.IsNullOrEmpty(info.PageHeader) Then
                    Using f As Font = If(info.PageHeaderAppearance.FontData.ToFont(baseFont), New Font(baseFont, FontStyle.Bold))
                        Dim h As Single = Math.Max(info.PageHeaderHeight, f.GetHeight(100) + 4)
                        g.DrawString(info.PageHeader.Replace("<#>", _page.ToString()), f, Brushes.Black, New RectangleF(m.Left, y, m.Width, h), Fmt(info.PageHeaderAppearance.TextHAlign, StringAlignment.Center))
                        y += h + 4
                    End Using
                End If
                Dim footH As Single = 0
                If Not String.IsNullOrEmpty(info.PageFooter) Then footH = Math.Max(info.PageFooterHeight, baseFont.GetHeight(100) + 4)
                ' Columns shrunk to the page width when they would not fit
                Dim cols As List(Of DataGridViewColumn) = VisibleCols()
                Dim total As Single = cols.Sum(Function(c) CSng(c.Width))
                Dim scale As Single = Math.Min(1.0F, m.Width / Math.Max(1.0F, total))
                ' Fitting the page width shrinks the text with the columns, as FitWidthToPages does.
                If scale < 1.0F Then baseFont = New Font(baseFont.FontFamily, baseFont.SizeInPoints * scale, baseFont.Style, GraphicsUnit.Point)
                Dim rowH As Single = baseFont.GetHeight(100) + 6
                Dim pl As UltraGridLayout = _e.PrintLayout
                Dim hdr As Appearance = pl.Bands(0).Header.Appearance
                ' Band caption
                Dim band As UltraGridBand = _g.Band0
                If band.HeaderVisible AndAlso Not String.IsNullOrEmpty(_g._caption.Text) Then
                    Dim r As New RectangleF(m.Left, y, Math.Min(m.Width, total * scale), rowH)
                    If hdr.BackColor <> Color.Empty AndAlso hdr.BackColor <> Color.Transparent Then
                        Using b As New SolidBrush(hdr.BackColor) : g.FillRectangle(b, r) : End Using
                    End If
                    Using b As New SolidBrush(If(hdr.ForeColor <> Color.Empty, hdr.ForeColor, Color.Black))
                        g.DrawString(_g._caption.Text, New Font(baseFont, FontStyle.Bold), b, r, Fmt(HAlign.Center, StringAlignment.Center))
                    End Using
                    y += rowH
                End If
                ' Column headers
                Dim x As Single = m.Left
                For Each c As DataGridViewColumn In cols
                    Dim r As New RectangleF(x, y, c.Width * scale, rowH)
                    If hdr.BackColor <> Color.Empty AndAlso hdr.BackColor <> Color.Transparent Then
                        Using b As New SolidBrush(hdr.BackColor) : g.FillRectangle(b, r) : End Using
                    Else
                        g.FillRectangle(Brushes.Gainsboro, r)
                    End If
                    g.DrawRectangle(Pens.Gray, r.X, r.Y, r.Width, r.Height)
                    Using b As New SolidBrush(If(hdr.ForeColor <> Color.Empty, hdr.ForeColor, Color.Black))
                        g.DrawString(c.HeaderText, baseFont, b, r, Fmt(HAlign.Center, StringAlignment.Center))
                    End Using
                    x += c.Width * scale
                Next
                y += rowH
                ' Rows
                Dim bottom As Single = m.Bottom - footH
                Dim rowBack As Color = pl.Override.RowAppearance.BackColor
                Dim altBack As Color = pl.Override.RowAlternateAppearance.BackColor
                Dim cellBack As Color = pl.Bands(0).Override.CellAppearance.BackColor
                While _next < _g.RowCount AndAlso y + rowH <= bottom
                    Dim row As UltraGridRow = _g.RowAt(_next)
                    Dim back As Color = If(_next Mod 2 = 1 AndAlso altBack <> Color.Empty, altBack, If(rowBack <> Color.Empty, rowBack, cellBack))
                    If row.Appearance.BackColor <> Color.Empty Then back = row.Appearance.BackColor
                    x = m.Left
                    For Each c As DataGridViewColumn In cols
                        Dim r As New RectangleF(x, y, c.Width * scale, rowH)
                        If back <> Color.Empty AndAlso back <> Color.Transparent Then
                            Using b As New SolidBrush(back) : g.FillRectangle(b, r) : End Using
                        End If
                        g.DrawRectangle(Pens.LightGray, r.X, r.Y, r.Width, r.Height)
                        Dim cell As UltraGridCell = row.Cells(c.Name)
                        Dim al As HAlign = If(cell.Appearance.TextHAlign <> HAlign.Default, cell.Appearance.TextHAlign, cell.Column.CellAppearance.TextHAlign)
                        g.DrawString(cell.Text, baseFont, Brushes.Black, RectangleF.Inflate(r, -2, 0), Fmt(al, StringAlignment.Near))
                        x += c.Width * scale
                    Next
                    y += rowH
                    _next += 1
                End While
                ' Totals after the last row
                Dim done As Boolean = _next >= _g.RowCount
                If done Then
                    Dim lines As Dictionary(Of String, List(Of SummarySettings)) = _g.SummaryLines()
                    Dim n As Integer = If(lines.Count = 0, 0, lines.Values.Max(Function(l) l.Count))
                    If y + n * rowH > bottom AndAlso n > 0 AndAlso _g.RowCount > 0 Then
                        done = False ' totals go on the next page
                    Else
                        For i As Integer = 0 To n - 1
                            x = m.Left
                            For Each c As DataGridViewColumn In cols
                                Dim r As New RectangleF(x, y, c.Width * scale, rowH)
                                If lines.ContainsKey(c.Name) AndAlso i < lines(c.Name).Count Then
                                    Dim s As SummarySettings = lines(c.Name)(i)
                                    g.DrawRectangle(Pens.Gray, r.X, r.Y, r.Width, r.Height)
                                    g.DrawString(s.SummaryText, New Font(baseFont, FontStyle.Bold), Brushes.Black, RectangleF.Inflate(r, -2, 0), Fmt(If(s.Appearance.TextHAlign <> HAlign.Default, s.Appearance.TextHAlign, HAlign.Right), StringAlignment.Far))
                                End If
                                x += c.Width * scale
                            Next
                            y += rowH
                        Next
                        _next = Integer.MaxValue
                    End If
                End If
                ' Page footer
                If footH > 0 Then
                    Dim f As Font = If(info.PageFooterAppearance.FontData.ToFont(baseFont), baseFont)
                    g.DrawString(info.PageFooter.Replace("<#>", _page.ToString()), f, Brushes.Black, New RectangleF(m.Left, m.Bottom - footH, m.Width, footH), Fmt(info.PageFooterAppearance.TextHAlign, StringAlignment.Near))
                End If
                a.HasMorePages = Not done
                If done Then _next = 0 : _page = 0
            End Sub
        End Class
#End Region
    End Class
End Namespace
