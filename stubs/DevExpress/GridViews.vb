' Stands in for DevExpress.XtraGrid.Views (the vendor's grid views): GridView fills its GridControl's
' DataGridView from the DataSource's rows (in virtual mode), and answers and raises what the forms use.
Imports System.IO
Imports System.Xml.Linq
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Localization
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo

Namespace DevExpress.XtraGrid
    ''' <summary>
    ''' StoreAllOptions, StoreAppearance and StoreLayout are kept but not read in this stub:
    ''' SaveLayoutToStream always writes each column's name, field, visibility, position and width,
    ''' whereas DevExpress uses these flags to choose which column settings go into a saved layout.
    ''' </summary>
    Public Class OptionsColumnLayout
        Public Property StoreAllOptions As Boolean
        Public Property StoreAppearance As Boolean
        Public Property StoreLayout As Boolean = True
    End Class

    ''' <summary>Which parts of a grid layout SaveLayoutToStream writes.</summary>
    Public Class OptionsLayoutGrid
        Public Property Columns As New OptionsColumnLayout
        ''' <summary>
        ''' Only StoreDataSettings is read here, and only to decide whether each column's sort order
        ''' is written and restored; StoreAppearance, StoreVisualOptions and StoreAllOptions change
        ''' nothing, unlike DevExpress, where they add those groups of settings to the saved layout.
        ''' </summary>
        Public Property StoreDataSettings As Boolean = True
        Public Property StoreAppearance As Boolean
        Public Property StoreVisualOptions As Boolean = True
        Public Property StoreAllOptions As Boolean
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Base
    Public Enum ShowFilterPanelMode
        [Default]
        ShowAlways
        Never
    End Enum

    ''' <summary>A view of a GridControl's data.</summary>
    Public MustInherit Class BaseView
        Inherits Component
        Implements ISupportInitialize

        Private _gridControl As GridControl
        Protected Initializing As Boolean

        Public Property Name As String = ""
        Public Property Tag As Object
        Public Property BorderStyle As XtraEditors.Controls.BorderStyles
        Public Property PaintStyleName As String = ""
        Public Property ViewCaption As String = ""

        Public Property GridControl As GridControl
            Get
                Return _gridControl
            End Get
            Set(value As GridControl)
                If value Is _gridControl Then Return
                _gridControl = value
                If value IsNot Nothing Then Attach(value)
            End Set
        End Property

        Protected MustOverride Sub Attach(control As GridControl)
        Friend MustOverride Sub Populate()
        Public MustOverride Sub RefreshData()

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            Initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Initializing = False
            Populate()
        End Sub
    End Class

    Public Class FocusedRowChangedEventArgs
        Inherits EventArgs
        Public Sub New(prevFocusedRowHandle As Integer, focusedRowHandle As Integer)
            Me.PrevFocusedRowHandle = prevFocusedRowHandle
            Me.FocusedRowHandle = focusedRowHandle
        End Sub
        Public ReadOnly Property PrevFocusedRowHandle As Integer
        Public ReadOnly Property FocusedRowHandle As Integer
    End Class
    Public Delegate Sub FocusedRowChangedEventHandler(sender As Object, e As FocusedRowChangedEventArgs)

    Public Class CellValueChangedEventArgs
        Inherits EventArgs
        Public Sub New(rowHandle As Integer, column As GridColumn, value As Object)
            Me.RowHandle = rowHandle
            Me.Column = column
            Me.Value = value
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property Value As Object
    End Class
    Public Delegate Sub CellValueChangedEventHandler(sender As Object, e As CellValueChangedEventArgs)

    Public Class RowCellCustomDrawEventArgs
        Inherits EventArgs
        Public Sub New(rowHandle As Integer, column As GridColumn, cellValue As Object, displayText As String, appearance As AppearanceObject)
            Me.RowHandle = rowHandle
            Me.Column = column
            Me.CellValue = cellValue
            Me.DisplayText = displayText
            Me.Appearance = appearance
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property CellValue As Object
        Public Property DisplayText As String
        Public ReadOnly Property Appearance As AppearanceObject
        Public Property Handled As Boolean
    End Class
    Public Delegate Sub RowCellCustomDrawEventHandler(sender As Object, e As RowCellCustomDrawEventArgs)

    Public Class CustomColumnSortEventArgs
        Inherits EventArgs
        Public Sub New(column As GridColumn, value1 As Object, value2 As Object, row1 As Object, row2 As Object)
            Me.Column = column
            Me.Value1 = value1
            Me.Value2 = value2
            Me.Row1 = row1
            Me.Row2 = row2
        End Sub
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property Value1 As Object
        Public ReadOnly Property Value2 As Object
        Public ReadOnly Property Row1 As Object
        Public ReadOnly Property Row2 As Object
        Public Property Handled As Boolean
        Public Property Result As Integer
    End Class
    Public Delegate Sub CustomColumnSortEventHandler(sender As Object, e As CustomColumnSortEventArgs)

    ''' <summary>A view of rows and columns over the grid's DataGridView; row handles are the shown row positions.</summary>
    Public MustInherit Class ColumnView
        Inherits BaseView

        Private _list As IList
        Private _rows As New List(Of Object)
        ''' <summary>
        ''' One sort column at a time: SortBy and a header click replace it, unlike DevExpress,
        ''' where a view can be sorted by several columns at once (a shift-click on a header adds
        ''' one).
        ''' </summary>
        Private _sortColumn As GridColumn
        Private _sortDescending As Boolean
        Private _bound As DataGridView
        Private _updateCount As Integer
        Private _lastFocused As Integer = GridControl.InvalidRowHandle
        Private _holdFocusEvents As Integer
        Private _focused As Integer = GridControl.InvalidRowHandle
        Private _focusedColumn As Integer = -1

        Public Sub New()
            Columns = New GridColumnCollection(Me)
        End Sub

        Public ReadOnly Property Columns As GridColumnCollection
        Public ReadOnly Property FormatRules As New GridFormatRuleCollection

        Public Event FocusedRowChanged As FocusedRowChangedEventHandler
        Public Event CellValueChanged As CellValueChangedEventHandler
        Public Event CustomColumnSort As CustomColumnSortEventHandler
        Public Event SelectionChanged As Data.SelectionChangedEventHandler
        Public Event Click As EventHandler
        Public Event DoubleClick As EventHandler
        Public Event KeyDown As KeyEventHandler
        Public Event KeyPress As KeyPressEventHandler
        Public Event MouseDown As MouseEventHandler
        Public Event MouseUp As MouseEventHandler

        Protected ReadOnly Property Grid As DataGridView
            Get
                Return If(GridControl Is Nothing, Nothing, GridControl.Grid)
            End Get
        End Property

        ''' <summary>The data source's list (a DataTable gives its DataView).</summary>
        Public ReadOnly Property DataSource As Object
            Get
                Return _list
            End Get
        End Property

        Protected Overrides Sub Attach(control As GridControl)
            Dim g = control.Grid
            If g Is _bound Then Return
            _bound = g
            AddHandler g.CellValueNeeded, AddressOf OnCellValueNeeded
            AddHandler g.CellValuePushed, AddressOf OnCellValuePushed
            AddHandler g.CellFormatting, AddressOf OnCellFormatting
            AddHandler g.CellPainting, AddressOf OnCellPainting
            AddHandler g.CellMouseClick, AddressOf OnCellMouseClick
            AddHandler g.CurrentCellChanged, AddressOf OnCurrentCellChanged
            AddHandler g.CurrentCellDirtyStateChanged, Sub(s, e) If g.IsCurrentCellDirty AndAlso TypeOf g.CurrentCell Is DataGridViewCheckBoxCell Then g.CommitEdit(DataGridViewDataErrorContexts.Commit)
            AddHandler g.SelectionChanged, Sub(s, e) RaiseEvent SelectionChanged(Me, New Data.SelectionChangedEventArgs(CollectionChangeAction.Refresh, GridControl.InvalidRowHandle))
            AddHandler g.Click, Sub(s, e) RaiseEvent Click(Me, e)
            AddHandler g.DoubleClick, Sub(s, e) RaiseEvent DoubleClick(Me, e)
            AddHandler g.KeyDown, Sub(s, e) RaiseEvent KeyDown(Me, e)
            AddHandler g.KeyPress, Sub(s, e) RaiseEvent KeyPress(Me, e)
            AddHandler g.MouseDown, Sub(s, e) RaiseEvent MouseDown(Me, e)
            AddHandler g.MouseUp, AddressOf OnGridMouseUp
            AddHandler g.ColumnHeaderMouseClick, AddressOf OnColumnHeaderMouseClick
            AddHandler g.DataError, Sub(s, e) e.ThrowException = False
            AddHandler g.CellBeginEdit, Sub(s, e)
                                            ' The options are read when an edit starts, so a change at run time counts.
                                            Dim column = ColumnAt(e.ColumnIndex)
                                            e.Cancel = Not IsEditable OrElse column Is Nothing OrElse Not column.OptionsColumn.AllowEdit OrElse column.OptionsColumn.ReadOnly
                                        End Sub
            ' Every change to the find box text refilters at once; OptionsFind.FindDelay is not
            ' read here, whereas DevExpress waits that many milliseconds (1000 by default) before
            ' it runs an automatic search.
            AddHandler control.FindBox.TextChanged, Sub(s, e) RefreshData()
        End Sub

        Protected Sub RaiseMouseUp(e As MouseEventArgs)
            RaiseEvent MouseUp(Me, e)
        End Sub

        Protected Overridable Sub OnGridMouseUp(sender As Object, e As MouseEventArgs)
            RaiseMouseUp(e)
        End Sub

#Region "Data"
        Friend Overrides Sub Populate()
            If GridControl Is Nothing OrElse Initializing Then Return
            Dim source = GridControl.DataSource
            Dim newList As IList = Nothing
            If source IsNot Nothing Then newList = ListBindingHelper.GetList(source, GridControl.DataMember)
            If TypeOf newList Is IList Then
                _list = DirectCast(newList, IList)
            ElseIf newList IsNot Nothing Then
                _list = DirectCast(newList, IEnumerable).Cast(Of Object)().ToList()
            Else
                _list = Nothing
            End If
            If TypeOf _list Is IBindingList Then
                RemoveHandler DirectCast(_list, IBindingList).ListChanged, AddressOf OnListChanged
                AddHandler DirectCast(_list, IBindingList).ListChanged, AddressOf OnListChanged
            End If
            ' Columns are made whenever the view has none, whatever
            ' GridView.OptionsBehavior.AutoPopulateColumns says; in DevExpress, setting that
            ' option to False stops the view from creating columns for the data source's fields.
            If Columns.Count = 0 AndAlso _list IsNot Nothing Then PopulateColumns()
            BuildGridColumns()
            RefreshData()
        End Sub

        Private Sub OnListChanged(sender As Object, e As ListChangedEventArgs)
            If sender Is _list AndAlso _updateCount = 0 Then RefreshData()
        End Sub

        ''' <summary>Makes a visible column for every field of the rows.</summary>
        Public Sub PopulateColumns()
            If _list Is Nothing Then Return
            Dim i = 0
            For Each p As PropertyDescriptor In ListBindingHelper.GetListItemProperties(_list)
                If Not p.IsBrowsable Then Continue For
                Columns.Add(New GridColumn With {.FieldName = p.Name, .Name = "col" & p.Name, .Caption = p.DisplayName, .VisibleIndex = i})
                i += 1
            Next
        End Sub

        ''' <summary>Re-reads the rows from the list, filtered by the find box and sorted.</summary>
        Public Overrides Sub RefreshData()
            If GridControl Is Nothing OrElse Initializing Then Return
            Dim focused = GetRow(FocusedRowHandle)
            _holdFocusEvents += 1
            Dim rows As New List(Of Object)
            If _list IsNot Nothing Then
                For Each r In _list
                    rows.Add(r)
                Next
            End If
            Dim find = GridControl.FindBox.Text.Trim()
            If GridControl.FindBox.Visible AndAlso find <> "" Then
                rows = rows.Where(Function(r) VisibleColumns.Any(Function(c) GetDisplayText(r, c).IndexOf(find, StringComparison.CurrentCultureIgnoreCase) >= 0)).ToList()
            End If
            If _sortColumn IsNot Nothing Then
                Dim sorted = rows.ToList()
                Dim keyed = sorted.Select(Function(r, i) New With {.Row = r, .Index = i}).ToList()
                keyed.Sort(Function(a, b)
                               Dim c = CompareRows(a.Row, b.Row, _sortColumn)
                               If c = 0 Then c = a.Index.CompareTo(b.Index)
                               Return If(_sortDescending, -c, c)
                           End Function)
                rows = keyed.Select(Function(k) k.Row).ToList()
            End If
            _rows = rows
            Dim g = Grid
            g.RowCount = 0
            g.RowCount = _rows.Count
            Dim handle = If(focused Is Nothing, -1, _rows.IndexOf(focused))
            If handle < 0 AndAlso _rows.Count > 0 Then handle = 0
            _focused = GridControl.InvalidRowHandle
            If handle >= 0 Then FocusedRowHandle = handle
            g.Invalidate()
            _holdFocusEvents -= 1
            CheckFocusedRowChanged()
        End Sub

        Private Function CompareRows(row1 As Object, row2 As Object, column As GridColumn) As Integer
            Dim v1 = GetCellValue(row1, column)
            Dim v2 = GetCellValue(row2, column)
            If column.SortMode = ColumnSortMode.Custom Then
                Dim e As New CustomColumnSortEventArgs(column, v1, v2, row1, row2)
                RaiseEvent CustomColumnSort(Me, e)
                If e.Handled Then Return e.Result
            End If
            If column.SortMode = ColumnSortMode.DisplayText Then Return String.Compare(GetDisplayText(row1, column), GetDisplayText(row2, column), StringComparison.CurrentCulture)
            Dim n1 = v1 Is Nothing OrElse IsDBNull(v1)
            Dim n2 = v2 Is Nothing OrElse IsDBNull(v2)
            If n1 OrElse n2 Then Return n1.CompareTo(n2) * -1
            If TypeOf v1 Is IComparable AndAlso v1.GetType() Is v2.GetType() Then Return DirectCast(v1, IComparable).CompareTo(v2)
            Return String.Compare(v1.ToString(), v2.ToString(), StringComparison.CurrentCulture)
        End Function

        ''' <summary>Reads a field of a row object: a DataRowView/DataRow column or a property.</summary>
        Public Shared Function ReadField(row As Object, fieldName As String) As Object
            If row Is Nothing OrElse String.IsNullOrEmpty(fieldName) Then Return Nothing
            If TypeOf row Is System.Data.DataRowView Then
                Dim drv = DirectCast(row, System.Data.DataRowView)
                Return If(drv.Row.Table.Columns.Contains(fieldName), drv(fieldName), Nothing)
            End If
            If TypeOf row Is System.Data.DataRow Then
                Dim dr = DirectCast(row, System.Data.DataRow)
                Return If(dr.Table.Columns.Contains(fieldName), dr(fieldName), Nothing)
            End If
            Dim p = TypeDescriptor.GetProperties(row).Find(fieldName, True)
            Return If(p Is Nothing, Nothing, p.GetValue(row))
        End Function

        Friend Shared Sub WriteField(row As Object, fieldName As String, value As Object)
            If row Is Nothing OrElse String.IsNullOrEmpty(fieldName) Then Return
            If TypeOf row Is System.Data.DataRowView Then
                Dim drv = DirectCast(row, System.Data.DataRowView)
                drv(fieldName) = If(value, DBNull.Value)
                drv.EndEdit()
                Return
            End If
            If TypeOf row Is System.Data.DataRow Then
                DirectCast(row, System.Data.DataRow)(fieldName) = If(value, DBNull.Value)
                Return
            End If
            Dim p = TypeDescriptor.GetProperties(row).Find(fieldName, True)
            If p Is Nothing OrElse p.IsReadOnly Then Return
            If value IsNot Nothing AndAlso Not IsDBNull(value) AndAlso Not p.PropertyType.IsInstanceOfType(value) Then
                Dim target = If(Nullable.GetUnderlyingType(p.PropertyType), p.PropertyType)
                value = If(target.IsEnum, [Enum].ToObject(target, value), Convert.ChangeType(value, target))
            End If
            p.SetValue(row, If(IsDBNull(value), Nothing, value))
        End Sub

        Private Function GetCellValue(row As Object, column As GridColumn) As Object
            If Not String.IsNullOrEmpty(column.UnboundExpression) Then Return UnboundExpressionEvaluator.Evaluate(column.UnboundExpression, row)
            Return ReadField(row, column.FieldName)
        End Function

        Private Function GetDisplayText(row As Object, column As GridColumn) As String
            Return column.DisplayFormat.GetDisplayText(GetCellValue(row, column))
        End Function

        Public Function GetRow(rowHandle As Integer) As Object
            If rowHandle < 0 OrElse rowHandle >= _rows.Count Then Return Nothing
            Return _rows(rowHandle)
        End Function

        Public Function GetDataRow(rowHandle As Integer) As System.Data.DataRow
            Dim r = GetRow(rowHandle)
            If TypeOf r Is System.Data.DataRowView Then Return DirectCast(r, System.Data.DataRowView).Row
            Return TryCast(r, System.Data.DataRow)
        End Function

        Public Function GetFocusedRow() As Object
            Return GetRow(FocusedRowHandle)
        End Function

        Public Function GetFocusedDataRow() As System.Data.DataRow
            Return GetDataRow(FocusedRowHandle)
        End Function

        Public Function GetRowCellValue(rowHandle As Integer, column As GridColumn) As Object
            If column Is Nothing Then Return Nothing
            Return GetCellValue(GetRow(rowHandle), column)
        End Function

        Public Function GetRowCellValue(rowHandle As Integer, fieldName As String) As Object
            Dim column = Columns.ColumnByFieldName(fieldName)
            If column IsNot Nothing Then Return GetRowCellValue(rowHandle, column)
            Return ReadField(GetRow(rowHandle), fieldName)
        End Function

        Public Function GetRowCellDisplayText(rowHandle As Integer, column As GridColumn) As String
            Return GetDisplayText(GetRow(rowHandle), column)
        End Function

        Public Function GetRowCellDisplayText(rowHandle As Integer, fieldName As String) As String
            Dim column = Columns(fieldName)
            If column Is Nothing Then Return If(ReadField(GetRow(rowHandle), fieldName), "").ToString()
            Return GetRowCellDisplayText(rowHandle, column)
        End Function

        Public Function GetFocusedRowCellValue(column As GridColumn) As Object
            Return GetRowCellValue(FocusedRowHandle, column)
        End Function

        Public Function GetFocusedRowCellValue(fieldName As String) As Object
            Return GetRowCellValue(FocusedRowHandle, fieldName)
        End Function

        Public Sub SetRowCellValue(rowHandle As Integer, column As GridColumn, value As Object)
            If column Is Nothing Then Return
            SetRowCellValue(rowHandle, column.FieldName, value, column)
        End Sub

        Public Sub SetRowCellValue(rowHandle As Integer, fieldName As String, value As Object)
            SetRowCellValue(rowHandle, fieldName, value, Columns.ColumnByFieldName(fieldName))
        End Sub

        Private Sub SetRowCellValue(rowHandle As Integer, fieldName As String, value As Object, column As GridColumn)
            Dim row = GetRow(rowHandle)
            If row Is Nothing Then Return
            WriteField(row, fieldName, value)
            If Grid IsNot Nothing AndAlso rowHandle < Grid.RowCount Then Grid.InvalidateRow(rowHandle)
            RaiseEvent CellValueChanged(Me, New CellValueChangedEventArgs(rowHandle, column, value))
        End Sub

        Public Sub SetFocusedRowCellValue(column As GridColumn, value As Object)
            SetRowCellValue(FocusedRowHandle, column, value)
        End Sub

        Public Sub SetFocusedRowCellValue(fieldName As String, value As Object)
            SetRowCellValue(FocusedRowHandle, fieldName, value)
        End Sub

        Public Sub SetFocusedValue(value As Object)
            Dim column = FocusedColumn
            If column IsNot Nothing Then SetRowCellValue(FocusedRowHandle, column, value)
        End Sub

        Public ReadOnly Property RowCount As Integer
            Get
                Return _rows.Count
            End Get
        End Property

        ''' <summary>
        ''' With no grouping in this stub, DataRowCount equals RowCount and IsGroupRow is always
        ''' False, while a grouped DevExpress view counts group rows in RowCount and gives them
        ''' negative row handles.
        ''' </summary>
        Public ReadOnly Property DataRowCount As Integer
            Get
                Return _rows.Count
            End Get
        End Property

        Public Function IsValidRowHandle(rowHandle As Integer) As Boolean
            Return rowHandle >= 0 AndAlso rowHandle < _rows.Count
        End Function

        Public Function IsDataRow(rowHandle As Integer) As Boolean
            Return IsValidRowHandle(rowHandle)
        End Function

        Public Function IsGroupRow(rowHandle As Integer) As Boolean
            Return False
        End Function

        Public Function GetRowHandle(dataSourceIndex As Integer) As Integer
            If _list Is Nothing OrElse dataSourceIndex < 0 OrElse dataSourceIndex >= _list.Count Then Return GridControl.InvalidRowHandle
            Dim i = _rows.IndexOf(_list(dataSourceIndex))
            Return If(i < 0, GridControl.InvalidRowHandle, i)
        End Function

        Public Function GetDataSourceRowIndex(rowHandle As Integer) As Integer
            Dim r = GetRow(rowHandle)
            If r Is Nothing OrElse _list Is Nothing Then Return -1
            Return _list.IndexOf(r)
        End Function

        ''' <summary>Removes the row from the data source.</summary>
        Public Sub DeleteRow(rowHandle As Integer)
            Dim r = GetRow(rowHandle)
            If r Is Nothing Then Return
            If TypeOf r Is System.Data.DataRowView Then
                DirectCast(r, System.Data.DataRowView).Delete()
            ElseIf _list IsNot Nothing AndAlso Not _list.IsFixedSize Then
                _list.Remove(r)
            End If
            RefreshData()
        End Sub

        Public Sub DeleteSelectedRows()
            For Each r In GetSelectedRows().Select(Function(h) GetRow(h)).ToList()
                DeleteRow(_rows.IndexOf(r))
            Next
        End Sub

        Public Sub BeginUpdate()
            _updateCount += 1
        End Sub

        Public Sub EndUpdate()
            _updateCount = Math.Max(0, _updateCount - 1)
            If _updateCount = 0 Then RefreshData()
        End Sub

        Public Sub BeginDataUpdate()
            BeginUpdate()
        End Sub

        Public Sub EndDataUpdate()
            EndUpdate()
        End Sub

        Public Sub RefreshRow(rowHandle As Integer)
            If Grid IsNot Nothing AndAlso IsValidRowHandle(rowHandle) Then Grid.InvalidateRow(rowHandle)
        End Sub

        Public Sub PostEditor()
            If Grid IsNot Nothing AndAlso Grid.IsCurrentCellInEditMode Then Grid.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End Sub

        Public Sub CloseEditor()
            If Grid IsNot Nothing Then Grid.EndEdit()
        End Sub

        ''' <summary>
        ''' Always True here once the editor is closed, whereas DevExpress validates the focused row
        ''' first and returns False when that validation fails.
        ''' </summary>
        Public Function UpdateCurrentRow() As Boolean
            CloseEditor()
            Return True
        End Function

        Public Sub CancelUpdateCurrentRow()
            If Grid IsNot Nothing Then Grid.CancelEdit()
        End Sub

        ''' <summary>
        ''' Clears the find box text in this stub, while DevExpress's ClearColumnsFilter removes the
        ''' column filter conditions and leaves the find panel's search text as it is.
        ''' </summary>
        Public Sub ClearColumnsFilter()
            If GridControl IsNot Nothing Then GridControl.FindBox.Text = ""
        End Sub

        Public Sub ClearSorting()
            _sortColumn = Nothing
            RefreshData()
        End Sub

        Public Sub SortBy(column As GridColumn, descending As Boolean)
            _sortColumn = column
            _sortDescending = descending
            For Each c In Columns
                c.SortOrder = If(c Is column, If(descending, Data.ColumnSortOrder.Descending, Data.ColumnSortOrder.Ascending), Data.ColumnSortOrder.None)
            Next
            RefreshData()
        End Sub
#End Region

#Region "Focus and selection"
        Public Property FocusedRowHandle As Integer
            Get
                Return If(IsValidRowHandle(_focused), _focused, GridControl.InvalidRowHandle)
            End Get
            Set(value As Integer)
                Dim g = Grid
                If g Is Nothing OrElse Not IsValidRowHandle(value) Then Return
                _focused = value
                If g.Columns.Count = 0 OrElse g.RowCount <= value Then
                    CheckFocusedRowChanged()
                    Return
                End If
                Dim columnIndex = If(g.CurrentCell IsNot Nothing, g.CurrentCell.ColumnIndex,
                                     If(_focusedColumn >= 0 AndAlso _focusedColumn < g.Columns.Count, _focusedColumn, FirstVisibleGridColumn(g)))
                If columnIndex < 0 Then Return
                If g.CurrentCell Is Nothing OrElse g.CurrentCell.RowIndex <> value Then g.CurrentCell = g.Rows(value).Cells(columnIndex)
                g.ClearSelection()
                g.Rows(value).Selected = True
                CheckFocusedRowChanged()
            End Set
        End Property

        Private Shared Function FirstVisibleGridColumn(g As DataGridView) As Integer
            Dim c = g.Columns.GetFirstColumn(DataGridViewElementStates.Visible)
            Return If(c Is Nothing, -1, c.Index)
        End Function

        Public Property FocusedColumn As GridColumn
            Get
                Dim g = Grid
                If g Is Nothing OrElse g.CurrentCell Is Nothing Then Return Nothing
                Return TryCast(g.Columns(g.CurrentCell.ColumnIndex).Tag, GridColumn)
            End Get
            Set(value As GridColumn)
                Dim g = Grid
                If g Is Nothing OrElse g.CurrentCell Is Nothing Then Return
                For Each c As DataGridViewColumn In g.Columns
                    If c.Tag Is value Then g.CurrentCell = g.Rows(g.CurrentCell.RowIndex).Cells(c.Index)
                Next
            End Set
        End Property

        Private Sub OnCurrentCellChanged(sender As Object, e As EventArgs)
            If Grid.CurrentCell Is Nothing OrElse _holdFocusEvents > 0 Then Return
            _focused = Grid.CurrentCell.RowIndex
            _focusedColumn = Grid.CurrentCell.ColumnIndex
            CheckFocusedRowChanged()
        End Sub

        Private Sub CheckFocusedRowChanged()
            If _holdFocusEvents > 0 Then Return
            Dim now = FocusedRowHandle
            If now = _lastFocused Then Return
            Dim prev = _lastFocused
            _lastFocused = now
            RaiseEvent FocusedRowChanged(Me, New FocusedRowChangedEventArgs(prev, now))
        End Sub

        Public Function GetSelectedRows() As Integer()
            Dim g = Grid
            If g Is Nothing Then Return New Integer() {}
            Dim rowHandles = g.SelectedRows.Cast(Of DataGridViewRow)().Select(Function(r) r.Index).OrderBy(Function(i) i).ToArray()
            If rowHandles.Length = 0 AndAlso IsValidRowHandle(FocusedRowHandle) Then rowHandles = {FocusedRowHandle}
            Return rowHandles
        End Function

        Public ReadOnly Property SelectedRowsCount As Integer
            Get
                Return GetSelectedRows().Length
            End Get
        End Property

        Public Sub SelectRow(rowHandle As Integer)
            If Grid IsNot Nothing AndAlso IsValidRowHandle(rowHandle) Then Grid.Rows(rowHandle).Selected = True
        End Sub

        Public Sub UnselectRow(rowHandle As Integer)
            If Grid IsNot Nothing AndAlso IsValidRowHandle(rowHandle) Then Grid.Rows(rowHandle).Selected = False
        End Sub

        Public Sub SelectAll()
            If Grid IsNot Nothing Then Grid.SelectAll()
        End Sub

        Public Sub ClearSelection()
            If Grid IsNot Nothing Then Grid.ClearSelection()
        End Sub

        Public Sub MakeRowVisible(rowHandle As Integer)
            If Grid IsNot Nothing AndAlso IsValidRowHandle(rowHandle) Then
                Try
                    Grid.FirstDisplayedScrollingRowIndex = rowHandle
                Catch ex As InvalidOperationException
                End Try
            End If
        End Sub

        Public Sub MoveFirst()
            FocusedRowHandle = 0
        End Sub

        Public Sub MoveLast()
            FocusedRowHandle = RowCount - 1
        End Sub

        Public Sub MoveNext()
            FocusedRowHandle = FocusedRowHandle + 1
        End Sub

        Public Sub MovePrev()
            FocusedRowHandle = FocusedRowHandle - 1
        End Sub
#End Region

#Region "Columns shown"
        Friend ReadOnly Property VisibleColumns As List(Of GridColumn)
            Get
                Return Columns.Where(Function(c) c.Visible).OrderBy(Function(c) c.VisibleIndex).ToList()
            End Get
        End Property

        Public Sub LayoutChanged()
            If GridControl IsNot Nothing AndAlso Not Initializing AndAlso _list IsNot Nothing Then
                BuildGridColumns()
                Grid.Invalidate()
            End If
        End Sub

        Protected Overridable ReadOnly Property IsEditable As Boolean
            Get
                Return True
            End Get
        End Property

        ''' <summary>Makes the DataGridView's columns from the visible GridColumns.</summary>
        Protected Overridable Sub BuildGridColumns()
            Dim g = Grid
            If g Is Nothing Then Return
            Dim current = FocusedRowHandle
            _holdFocusEvents += 1
            g.Columns.Clear()
            For Each column In VisibleColumns
                Dim isCheck = TypeOf column.ColumnEdit Is RepositoryItemCheckEdit
                If Not isCheck AndAlso column.ColumnEdit Is Nothing AndAlso _list IsNot Nothing AndAlso Not String.IsNullOrEmpty(column.FieldName) Then
                    Dim p = ListBindingHelper.GetListItemProperties(_list).Find(column.FieldName, True)
                    isCheck = p IsNot Nothing AndAlso (p.PropertyType Is GetType(Boolean) OrElse p.PropertyType Is GetType(Boolean?))
                End If
                Dim dc As DataGridViewColumn = If(isCheck, CType(New DataGridViewCheckBoxColumn(), DataGridViewColumn), New DataGridViewTextBoxColumn())
                If TypeOf column.ColumnEdit Is RepositoryItemCheckEdit Then
                    Dim check = DirectCast(column.ColumnEdit, RepositoryItemCheckEdit)
                    DirectCast(dc, DataGridViewCheckBoxColumn).TrueValue = check.ValueChecked
                    DirectCast(dc, DataGridViewCheckBoxColumn).FalseValue = check.ValueUnchecked
                End If
                dc.Name = column.Name
                dc.HeaderText = If(column.OptionsColumn.ShowCaption, column.GetCaption, "")
                dc.Width = Math.Max(column.Width, Math.Max(column.MinWidth, 5))
                dc.MinimumWidth = Math.Max(column.MinWidth, 2)
                dc.FillWeight = Math.Max(1, column.Width)
                If column.OptionsColumn.FixedWidth OrElse Not column.OptionsColumn.AllowSize Then
                    dc.Resizable = DataGridViewTriState.False
                    dc.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                End If
                ' Only FixedStyle.Left freezes a column, since a DataGridView can freeze columns
                ' only at its left edge; a column fixed to the right scrolls like any other here,
                ' whereas DevExpress keeps it at the view's right edge.
                dc.Frozen = column.Fixed = FixedStyle.Left
                dc.SortMode = DataGridViewColumnSortMode.Programmatic
                dc.ToolTipText = column.ToolTip
                dc.ReadOnly = TypeOf column.ColumnEdit Is RepositoryItemButtonEdit OrElse TypeOf column.ColumnEdit Is RepositoryItemHyperLinkEdit OrElse
                              Not String.IsNullOrEmpty(column.UnboundExpression)
                column.AppearanceCell.ApplyTo(dc.DefaultCellStyle)
                column.AppearanceHeader.ApplyTo(dc.HeaderCell.Style)
                If TypeOf column.ColumnEdit Is RepositoryItemHyperLinkEdit Then
                    dc.DefaultCellStyle.ForeColor = Color.Blue
                    dc.DefaultCellStyle.Font = New Font(g.Font, FontStyle.Underline)
                End If
                dc.Tag = column
                g.Columns.Add(dc)
            Next
            ' The columns cleared took the rows shown with them.
            If g.ColumnCount > 0 Then g.RowCount = _rows.Count
            ApplyViewOptions()
            If IsValidRowHandle(current) Then FocusedRowHandle = current
            _holdFocusEvents -= 1
        End Sub

        Protected Overridable Sub ApplyViewOptions()
        End Sub

        Friend Sub BestFitColumn(column As GridColumn)
            Dim g = Grid
            If g Is Nothing Then Return
            For Each c As DataGridViewColumn In g.Columns
                If c.Tag Is column Then g.AutoResizeColumn(c.Index, DataGridViewAutoSizeColumnMode.AllCells)
            Next
        End Sub

        Public Sub BestFitColumns()
            If Grid IsNot Nothing Then Grid.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
        End Sub
#End Region

#Region "Cells"
        Protected Function ColumnAt(columnIndex As Integer) As GridColumn
            If Grid Is Nothing OrElse columnIndex < 0 OrElse columnIndex >= Grid.Columns.Count Then Return Nothing
            Return TryCast(Grid.Columns(columnIndex).Tag, GridColumn)
        End Function

        Private Sub OnCellValueNeeded(sender As Object, e As DataGridViewCellValueEventArgs)
            Dim column = ColumnAt(e.ColumnIndex)
            Dim row = GetRow(e.RowIndex)
            If column Is Nothing OrElse row Is Nothing Then Return
            Dim value = GetCellValue(row, column)
            If TypeOf column.ColumnEdit Is RepositoryItemButtonEdit AndAlso DirectCast(column.ColumnEdit, RepositoryItemButtonEdit).TextEditStyle = XtraEditors.Controls.TextEditStyles.HideTextEditor Then value = Nothing
            e.Value = If(value Is Nothing OrElse IsDBNull(value), Nothing, value)
        End Sub

        Private Sub OnCellValuePushed(sender As Object, e As DataGridViewCellValueEventArgs)
            Dim column = ColumnAt(e.ColumnIndex)
            If column Is Nothing Then Return
            SetRowCellValue(e.RowIndex, column, e.Value)
        End Sub

        Protected Overridable Sub OnCellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs)
            Dim column = ColumnAt(e.ColumnIndex)
            Dim row = GetRow(e.RowIndex)
            If column Is Nothing OrElse row Is Nothing Then Return
            For Each rule In FormatRules
                If rule.Enabled AndAlso rule.Rule IsNot Nothing AndAlso (rule.ApplyToRow OrElse rule.Column Is column) AndAlso rule.Rule.IsFit(row) Then
                    rule.Rule.Appearance.ApplyTo(e.CellStyle)
                End If
            Next
            If TypeOf Grid.Columns(e.ColumnIndex) Is DataGridViewCheckBoxColumn Then Return
            Dim text = column.DisplayFormat.GetDisplayText(e.Value)
            Dim args As New RowCellCustomDrawEventArgs(e.RowIndex, column, e.Value, text, column.AppearanceCell)
            OnCustomDrawCell(args)
            ' Only the DisplayText set by a CustomDrawCell handler is used; setting Handled
            ' changes nothing here, unlike DevExpress, where Handled stops the view's default
            ' painting of the cell. Appearance is the column's own AppearanceCell, which reaches
            ' the cells only when BuildGridColumns runs again.
            e.Value = args.DisplayText
            e.FormattingApplied = True
        End Sub

        Protected Overridable Sub OnCustomDrawCell(e As RowCellCustomDrawEventArgs)
        End Sub

        ''' <summary>Draws the editor buttons of a button-edit column.</summary>
        Private Sub OnCellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs)
            If e.RowIndex < 0 Then Return
            Dim edit = TryCast(If(ColumnAt(e.ColumnIndex), New GridColumn).ColumnEdit, RepositoryItemButtonEdit)
            If edit Is Nothing Then Return
            e.Paint(e.CellBounds, DataGridViewPaintParts.All)
            For Each pair In ButtonBounds(edit, e.CellBounds)
                Dim b = pair.Key
                Dim r = pair.Value
                If b.Image IsNot Nothing Then
                    Dim size = New Size(Math.Min(b.Image.Width, r.Width), Math.Min(b.Image.Height, r.Height))
                    e.Graphics.DrawImage(b.Image, New Rectangle(r.X + (r.Width - size.Width) \ 2, r.Y + (r.Height - size.Height) \ 2, size.Width, size.Height))
                Else
                    ButtonRenderer.DrawButton(e.Graphics, r, b.DisplayCaption, Grid.Font, False, VisualStyles.PushButtonState.Normal)
                End If
            Next
            e.Handled = True
        End Sub

        Private Shared Function ButtonBounds(edit As RepositoryItemButtonEdit, cell As Rectangle) As List(Of KeyValuePair(Of XtraEditors.Controls.EditorButton, Rectangle))
            Dim result As New List(Of KeyValuePair(Of XtraEditors.Controls.EditorButton, Rectangle))
            Dim shown = edit.ShownButtons
            If shown.Count = 0 Then Return result
            Dim width = If(edit.TextEditStyle = XtraEditors.Controls.TextEditStyles.HideTextEditor, cell.Width \ shown.Count, 18)
            Dim x = If(edit.TextEditStyle = XtraEditors.Controls.TextEditStyles.HideTextEditor, cell.X, cell.Right - width * shown.Count)
            For Each b In shown
                result.Add(New KeyValuePair(Of XtraEditors.Controls.EditorButton, Rectangle)(b, New Rectangle(x, cell.Y + 1, width, cell.Height - 2)))
                x += width
            Next
            Return result
        End Function

        Private Sub OnCellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs)
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
            Dim column = ColumnAt(e.ColumnIndex)
            If e.Button = MouseButtons.Left AndAlso column IsNot Nothing Then
                If FocusedRowHandle <> e.RowIndex Then FocusedRowHandle = e.RowIndex
                If TypeOf column.ColumnEdit Is RepositoryItemButtonEdit Then
                    Dim edit = DirectCast(column.ColumnEdit, RepositoryItemButtonEdit)
                    Dim cell = Grid.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False)
                    Dim p As New Point(cell.X + e.X, cell.Y + e.Y)
                    For Each pair In ButtonBounds(edit, cell)
                        If pair.Value.Contains(p) AndAlso pair.Key.Enabled Then
                            Dim args As New XtraEditors.Controls.ButtonPressedEventArgs(pair.Key)
                            edit.RaiseButtonPressed(Me, args)
                            edit.RaiseButtonClick(Me, args)
                            Exit For
                        End If
                    Next
                ElseIf TypeOf column.ColumnEdit Is RepositoryItemHyperLinkEdit Then
                    DirectCast(column.ColumnEdit, RepositoryItemHyperLinkEdit).RaiseClick(Me)
                End If
            End If
            OnRowCellClick(e, column)
        End Sub

        Protected Overridable Sub OnRowCellClick(e As DataGridViewCellMouseEventArgs, column As GridColumn)
        End Sub

        Private Sub OnColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs)
            If e.Button <> MouseButtons.Left OrElse Not AllowSort Then Return
            Dim column = ColumnAt(e.ColumnIndex)
            If column Is Nothing OrElse column.OptionsColumn.AllowSort = DefaultBoolean.False Then Return
            SortBy(column, column Is _sortColumn AndAlso Not _sortDescending)
            For Each c As DataGridViewColumn In Grid.Columns
                c.HeaderCell.SortGlyphDirection = If(c.Tag Is _sortColumn, If(_sortDescending, SortOrder.Descending, SortOrder.Ascending), SortOrder.None)
            Next
        End Sub

        Protected Overridable ReadOnly Property AllowSort As Boolean
            Get
                Return True
            End Get
        End Property
#End Region

#Region "Layout"
        ''' <summary>Writes the columns' layout (and sort) as XML.</summary>
        Public Sub SaveLayoutToStream(stream As Stream, options As OptionsLayoutGrid)
            ' This stub writes its own small GridLayout XML with one Column element per column.
            ' DevExpress writes its own serializer format with many more settings, and
            ' RestoreLayoutFromStream here reads only Column elements under the root, so a layout
            ' saved by DevExpress changes no column.
            Dim root As New XElement("GridLayout")
            For Each c In Columns
                root.Add(New XElement("Column", New XAttribute("Name", c.Name), New XAttribute("FieldName", c.FieldName),
                                      New XAttribute("Visible", c.Visible), New XAttribute("VisibleIndex", c.VisibleIndex), New XAttribute("Width", c.Width),
                                      New XAttribute("Sort", If(options Is Nothing OrElse options.StoreDataSettings, c.SortOrder, Data.ColumnSortOrder.None))))
            Next
            Dim text = root.ToString()
            Dim bytes = System.Text.Encoding.UTF8.GetBytes(text)
            stream.Write(bytes, 0, bytes.Length)
        End Sub

        Public Sub SaveLayoutToStream(stream As Stream)
            SaveLayoutToStream(stream, New OptionsLayoutGrid)
        End Sub

        Public Sub RestoreLayoutFromStream(stream As Stream, options As OptionsLayoutGrid)
            Dim root As XElement
            Try
                root = XElement.Load(stream)
            Catch ex As Xml.XmlException
                Return
            End Try
            Initializing = True
            Dim sorted As GridColumn = Nothing
            Dim descending = False
            For Each el In root.Elements("Column")
                Dim c = Columns.ColumnByName(CStr(el.Attribute("Name")))
                If c Is Nothing Then Continue For
                c.Width = CInt(el.Attribute("Width"))
                c.VisibleIndex = If(CBool(el.Attribute("Visible")), CInt(el.Attribute("VisibleIndex")), -1)
                Dim sort = CStr(el.Attribute("Sort"))
                If sort = Data.ColumnSortOrder.Ascending.ToString() OrElse sort = Data.ColumnSortOrder.Descending.ToString() Then
                    sorted = c
                    descending = sort = Data.ColumnSortOrder.Descending.ToString()
                End If
            Next
            Initializing = False
            BuildGridColumns()
            If sorted IsNot Nothing AndAlso (options Is Nothing OrElse options.StoreDataSettings) Then SortBy(sorted, descending) Else RefreshData()
        End Sub

        Public Sub RestoreLayoutFromStream(stream As Stream)
            RestoreLayoutFromStream(stream, New OptionsLayoutGrid)
        End Sub

        ''' <summary>Writes the shown columns and rows as comma-separated text.</summary>
        Public Sub ExportToCsv(filePath As String)
            Dim cols = VisibleColumns
            Using w As New StreamWriter(filePath)
                w.WriteLine(String.Join(",", cols.Select(Function(c) CsvField(c.GetCaption))))
                For Each r In _rows
                    w.WriteLine(String.Join(",", cols.Select(Function(c) CsvField(GetDisplayText(r, c)))))
                Next
            End Using
        End Sub

        Private Shared Function CsvField(text As String) As String
            If text.IndexOfAny({","c, """"c, ControlChars.Cr, ControlChars.Lf}) < 0 Then Return text
            Return """" & text.Replace("""", """""") & """"
        End Function
#End Region
    End Class

    ''' <summary>Works out the unbound-column expressions the designers use: fields, text, Concat and Iif.</summary>
    Friend Class UnboundExpressionEvaluator
        Private ReadOnly _text As String
        Private ReadOnly _row As Object
        Private _pos As Integer

        Private Sub New(text As String, row As Object)
            _text = text
            _row = row
        End Sub

        ''' <summary>
        ''' Only field references, quoted text, numbers, true and false, and the Concat and Iif
        ''' calls are understood; any other function gives Nothing, and an operator ends the read.
        ''' For example, "[A] + [B]" returns field A alone, because the first ReadValue stops after
        ''' "]" and the rest is never read. DevExpress's criteria language evaluates such operators
        ''' and many more functions.
        ''' </summary>
        Public Shared Function Evaluate(expression As String, row As Object) As Object
            Return New UnboundExpressionEvaluator(expression, row).ReadValue()
        End Function

        Private Sub SkipSpaces()
            While _pos < _text.Length AndAlso Char.IsWhiteSpace(_text(_pos))
                _pos += 1
            End While
        End Sub

        Private Function ReadValue() As Object
            SkipSpaces()
            If _pos >= _text.Length Then Return Nothing
            Dim ch = _text(_pos)
            If ch = "["c Then
                Dim close = _text.IndexOf("]"c, _pos)
                Dim field = _text.Substring(_pos + 1, close - _pos - 1)
                _pos = close + 1
                Return ColumnView.ReadField(_row, field)
            ElseIf ch = "'"c Then
                Dim sb As New System.Text.StringBuilder
                _pos += 1
                While _pos < _text.Length
                    If _text(_pos) = "'"c Then
                        If _pos + 1 < _text.Length AndAlso _text(_pos + 1) = "'"c Then
                            sb.Append("'"c)
                            _pos += 2
                            Continue While
                        End If
                        _pos += 1
                        Exit While
                    End If
                    sb.Append(_text(_pos))
                    _pos += 1
                End While
                Return sb.ToString()
            End If
            Dim start = _pos
            While _pos < _text.Length AndAlso (Char.IsLetterOrDigit(_text(_pos)) OrElse _text(_pos) = "."c)
                _pos += 1
            End While
            Dim word = _text.Substring(start, _pos - start)
            SkipSpaces()
            If _pos < _text.Length AndAlso _text(_pos) = "("c Then
                _pos += 1
                Dim args As New List(Of Object)
                Do
                    SkipSpaces()
                    If _pos < _text.Length AndAlso _text(_pos) = ")"c Then Exit Do
                    args.Add(ReadValue())
                    SkipSpaces()
                    If _pos < _text.Length AndAlso _text(_pos) = ","c Then _pos += 1
                Loop While _pos < _text.Length
                _pos += 1
                Select Case word.ToLowerInvariant()
                    Case "concat" : Return String.Concat(args.Select(Function(a) If(a Is Nothing OrElse IsDBNull(a), "", a.ToString())))
                    Case "iif" : Return If(args.Count >= 3 AndAlso IsTrue(args(0)), args(1), If(args.Count >= 3, args(2), Nothing))
                End Select
                Return Nothing
            End If
            Select Case word.ToLowerInvariant()
                Case "true" : Return True
                Case "false" : Return False
            End Select
            Dim number As Decimal
            If Decimal.TryParse(word, Globalization.NumberStyles.Any, Globalization.CultureInfo.InvariantCulture, number) Then Return number
            Return word
        End Function

        Private Shared Function IsTrue(value As Object) As Boolean
            If value Is Nothing OrElse IsDBNull(value) Then Return False
            If TypeOf value Is Boolean Then Return CBool(value)
            Dim b As Boolean
            Return Boolean.TryParse(value.ToString(), b) AndAlso b
        End Function
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Grid
    Public Enum GridMenuType
        User
        Column
        Group
        Footer
        Row
        Summary
        AutoFilter
    End Enum

    Public Enum DrawFocusRectStyle
        None
        CellFocus
        RowFocus
        RowFullFocus
    End Enum

    Public Enum GroupFooterShowMode
        Hidden
        VisibleIfExpanded
        VisibleAlways
    End Enum

    ''' <summary>
    ''' Only ColumnAutoWidth, ShowColumnHeaders, ShowIndicator, ShowHorizontalLines,
    ''' ShowVerticalLines and EnableAppearanceEvenRow are read (by GridView.ApplyViewOptions). The
    ''' group panel, footer, auto filter row, row auto height and the other options are kept but
    ''' change nothing here, while DevExpress uses them to lay out and draw the view.
    ''' </summary>
    Public Class GridOptionsView
        Public Property ColumnAutoWidth As Boolean = True
        Public Property GroupFooterShowMode As GroupFooterShowMode
        Public Property ShowAutoFilterRow As Boolean
        Public Property ShowColumnHeaders As Boolean = True
        Public Property ShowDetailButtons As Boolean = True
        Public Property ShowFilterPanelMode As Base.ShowFilterPanelMode
        Public Property ShowGroupExpandCollapseButtons As Boolean = True
        Public Property ShowGroupPanel As Boolean = True
        Public Property ShowHorizontalLines As DefaultBoolean = DefaultBoolean.Default
        Public Property ShowVerticalLines As DefaultBoolean = DefaultBoolean.Default
        Public Property ShowIndicator As Boolean = True
        Public Property ShowPreviewRowLines As DefaultBoolean = DefaultBoolean.Default
        Public Property ShowFooter As Boolean
        Public Property EnableAppearanceEvenRow As Boolean
        Public Property EnableAppearanceOddRow As Boolean
        Public Property RowAutoHeight As Boolean
    End Class

    ''' <summary>
    ''' Editable and ReadOnly are checked each time a cell edit starts. AllowAddRows,
    ''' AllowDeleteRows and AutoPopulateColumns are not read in this stub, while DevExpress uses
    ''' them to allow the new-item row, to allow row deletion and to create columns automatically.
    ''' </summary>
    Public Class GridOptionsBehavior
        Public Property AllowAddRows As DefaultBoolean = DefaultBoolean.Default
        Public Property AllowDeleteRows As DefaultBoolean = DefaultBoolean.Default
        Public Property Editable As Boolean = True
        Public Property [ReadOnly] As Boolean
        Public Property AutoPopulateColumns As Boolean = True
    End Class

    ''' <summary>
    ''' Only AllowSort (for header clicks), AllowColumnMoving and AllowColumnResizing are read here.
    ''' AllowFilter, AllowGroup, AllowQuickHideColumns and CustomizationFormSearchBoxVisible change
    ''' nothing, unlike DevExpress, where they enable filtering, grouping, hiding columns and the
    ''' customization form's search box.
    ''' </summary>
    Public Class GridOptionsCustomization
        Public Property AllowColumnMoving As Boolean = True
        Public Property AllowColumnResizing As Boolean = True
        Public Property AllowFilter As Boolean = True
        Public Property AllowGroup As Boolean = True
        Public Property AllowQuickHideColumns As Boolean = True
        Public Property AllowSort As Boolean = True
        Public Property CustomizationFormSearchBoxVisible As Boolean
    End Class

    ''' <summary>
    ''' Only AlwaysVisible is read (by ApplyViewOptions). FindMode and the close, find and clear
    ''' buttons have no effect here, while DevExpress uses them to choose when the search runs and
    ''' which buttons the find panel shows.
    ''' </summary>
    Public Class GridOptionsFind
        Public Property AlwaysVisible As Boolean
        Public Property FindDelay As Integer = 1000
        Public Property FindMode As XtraEditors.FindMode
        Public Property ShowCloseButton As Boolean = True
        Public Property ShowFindButton As Boolean = True
        Public Property ShowClearButton As Boolean = True
    End Class

    Public Class GridOptionsMenu
        Public Property EnableColumnMenu As Boolean = True
        Public Property EnableGroupPanelMenu As Boolean = True
        Public Property ShowAutoFilterRowItem As Boolean = True
    End Class

    Public Class GridOptionsPrint
        Public Property PrintFooter As Boolean = True
        Public Property PrintGroupFooter As Boolean = True
        Public Property PrintHeader As Boolean = True
    End Class

    ''' <summary>
    ''' Only MultiSelect is passed to the DataGridView. The EnableAppearanceFocused settings are not
    ''' read here, while DevExpress uses them to decide whether the focused row and cell are drawn
    ''' with their own appearance.
    ''' </summary>
    Public Class GridOptionsSelection
        Public Property EnableAppearanceFocusedCell As Boolean = True
        Public Property EnableAppearanceFocusedRow As Boolean = True
        Public Property MultiSelect As Boolean
    End Class

    ''' <summary>
    ''' Only Row, EvenRow (on the grid's alternating rows) and Empty's back color are applied.
    ''' EvenRow is also applied when its UseBackColor is set, even with EnableAppearanceEvenRow off,
    ''' whereas DevExpress needs that option. OddRow, FocusedRow, FocusedCell, SelectedRow and
    ''' HeaderPanel are kept but not drawn here.
    ''' </summary>
    Public Class GridViewAppearances
        Public Property Empty As New AppearanceObject
        Public Property EvenRow As New AppearanceObject
        Public Property OddRow As New AppearanceObject
        Public Property Row As New AppearanceObject
        Public Property FocusedRow As New AppearanceObject
        Public Property FocusedCell As New AppearanceObject
        Public Property SelectedRow As New AppearanceObject
        Public Property HeaderPanel As New AppearanceObject
    End Class

    ''' <summary>The popup menu a GridView shows on a right click.</summary>
    Public Class GridViewMenu
        Inherits DXPopupMenu
        Public Sub New(view As GridView)
            Me.View = view
        End Sub
        Public ReadOnly Property View As GridView
    End Class

    Public Class PopupMenuShowingEventArgs
        Inherits EventArgs
        Public Sub New(menuType As GridMenuType, menu As GridViewMenu, hitInfo As GridHitInfo, point As Point)
            Me.MenuType = menuType
            Me.Menu = menu
            Me.HitInfo = hitInfo
            Me.Point = point
        End Sub
        Public ReadOnly Property MenuType As GridMenuType
        Public Property Menu As GridViewMenu
        Public ReadOnly Property HitInfo As GridHitInfo
        Public ReadOnly Property Point As Point
        Public Property Allow As Boolean = True
    End Class
    Public Delegate Sub PopupMenuShowingEventHandler(sender As Object, e As PopupMenuShowingEventArgs)

    Public Class RowCellClickEventArgs
        Inherits MouseEventArgs
        Public Sub New(e As MouseEventArgs, rowHandle As Integer, column As GridColumn, cellValue As Object)
            MyBase.New(e.Button, e.Clicks, e.X, e.Y, e.Delta)
            Me.RowHandle = rowHandle
            Me.Column = column
            Me.CellValue = cellValue
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property CellValue As Object
        Public Property Handled As Boolean
    End Class
    Public Delegate Sub RowCellClickEventHandler(sender As Object, e As RowCellClickEventArgs)

    ''' <summary>The grid view: rows and columns with the options, appearance and events the forms use.</summary>
    Public Class GridView
        Inherits Base.ColumnView

        Public Sub New()
        End Sub

        Public Sub New(gridControl As GridControl)
            Me.GridControl = gridControl
        End Sub

        Public Property OptionsView As New GridOptionsView
        Public Property OptionsBehavior As New GridOptionsBehavior
        Public Property OptionsCustomization As New GridOptionsCustomization
        Public Property OptionsFind As New GridOptionsFind
        Public Property OptionsMenu As New GridOptionsMenu
        Public Property OptionsPrint As New GridOptionsPrint
        Public Property OptionsSelection As New GridOptionsSelection
        Public Property Appearance As New GridViewAppearances
        Public Property FocusRectStyle As DrawFocusRectStyle
        Public Property IndicatorWidth As Integer = -1
        Public Property GroupPanelText As String = ""

        Public Event PopupMenuShowing As PopupMenuShowingEventHandler
        Public Event RowCellClick As RowCellClickEventHandler
        Public Event CustomDrawCell As Base.RowCellCustomDrawEventHandler

        Private ReadOnly Property ViewInfo As GridViewInfo
            Get
                Return New GridViewInfo(Me)
            End Get
        End Property

        Friend ReadOnly Property DataGrid As DataGridView
            Get
                Return Grid
            End Get
        End Property

        Protected Overrides ReadOnly Property IsEditable As Boolean
            Get
                Return OptionsBehavior.Editable AndAlso Not OptionsBehavior.ReadOnly
            End Get
        End Property

        Protected Overrides ReadOnly Property AllowSort As Boolean
            Get
                Return OptionsCustomization.AllowSort
            End Get
        End Property

        Protected Overrides Sub ApplyViewOptions()
            Dim g = Grid
            g.ColumnHeadersVisible = OptionsView.ShowColumnHeaders
            g.RowHeadersVisible = OptionsView.ShowIndicator
            If IndicatorWidth > 0 Then g.RowHeadersWidth = Math.Max(IndicatorWidth, 4)
            g.AutoSizeColumnsMode = If(OptionsView.ColumnAutoWidth, DataGridViewAutoSizeColumnsMode.Fill, DataGridViewAutoSizeColumnsMode.None)
            g.MultiSelect = OptionsSelection.MultiSelect
            g.AllowUserToOrderColumns = OptionsCustomization.AllowColumnMoving
            g.AllowUserToResizeColumns = OptionsCustomization.AllowColumnResizing
            Dim horizontal = OptionsView.ShowHorizontalLines <> DefaultBoolean.False
            Dim vertical = OptionsView.ShowVerticalLines <> DefaultBoolean.False
            g.CellBorderStyle = If(horizontal AndAlso vertical, DataGridViewCellBorderStyle.Single,
                                If(horizontal, DataGridViewCellBorderStyle.SingleHorizontal, If(vertical, DataGridViewCellBorderStyle.SingleVertical, DataGridViewCellBorderStyle.None)))
            Appearance.Row.ApplyTo(g.RowsDefaultCellStyle)
            If Appearance.EvenRow.Options.UseBackColor OrElse OptionsView.EnableAppearanceEvenRow Then Appearance.EvenRow.ApplyTo(g.AlternatingRowsDefaultCellStyle)
            If Not Appearance.Empty.BackColor.IsEmpty Then g.BackgroundColor = Appearance.Empty.BackColor
            GridControl.FindBox.Visible = OptionsFind.AlwaysVisible
        End Sub

        Protected Overrides Sub OnCustomDrawCell(e As Base.RowCellCustomDrawEventArgs)
            RaiseEvent CustomDrawCell(Me, e)
        End Sub

        Protected Overrides Sub OnRowCellClick(e As DataGridViewCellMouseEventArgs, column As GridColumn)
            Dim cell = Grid.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False)
            Dim m As New MouseEventArgs(e.Button, e.Clicks, cell.X + e.X, cell.Y + e.Y, e.Delta)
            RaiseEvent RowCellClick(Me, New RowCellClickEventArgs(m, e.RowIndex, column, GetRowCellValue(e.RowIndex, column)))
        End Sub

        ''' <summary>A right click focuses the row under the mouse and shows the view's menu.</summary>
        Protected Overrides Sub OnGridMouseUp(sender As Object, e As MouseEventArgs)
            RaiseMouseUp(e)
            If e.Button <> MouseButtons.Right Then Return
            Dim hit = CalcHitInfo(GridControl.PointToClient(Grid.PointToScreen(e.Location)))
            Dim menu As New GridViewMenu(Me)
            Dim type = GridMenuType.User
            If hit.InColumn AndAlso hit.Column IsNot Nothing AndAlso OptionsMenu.EnableColumnMenu Then
                type = GridMenuType.Column
                Dim column = hit.Column
                AddMenuItem(menu, GridStringId.MenuColumnSortAscending, Sub() SortBy(column, False))
                AddMenuItem(menu, GridStringId.MenuColumnSortDescending, Sub() SortBy(column, True))
                AddMenuItem(menu, GridStringId.MenuColumnClearSorting, Sub() ClearSorting())
                AddMenuItem(menu, GridStringId.MenuColumnBestFit, Sub() column.BestFit()).BeginGroup = True
                AddMenuItem(menu, GridStringId.MenuColumnBestFitAllColumns, Sub() BestFitColumns())
            ElseIf hit.InRow Then
                type = GridMenuType.Row
                FocusedRowHandle = hit.RowHandle
            End If
            Dim args As New PopupMenuShowingEventArgs(type, If(type = GridMenuType.Column, menu, Nothing), hit, e.Location)
            RaiseEvent PopupMenuShowing(Me, args)
            If args.Allow AndAlso args.Menu IsNot Nothing Then args.Menu.ShowPopup(Grid, e.Location)
        End Sub

        Private Shared Function AddMenuItem(menu As GridViewMenu, id As GridStringId, action As Action) As DXMenuItem
            Dim item As New DXMenuItem(GridLocalizer.Active.GetLocalizedString(id), Sub(s, e) action()) With {.Tag = id}
            menu.Items.Add(item)
            Return item
        End Function

        ''' <summary>What is at a point of the grid control's client area.</summary>
        Public Function CalcHitInfo(pt As Point) As GridHitInfo
            Dim g = Grid
            If g Is Nothing Then Return New GridHitInfo
            Dim p = g.PointToClient(GridControl.PointToScreen(pt))
            Dim hit = g.HitTest(p.X, p.Y)
            Return New GridHitInfo With {.HitPoint = pt, .RowHandle = If(hit.RowIndex >= 0, hit.RowIndex, GridControl.InvalidRowHandle),
                                         .Column = ColumnAt(hit.ColumnIndex), .HitType = hit.Type}
        End Function

        Public Function CalcHitInfo(x As Integer, y As Integer) As GridHitInfo
            Return CalcHitInfo(New Point(x, y))
        End Function

        Public Sub ShowFindPanel()
            If GridControl IsNot Nothing Then GridControl.FindBox.Visible = True
        End Sub

        Public Sub ShowEditor()
            If Grid IsNot Nothing Then Grid.BeginEdit(True)
        End Sub

        ''' <summary>
        ''' An empty body, since this stub has no group rows; in DevExpress this expands every group
        ''' row of a grouped view.
        ''' </summary>
        Public Sub ExpandAllGroups()
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Grid.ViewInfo
    ''' <summary>What lies at a point of a grid: a row, a cell, a column header.</summary>
    Public Class GridHitInfo
        Public Property HitPoint As Point
        Public Property RowHandle As Integer = GridControl.InvalidRowHandle
        Public Property Column As GridColumn
        Friend Property HitType As DataGridViewHitTestType = DataGridViewHitTestType.None

        Public ReadOnly Property InRow As Boolean
            Get
                Return RowHandle >= 0 AndAlso (HitType = DataGridViewHitTestType.Cell OrElse HitType = DataGridViewHitTestType.RowHeader)
            End Get
        End Property

        Public ReadOnly Property InRowCell As Boolean
            Get
                Return RowHandle >= 0 AndAlso HitType = DataGridViewHitTestType.Cell
            End Get
        End Property

        Public ReadOnly Property InColumn As Boolean
            Get
                Return HitType = DataGridViewHitTestType.ColumnHeader
            End Get
        End Property

        Public ReadOnly Property InColumnPanel As Boolean
            Get
                Return InColumn
            End Get
        End Property

        Public ReadOnly Property IsValid As Boolean
            Get
                Return HitType <> DataGridViewHitTestType.None
            End Get
        End Property
    End Class

    ''' <summary>Sizes of a GridView's shown rows.</summary>
    Public Class GridViewInfo
        Private ReadOnly _view As GridView
        Friend Sub New(view As GridView)
            _view = view
        End Sub

        Public ReadOnly Property View As GridView
            Get
                Return _view
            End Get
        End Property

        Public Function CalcRowHeight(graphics As Graphics, rowHandle As Integer, level As Integer) As Integer
            Dim g = _view.DataGrid
            If g Is Nothing Then Return 0
            If rowHandle >= 0 AndAlso rowHandle < g.RowCount Then Return g.Rows(rowHandle).Height
            Return g.RowTemplate.Height
        End Function
    End Class
End Namespace
