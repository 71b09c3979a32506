' Stand-in for Infragistics.Win.UltraWinGrid (can't be had here): UltraGrid as a control wrapping a
' DataGridView bound to a DataTable/DataView (band 0 only), with the band caption above it, a footer
' of summary totals below it, the row/cell object model over the DataView, InitializeRow, hit testing,
' and Print/PrintPreview through a System.Drawing.Printing.PrintDocument.
Imports System.ComponentModel
Imports System.Data
Imports System.Drawing.Printing
Imports Infragistics.Win

Namespace Infragistics.Win.UltraWinGrid

#Region "Enums"
    Public Enum AllowColSizing
        [Default] = 0
        None
        Free
        Synchronized
    End Enum
    Public Enum AllowRowSummaries
        [Default] = 0
        [False]
        [True]
        BasedOnDataType
    End Enum
    Public Enum AutoFitStyle
        None = 0
        ResizeAllColumns
        ExtendLastColumn
    End Enum
    Public Enum CellClickAction
        [Default] = 0
        Edit
        RowSelect
        CellSelect
        EditAndSelectText
    End Enum
    Public Enum ClippingOverride
        [Default] = 0
        No
        Yes
    End Enum
    Public Enum ColumnSizingArea
        [Default] = 0
        HeadersOnly
        CellsOnly
        EntireColumn
    End Enum
    Public Enum HeaderClickAction
        [Default] = 0
        [Select]
        SortSingle
        SortMulti
    End Enum
    Public Enum PerformAutoSizeType
        None = 0
        VisibleRows
        AllRowsInBand
    End Enum
    Public Enum RowLayoutStyle
        None = 0
        ColumnLayout
        GroupLayout
    End Enum
    <Flags> Public Enum RowPropertyCategories
        None = 0
        Appearance = 1
        Hidden = 2
        Height = 4
        All = 7
    End Enum
    Public Enum ScrollBounds
        ScrollToLastItem = 0
        ScrollToFill
    End Enum
    Public Enum ScrollStyle
        [Default] = 0
        Deferred
        Immediate
    End Enum
    Public Enum SummaryType
        Average = 0
        Count
        Formula
        Maximum
        Minimum
        Sum
        Custom
        Dummy
    End Enum
    Public Enum UpdateMode
        OnRowChange = 0
        OnCellChange
        OnUpdate
        OnRowChangeOrLostFocus
        OnCellChangeOrLostFocus
    End Enum
#End Region

#Region "Layout objects"
    Public Class UltraGridOverride
        Public Property ActiveAppearancesEnabled As DefaultableBoolean
        Public Property ActiveCellAppearance As New Appearance()
        Public Property ActiveRowAppearance As New Appearance()
        Public Property AllowAddNew As Object
        Public Property AllowColSizing As AllowColSizing
        Public Property AllowDelete As DefaultableBoolean
        Public Property AllowRowSummaries As AllowRowSummaries
        Public Property AllowUpdate As DefaultableBoolean
        Public Property BorderStyleCell As UIElementBorderStyle
        Public Property BorderStyleRow As UIElementBorderStyle
        Public Property BorderStyleHeader As UIElementBorderStyle
        Public Property CardAreaAppearance As New Appearance()
        Public Property CellAppearance As New Appearance()
        Public Property CellClickAction As CellClickAction
        Public Property CellPadding As Integer
        Public Property ColumnSizingArea As ColumnSizingArea
        Public Property DefaultRowHeight As Integer
        Public Property HeaderAppearance As New Appearance()
        Public Property HeaderClickAction As HeaderClickAction
        Public Property RowAlternateAppearance As New Appearance()
        Public Property RowAppearance As New Appearance()
        Public Property RowSelectorAppearance As New Appearance()
        Public Property RowSelectors As DefaultableBoolean
        Public Property SelectedRowAppearance As New Appearance()
        Public Property SelectedCellAppearance As New Appearance()
        Public Property SummaryFooterAppearance As New Appearance()
        Public Property SummaryFooterCaptionAppearance As New Appearance()
        Public Property SummaryFooterCaptionVisible As DefaultableBoolean
        Public Property SummaryValueAppearance As New Appearance()
        Public Property GroupByRowAppearance As New Appearance()
    End Class

    Public Class AddNewBox
        Public Property Appearance As New Appearance()
        Public Property ButtonAppearance As New Appearance()
        Public Property ButtonConnectorColor As Color
        Public Property Hidden As Boolean = True
        Public Property Tag As Object
    End Class
    Public Class EmptyRowSettings
        Public Property CellAppearance As New Appearance()
        Public Property ShowEmptyRows As Boolean
    End Class
    Public Class GroupByBox
        Public Property Appearance As New Appearance()
        Public Property Hidden As Boolean = True
        Public Property Prompt As String
    End Class

    Public Class HeaderBase
        Friend Owner As Object
        Private _caption As String
        Public Property Appearance As New Appearance()
        Public Overridable Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = value
                Changed()
            End Set
        End Property
        Protected Overridable Sub Changed()
        End Sub
        Public Property VisiblePosition As Integer
        Public Property Fixed As Boolean
    End Class
    Public Class BandHeader
        Inherits HeaderBase
        Protected Overrides Sub Changed()
            Dim b As UltraGridBand = TryCast(Owner, UltraGridBand)
            If b IsNot Nothing AndAlso b.Grid IsNot Nothing Then b.Grid.RefreshCaption()
        End Sub
    End Class
    Public Class ColumnHeader
        Inherits HeaderBase
        Public Overrides Property Caption As String
            Get
                Dim c As String = MyBase.Caption
                If c Is Nothing Then Return DirectCast(Owner, UltraGridColumn).Key
                Return c
            End Get
            Set(value As String)
                MyBase.Caption = value
            End Set
        End Property
        Protected Overrides Sub Changed()
            DirectCast(Owner, UltraGridColumn).Apply()
        End Sub
    End Class

    Public Class UltraGridColumn
        Friend Band As UltraGridBand
        Private _width As Integer = -1
        Private _hidden As Boolean
        Private _format As String
        Public Sub New(key As String)
            Me.Key = key
            Header = New ColumnHeader With {.Owner = Me}
        End Sub
        Public ReadOnly Property Key As String
        Public ReadOnly Property Header As ColumnHeader
        Public Property CellAppearance As New Appearance()
        Public Property AllowRowSummaries As AllowRowSummaries
        Public Property DataType As Type = GetType(String)
        Public Property Index As Integer
        Public Property Tag As Object
        Public Property Nullable As Object
        Public Property CellActivation As Object
        Public Property Width As Integer
            Get
                Dim dc As DataGridViewColumn = GridColumn()
                If dc IsNot Nothing Then Return dc.Width
                Return Math.Max(_width, 0)
            End Get
            Set(value As Integer)
                _width = value : Apply()
            End Set
        End Property
        Public Property Hidden As Boolean
            Get
                Return _hidden
            End Get
            Set(value As Boolean)
                _hidden = value : Apply()
            End Set
        End Property
        Public Property Format As String
            Get
                Return _format
            End Get
            Set(value As String)
                _format = value : Apply()
            End Set
        End Property
        Friend Function GridColumn() As DataGridViewColumn
            If Band Is Nothing OrElse Band.Grid Is Nothing Then Return Nothing
            Dim dgv As DataGridView = Band.Grid.View
            If dgv.Columns.Contains(Key) Then Return dgv.Columns(Key)
            Return Nothing
        End Function
        ''' <summary>Pushes width, visibility, caption and format to the DataGridView column.</summary>
        Friend Sub Apply()
            Dim dc As DataGridViewColumn = GridColumn()
            If dc Is Nothing Then Return
            dc.Visible = Not _hidden
            dc.HeaderText = Header.Caption
            dc.DefaultCellStyle.Format = _format
            If _width >= 0 Then
                If dc.InheritedAutoSizeMode = DataGridViewAutoSizeColumnMode.Fill Then
                    dc.FillWeight = Math.Max(1, _width)
                Else
                    dc.Width = Math.Max(5, _width)
                End If
            End If
            Band.Grid.RefreshFooter()
        End Sub
        Friend Function FormatValue(v As Object) As String
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return ""
            If Not String.IsNullOrEmpty(_format) AndAlso TypeOf v Is IFormattable Then
                Return DirectCast(v, IFormattable).ToString(_format, Nothing)
            End If
            Return v.ToString()
        End Function
    End Class

    Public Class ColumnEnumerator
        Implements IEnumerator
        Private ReadOnly _list As List(Of UltraGridColumn)
        Private _i As Integer = -1
        Friend Sub New(list As List(Of UltraGridColumn))
            _list = New List(Of UltraGridColumn)(list)
        End Sub
        Public ReadOnly Property Current As UltraGridColumn
            Get
                Return _list(_i)
            End Get
        End Property
        Private ReadOnly Property CurrentObj As Object Implements IEnumerator.Current
            Get
                Return _list(_i)
            End Get
        End Property
        Public Function MoveNext() As Boolean Implements IEnumerator.MoveNext
            _i += 1
            Return _i < _list.Count
        End Function
        Public Sub Reset() Implements IEnumerator.Reset
            _i = -1
        End Sub
    End Class

    Public Class ColumnsCollection
        Implements IEnumerable
        Friend ReadOnly List As New List(Of UltraGridColumn)
        Friend Band As UltraGridBand
        Default Public ReadOnly Property Item(key As Object) As UltraGridColumn
            Get
                If TypeOf key Is String Then
                    For Each c As UltraGridColumn In List
                        If String.Equals(c.Key, CStr(key), StringComparison.OrdinalIgnoreCase) Then Return c
                    Next
                    Throw New ArgumentException("Key not found: " & CStr(key), "key")
                End If
                Return List(CInt(key))
            End Get
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property
        Public Function Exists(key As String) As Boolean
            For Each c As UltraGridColumn In List
                If String.Equals(c.Key, key, StringComparison.OrdinalIgnoreCase) Then Return True
            Next
            Return False
        End Function
        Public Function IndexOf(key As String) As Integer
            For i As Integer = 0 To List.Count - 1
                If String.Equals(List(i).Key, key, StringComparison.OrdinalIgnoreCase) Then Return i
            Next
            Return -1
        End Function
        Public Function GetEnumerator() As ColumnEnumerator
            Return New ColumnEnumerator(List)
        End Function
        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class SummarySettings
        Public Sub New(type As SummaryType, column As UltraGridColumn)
            SummaryType = type
            SourceColumn = column
        End Sub
        Public Property SummaryType As SummaryType
        Public Property SourceColumn As UltraGridColumn
        Public Property DisplayFormat As String = "{0}"
        Public Property Appearance As New Appearance()
        Public Property Key As String
        Public Property Formula As String
        Public Property Hidden As Boolean
        ''' <summary>The computed total (Sum: Decimal, Count: Integer; Nothing for Formula/Dummy).</summary>
        Public ReadOnly Property Value As Object
            Get
                Dim g As UltraGrid = If(SourceColumn?.Band?.Grid, Nothing)
                If g Is Nothing Then Return Nothing
                ' Formula and Custom summaries give Nothing in this stub, while UltraGrid computes
                ' them, the first through a calculation manager and the second through a custom
                ' summary calculator.
                Select Case SummaryType
                    Case SummaryType.Count
                        Return g.Rows.Count
                    Case SummaryType.Sum, SummaryType.Average, SummaryType.Maximum, SummaryType.Minimum
                        Dim vals As New List(Of Decimal)
                        For Each r As UltraGridRow In g.Rows
                            Dim d As Decimal
                            If UltraGrid.TryNumber(r.Cells(SourceColumn.Key).Value, d) Then vals.Add(d)
                        Next
                        If SummaryType = SummaryType.Sum Then Return vals.Sum()
                        If vals.Count = 0 Then Return Nothing
                        If SummaryType = SummaryType.Average Then Return vals.Average()
                        If SummaryType = SummaryType.Maximum Then Return vals.Max()
                        Return vals.Min()
                End Select
                Return Nothing
            End Get
        End Property
        ''' <summary>The footer text: DisplayFormat applied to the value.</summary>
        Public ReadOnly Property SummaryText As String
            Get
                Dim fmt As String = If(DisplayFormat, "{0}")
                Try
                    Return String.Format(fmt, Value)
                Catch
                    Return fmt
                End Try
            End Get
        End Property
    End Class

    Public Class SummarySettingsCollection
        Implements IEnumerable
        Friend ReadOnly List As New List(Of SummarySettings)
        Friend Band As UltraGridBand
        Public Function Add(type As SummaryType, column As UltraGridColumn) As SummarySettings
            Dim s As New SummarySettings(type, column)
            List.Add(s)
            Band.Grid?.RefreshFooter()
            Return s
        End Function
        Public Function Add(key As String, type As SummaryType, column As UltraGridColumn) As SummarySettings
            Dim s As SummarySettings = Add(type, column)
            s.Key = key
            Return s
        End Function
        Public Sub Clear()
            List.Clear()
            Band.Grid?.RefreshFooter()
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(index As Object) As SummarySettings
            Get
                If TypeOf index Is String Then Return List.First(Function(s) s.Key = CStr(index))
                Return List(CInt(index))
            End Get
        End Property
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return List.GetEnumerator()
        End Function
    End Class

    Public Class UltraGridBand
        Friend Grid As UltraGrid
        Private _headerVisible As Boolean
        Public Sub New(key As String, parentIndex As Integer)
            Me.Key = key
            Header = New BandHeader With {.Owner = Me}
            Columns = New ColumnsCollection With {.Band = Me}
            Summaries = New SummarySettingsCollection With {.Band = Me}
        End Sub
        Public Property Key As String
        Public ReadOnly Property Index As Integer = 0
        Public ReadOnly Property Header As BandHeader
        Public ReadOnly Property Columns As ColumnsCollection
        Public ReadOnly Property Summaries As SummarySettingsCollection
        Public Property Override As New UltraGridOverride()
        Public Property RowLayoutStyle As RowLayoutStyle
        Public Property SummaryFooterCaption As String
        Public Property CardView As Boolean
        Public Property Hidden As Boolean
        Public Property HeaderVisible As Boolean
            Get
                Return _headerVisible
            End Get
            Set(value As Boolean)
                _headerVisible = value
                Grid?.RefreshCaption()
            End Set
        End Property
        Public Property ColHeadersVisible As Boolean
            Get
                Return Grid Is Nothing OrElse Grid.View.ColumnHeadersVisible
            End Get
            Set(value As Boolean)
                If Grid IsNot Nothing Then Grid.View.ColumnHeadersVisible = value
            End Set
        End Property
        ''' <summary>
        ''' What binding a differently shaped source (or none) does: the band's layout is thrown away,
        ''' but for its header (caption, look, shown), which stays with the band.
        ''' </summary>
        Friend Sub ResetLayout()
            Columns.List.Clear()
            Summaries.List.Clear()
            Override = New UltraGridOverride()
            SummaryFooterCaption = Nothing
            If Grid IsNot Nothing Then Grid.View.ColumnHeadersVisible = True
        End Sub
        ''' <summary>Adds a row to the bound table and makes it the active row.</summary>
        Public Function AddNew() As UltraGridRow
            If Grid Is Nothing Then Return Nothing
            Return Grid.AddNewRow()
        End Function
    End Class

    Public Class BandsCollection
        Implements IEnumerable
        Friend Layout As UltraGridLayout
        Friend ReadOnly List As New List(Of UltraGridBand)
        Default Public ReadOnly Property Item(index As Object) As UltraGridBand
            Get
                ' Any index gives band 0 here, and the band is created on first use, so Count is
                ' never below 1; in UltraGrid, Bands holds one band per level of the bound data
                ' and is indexed by position or key.
                If List.Count = 0 Then Add(New UltraGridBand("", -1))
                Return List(0)
            End Get
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Return Math.Max(1, List.Count)
            End Get
        End Property
        Public Sub Add(band As UltraGridBand)
            ' A second band is dropped without an error, so child bands never appear in this stub,
            ' unlike UltraGrid, which adds a band for each child relation.
            If List.Count > 0 Then Return ' band 0 only
            band.Grid = Layout.Grid
            List.Add(band)
        End Sub
        Public Sub Clear()
            List.Clear()
        End Sub
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return List.GetEnumerator()
        End Function
    End Class

    Public Class UltraGridLayout
        Friend Grid As UltraGrid
        Public Sub New()
            Bands = New BandsCollection With {.Layout = Me}
        End Sub
        Public ReadOnly Property Bands As BandsCollection
        Public ReadOnly Property BandsSerializer As BandsCollection
            Get
                Return Bands
            End Get
        End Property
        Public Property Override As New UltraGridOverride()
        Public Property Appearance As New Appearance()
        Public Property CaptionAppearance As New Appearance()
        Public ReadOnly Property AddNewBox As New AddNewBox()
        Public ReadOnly Property EmptyRowSettings As New EmptyRowSettings()
        Public ReadOnly Property GroupByBox As New GroupByBox()
        Public Property AutoFitStyle As AutoFitStyle
            Get
                Return _autoFit
            End Get
            Set(value As AutoFitStyle)
                _autoFit = value
                If Grid IsNot Nothing Then Grid.View.AutoSizeColumnsMode = If(value = AutoFitStyle.ResizeAllColumns, DataGridViewAutoSizeColumnsMode.Fill, DataGridViewAutoSizeColumnsMode.None)
            End Set
        End Property
        Private _autoFit As AutoFitStyle
        Public Property DefaultSelectedBackColor As Color
        Public Property DefaultSelectedForeColor As Color
        Public Property MaxColScrollRegions As Integer
        Public Property MaxRowScrollRegions As Integer
        Public Property ScrollBounds As ScrollBounds
        Public Property ScrollStyle As ScrollStyle
        Public Property AllowAutoScrollOnMouseActivation As Boolean
        Public Property AllowCancelAsyncExport As Boolean
        Public Property BorderStyle As UIElementBorderStyle
        Public Property RowConnectorColor As Color
        Public Property SelectionOverlayBorderColor As Color
        Public Property SelectionOverlayColor As Color
        Public Property InterBandSpacing As Integer
        Public Property ViewStyle As Object
        Public Property ViewStyleBand As Object
        Public Property TabNavigation As Object
        Public Property ActiveRow As UltraGridRow
            Get
                Return Grid?.ActiveRow
            End Get
            Set(value As UltraGridRow)
                If Grid IsNot Nothing Then Grid.ActiveRow = value
            End Set
        End Property
        ''' <summary>The grid's main element; ElementFromPoint hit-tests rows and cells.</summary>
        Public ReadOnly Property UIElement As UIElement
            Get
                Dim e As New UIElement()
                If Grid IsNot Nothing Then e.Resolver = AddressOf Grid.HitTest
                Return e
            End Get
        End Property
        ''' <summary>
        ''' Both overloads ignore all their arguments and resize the same way, unlike UltraGrid,
        ''' which uses sizeHiddenColumns, autoSizeType and includeHeader to decide which columns and
        ''' rows are measured.
        ''' </summary>
        Public Sub PerformAutoResizeColumns(sizeHiddenColumns As Boolean, autoSizeType As PerformAutoSizeType)
            Grid?.AutoResize()
        End Sub
        Public Sub PerformAutoResizeColumns(sizeHiddenColumns As Boolean, autoSizeType As PerformAutoSizeType, includeHeader As Boolean)
            Grid?.AutoResize()
        End Sub
    End Class

    Public Class UltraGridLayoutsCollection
        Friend Grid As UltraGrid
        ''' <summary>
        ''' Clear does nothing and Count is always 0 in this stub, whereas UltraGrid keeps named
        ''' layouts in this collection.
        ''' </summary>
        Public Sub Clear()
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return 0
            End Get
        End Property
    End Class
#End Region

#Region "Rows and cells"
    Public Class UltraGridCell
        Friend ReadOnly RowObj As UltraGridRow
        Friend ReadOnly ColumnObj As UltraGridColumn
        Friend Sub New(row As UltraGridRow, column As UltraGridColumn)
            RowObj = row
            ColumnObj = column
        End Sub
        Public ReadOnly Property Row As UltraGridRow
            Get
                Return RowObj
            End Get
        End Property
        Public ReadOnly Property Column As UltraGridColumn
            Get
                Return ColumnObj
            End Get
        End Property
        Public Property Appearance As New Appearance()
        Public Property Tag As Object
        Public Property Value As Object
            Get
                Return RowObj.DataRow(ColumnObj.Key)
            End Get
            Set(value As Object)
                RowObj.SetValue(ColumnObj.Key, value)
            End Set
        End Property
        ''' <summary>The value as the grid shows it (column Format applied; "" for null).</summary>
        Public ReadOnly Property Text As String
            Get
                Return ColumnObj.FormatValue(Value)
            End Get
        End Property
        Public Property Selected As Boolean
        Public Sub Activate()
            RowObj.Grid.ActiveRow = RowObj
        End Sub
    End Class

    Public Class CellsCollection
        Implements IEnumerable
        Private ReadOnly _row As UltraGridRow
        Private ReadOnly _cells As New Dictionary(Of String, UltraGridCell)(StringComparer.OrdinalIgnoreCase)
        Friend Sub New(row As UltraGridRow)
            _row = row
        End Sub
        Default Public ReadOnly Property Item(key As Object) As UltraGridCell
            Get
                Dim col As UltraGridColumn = _row.Grid.Band0.Columns(key)
                Dim c As UltraGridCell = Nothing
                If Not _cells.TryGetValue(col.Key, c) Then
                    c = New UltraGridCell(_row, col)
                    _cells(col.Key) = c
                End If
                Return c
            End Get
        End Property
        Friend Function Peek(key As String) As UltraGridCell
            Dim c As UltraGridCell = Nothing
            _cells.TryGetValue(key, c)
            Return c
        End Function
        Public ReadOnly Property Count As Integer
            Get
                Return _row.Grid.Band0.Columns.Count
            End Get
        End Property
        Public Function Exists(key As String) As Boolean
            Return _row.Grid.Band0.Columns.Exists(key)
        End Function
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Dim l As New List(Of UltraGridCell)
            For i As Integer = 0 To Count - 1
                l.Add(Item(i))
            Next
            Return l.GetEnumerator()
        End Function
    End Class

    Public Class UltraGridRow
        Friend ReadOnly Grid As UltraGrid
        Friend ReadOnly DataRow As DataRow
        Friend Sub New(grid As UltraGrid, row As DataRow)
            Me.Grid = grid
            DataRow = row
            Cells = New CellsCollection(Me)
        End Sub
        Public ReadOnly Property Cells As CellsCollection
        Public Property Appearance As New Appearance()
        Public Property Tag As Object
        Public Property Hidden As Boolean
        Public ReadOnly Property Band As UltraGridBand
            Get
                Return Grid.Band0
            End Get
        End Property
        Public ReadOnly Property ListObject As Object
            Get
                Return DataRow
            End Get
        End Property
        Public ReadOnly Property Index As Integer
            Get
                Return Grid.IndexOfRow(Me)
            End Get
        End Property
        ''' <summary>
        ''' IsAddRow, IsFilterRow and IsGroupByRow are fixed at False and IsDataRow at True, because
        ''' every row here wraps a DataRow of band 0; in UltraGrid these report the template
        ''' add-row, the filter row and group-by rows.
        ''' </summary>
        Public ReadOnly Property IsAddRow As Boolean
            Get
                Return False
            End Get
        End Property
        Public ReadOnly Property IsFilterRow As Boolean
            Get
                Return False
            End Get
        End Property
        Public ReadOnly Property IsGroupByRow As Boolean
            Get
                Return False
            End Get
        End Property
        Public ReadOnly Property IsDataRow As Boolean
            Get
                Return True
            End Get
        End Property
        Public Property Selected As Boolean
            Get
                Return Grid.Selected.Rows.Contains(Me)
            End Get
            Set(value As Boolean)
                If value Then Grid.Selected.Rows.Add(Me) Else Grid.Selected.Rows.Remove(Me)
            End Set
        End Property
        Public Sub Activate()
            Grid.ActiveRow = Me
        End Sub
        Public Function Delete() As Boolean
            Return Delete(True)
        End Function
        ''' <summary>
        ''' displayPrompt is ignored and True is always returned, so no confirmation appears;
        ''' UltraGrid can ask the user before deleting and returns False when the delete does not
        ''' happen.
        ''' </summary>
        Public Function Delete(displayPrompt As Boolean) As Boolean
            Grid.DeleteRows(New List(Of UltraGridRow) From {Me})
            Return True
        End Function
        Public Sub Refresh()
            Grid.View.Invalidate()
        End Sub
        Public Function GetCellValue(column As UltraGridColumn) As Object
            Return DataRow(column.Key)
        End Function
        Public Function GetCellText(column As UltraGridColumn) As String
            Return column.FormatValue(DataRow(column.Key))
        End Function
        Friend Sub SetValue(key As String, value As Object)
            If value Is Nothing Then value = DBNull.Value
            Dim dc As DataColumn = DataRow.Table.Columns(key)
            If TypeOf value Is String AndAlso CStr(value) = "" AndAlso dc IsNot Nothing AndAlso dc.DataType IsNot GetType(String) Then value = DBNull.Value
            DataRow(key) = value
            Grid.OnRowValueChanged(Me)
        End Sub
    End Class

    Public Class RowsCollection
        Implements IEnumerable
        Private ReadOnly _grid As UltraGrid
        Friend Sub New(grid As UltraGrid)
            _grid = grid
        End Sub
        Default Public ReadOnly Property Item(index As Object) As UltraGridRow
            Get
                Return _grid.RowAt(CInt(index))
            End Get
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Return _grid.RowCount
            End Get
        End Property
        ''' <summary>Every row, as an UltraGridRow array.</summary>
        Public ReadOnly Property All As Object()
            Get
                Dim a(Count - 1) As UltraGridRow
                For i As Integer = 0 To a.Length - 1
                    a(i) = _grid.RowAt(i)
                Next
                Return a
            End Get
        End Property
        Public ReadOnly Property Band As UltraGridBand
            Get
                Return _grid.Band0
            End Get
        End Property
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return DirectCast(All, IEnumerable).GetEnumerator()
        End Function
        ''' <summary>
        ''' The action argument is ignored and the rows are only repainted, whereas UltraGrid's
        ''' Refresh can, depending on the action, also reload data or fire InitializeRow again.
        ''' </summary>
        Public Sub Refresh(action As Object)
            _grid.View.Invalidate()
        End Sub
    End Class

    Public Class SelectedRowsCollection
        Implements IEnumerable
        Friend ReadOnly List As New List(Of UltraGridRow)
        Friend Grid As UltraGrid
        Default Public ReadOnly Property Item(index As Integer) As UltraGridRow
            Get
                Return List(index)
            End Get
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property
        Public Function Contains(row As UltraGridRow) As Boolean
            Return List.Contains(row)
        End Function
        Public Sub Add(row As UltraGridRow)
            If row IsNot Nothing AndAlso Not List.Contains(row) Then List.Add(row)
            Grid.ShowSelection()
        End Sub
        Public Sub AddRange(rows As System.Array)
            For Each r As Object In rows
                Dim ur As UltraGridRow = TryCast(r, UltraGridRow)
                If ur IsNot Nothing AndAlso Not List.Contains(ur) Then List.Add(ur)
            Next
            Grid.ShowSelection()
        End Sub
        Public Sub Remove(row As UltraGridRow)
            List.Remove(row)
            Grid.ShowSelection()
        End Sub
        Public Sub Clear()
            List.Clear()
            Grid.ShowSelection()
        End Sub
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return New List(Of UltraGridRow)(List).GetEnumerator()
        End Function
    End Class

    Public Class Selected
        Public ReadOnly Property Rows As SelectedRowsCollection
        Friend Sub New(grid As UltraGrid)
            Rows = New SelectedRowsCollection With {.Grid = grid}
        End Sub
    End Class
#End Region

#Region "Event args"
    Public Class InitializeRowEventArgs
        Inherits EventArgs
        Public Sub New(row As UltraGridRow, reInitialize As Boolean)
            Me.Row = row
            Me.ReInitialize = reInitialize
        End Sub
        Public ReadOnly Property Row As UltraGridRow
        Public ReadOnly Property ReInitialize As Boolean
    End Class

    Public Class LogicalPageLayoutInfo
        Public Property ClippingOverride As ClippingOverride
        Public Property FitWidthToPages As Integer
        Public Property FitHeightToPages As Integer
        Public Property PageHeader As String
        Public Property PageHeaderHeight As Integer
        Public Property PageHeaderAppearance As New Appearance()
        Public Property PageHeaderBorderStyle As UIElementBorderStyle
        Public Property PageFooter As String
        Public Property PageFooterHeight As Integer
        Public Property PageFooterAppearance As New Appearance()
        Public Property PageFooterBorderStyle As UIElementBorderStyle
        Public Property ColumnClipMode As Object
    End Class

    Public Class PrintPreviewSettings
        Public Property Zoom As Double = 1
        Public Property DialogLeft As Integer
        Public Property DialogTop As Integer
        Public Property DialogWidth As Integer
        Public Property DialogHeight As Integer
        Public Property DialogCaption As String
    End Class

    Public Class CancelablePrintEventArgs
        Inherits CancelEventArgs
        Public Sub New(doc As PrintDocument, layout As UltraGridLayout, info As LogicalPageLayoutInfo)
            PrintDocument = doc
            PrintLayout = layout
            DefaultLogicalPageLayoutInfo = info
        End Sub
        Public ReadOnly Property PrintDocument As PrintDocument
        Public ReadOnly Property PrintLayout As UltraGridLayout
        Public ReadOnly Property DefaultLogicalPageLayoutInfo As LogicalPageLayoutInfo
    End Class

    Public Class CancelablePrintPreviewEventArgs
        Inherits CancelablePrintEventArgs
        Public Sub New(doc As PrintDocument, layout As UltraGridLayout, info As LogicalPageLayoutInfo)
            MyBase.New(doc, layout, info)
        End Sub
        Public ReadOnly Property PrintPreviewSettings As New PrintPreviewSettings()
    End Class
#End Region

End Namespace
