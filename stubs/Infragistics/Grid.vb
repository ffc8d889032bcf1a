' Stand-in for the Infragistics WinForms grid (Infragistics.Win.UltraWinGrid): a DataGridView bound to the data
' source; the layout's band columns, override settings and summaries act on the grid's columns and options; a
' column's sum shows in a line under the rows.

Namespace Infragistics.Win.UltraWinGrid

    Public Enum AllowAddNew
        [Default]
        Yes
    End Enum

    Public Enum AllowColMoving
        [Default]
        NotAllowed
    End Enum

    Public Enum AllowColSizing
        [Default]
        None
    End Enum

    Public Enum AllowColSwapping
        [Default]
        NotAllowed
    End Enum

    Public Enum CellClickAction
        [Default]
        RowSelect
    End Enum

    Public Enum SelectType
        [Default]
        None
        [Single]
    End Enum

    Public Enum TabNavigation
        NextCell
        NextControl
        NextControlOnLastCell
    End Enum

    ''' <summary>
    ''' Sum is the only summary type in this stub; Infragistics also has average, count, minimum and
    ''' maximum, among others.
    ''' </summary>
    Public Enum SummaryType
        Sum
    End Enum

    Public Enum SummaryPosition
        [Default]
        Right
    End Enum

    Public Class ColScrollRegion
        Public Sub New(width As Integer)
            Me.Width = width
        End Sub
        Public Property Width As Integer
    End Class

    Public Class AfterSelectChangeEventArgs
        Inherits EventArgs
    End Class

    ''' <summary>One row of the grid.</summary>
    Public Class UltraGridRow
        Private ReadOnly _grid As UltraGrid
        Friend ReadOnly Row As DataGridViewRow

        Friend Sub New(grid As UltraGrid, row As DataGridViewRow)
            _grid = grid
            Me.Row = row
        End Sub

        Public ReadOnly Property Cells(key As String) As UltraGridCell
            Get
                Return New UltraGridCell(Row.Cells(key))
            End Get
        End Property

        Public ReadOnly Property Index As Integer
            Get
                Return Row.Index
            End Get
        End Property

        ''' <summary>Takes the row out (of the bound data too); with displayPrompt the user is asked first.</summary>
        Public Function Delete(displayPrompt As Boolean) As Boolean
            If displayPrompt AndAlso MessageBox.Show("Delete the selected row?", "Delete", MessageBoxButtons.YesNo) <> DialogResult.Yes Then Return False
            Dim view = TryCast(Row.DataBoundItem, Data.DataRowView)
            If view IsNot Nothing Then view.Delete() Else _grid.BaseRows.Remove(Row)
            _grid.OnRowsDeleted()
            Return True
        End Function
    End Class

    Public Class UltraGridCell
        Private ReadOnly _cell As DataGridViewCell
        Friend Sub New(cell As DataGridViewCell)
            _cell = cell
        End Sub
        Public Property Value As Object
            Get
                Return _cell.Value
            End Get
            Set(value As Object)
                _cell.Value = value
            End Set
        End Property
        Public ReadOnly Property Text As String
            Get
                Return Convert.ToString(_cell.FormattedValue)
            End Get
        End Property
    End Class

    Public Class RowsCollection
        Implements IEnumerable(Of UltraGridRow)

        Private ReadOnly _rows As List(Of UltraGridRow)
        Friend Sub New(rows As IEnumerable(Of UltraGridRow))
            _rows = rows.ToList()
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return _rows.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(index As Integer) As UltraGridRow
            Get
                Return _rows(index)
            End Get
        End Property
        Public Function GetEnumerator() As IEnumerator(Of UltraGridRow) Implements IEnumerable(Of UltraGridRow).GetEnumerator
            Return _rows.GetEnumerator()
        End Function
        Private Function GetEnumerator1() As Collections.IEnumerator Implements Collections.IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class Selected
        Private ReadOnly _grid As UltraGrid
        Friend Sub New(grid As UltraGrid)
            _grid = grid
        End Sub
        Public ReadOnly Property Rows As RowsCollection
            Get
                Return New RowsCollection(_grid.SelectedRows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).OrderBy(Function(r) r.Index).Select(Function(r) New UltraGridRow(_grid, r)))
            End Get
        End Property
    End Class

    Public Class UltraGridColumn
        Private ReadOnly _column As DataGridViewColumn
        Friend Sub New(column As DataGridViewColumn)
            _column = column
        End Sub
        Friend ReadOnly Property Column As DataGridViewColumn
            Get
                Return _column
            End Get
        End Property
        Public Property Hidden As Boolean
            Get
                Return Not _column.Visible
            End Get
            Set(value As Boolean)
                _column.Visible = Not value
            End Set
        End Property
        Public Property Width As Integer
            Get
                Return _column.Width
            End Get
            Set(value As Integer)
                _column.Width = value
            End Set
        End Property
        Public Property Format As String
            Get
                Return _column.DefaultCellStyle.Format
            End Get
            Set(value As String)
                _column.DefaultCellStyle.Format = value
                If _column.DataGridView IsNot Nothing Then _column.DataGridView.InvalidateColumn(_column.Index)
            End Set
        End Property
        ''' <summary>
        ''' This is a plain string in this stub; in Infragistics, Header is a header object whose
        ''' Caption holds this text.
        ''' </summary>
        Public Property Header As String
            Get
                Return _column.HeaderText
            End Get
            Set(value As String)
                _column.HeaderText = value
            End Set
        End Property
    End Class

    Public Class ColumnsCollection
        Private ReadOnly _grid As UltraGrid
        Friend Sub New(grid As UltraGrid)
            _grid = grid
        End Sub
        Default Public ReadOnly Property Item(key As String) As UltraGridColumn
            Get
                Return New UltraGridColumn(_grid.Columns(key))
            End Get
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Return _grid.Columns.Count
            End Get
        End Property
    End Class

    Public Class SummarySettings
        Public Sub New(key As String, type As SummaryType, column As UltraGridColumn, position As SummaryPosition)
            Me.Key = key
            Me.SummaryType = type
            Me.SourceColumn = column
            Me.SummaryPosition = position
        End Sub
        Public Property Key As String
        Public Property SummaryType As SummaryType
        Public Property SourceColumn As UltraGridColumn
        Public Property SummaryPosition As SummaryPosition
        Friend Property Grid As UltraGrid

        Private _displayFormat As String = "{0}"
        Public Property DisplayFormat As String
            Get
                Return _displayFormat
            End Get
            Set(value As String)
                _displayFormat = value
                If Grid IsNot Nothing Then Grid.UpdateSummaries()
            End Set
        End Property

        ''' <summary>The summary worked out over the column's values.</summary>
        Friend Function Text(grid As UltraGrid) As String
            Dim values = grid.BaseRows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).
                Select(Function(r) r.Cells(SourceColumn.Column.Index).Value).
                Where(Function(v) v IsNot Nothing AndAlso Not IsDBNull(v) AndAlso IsNumeric(v)).Select(Function(v) CDec(v)).ToList()
            Dim result As Decimal = values.Sum()
            Return String.Format(DisplayFormat, result)
        End Function
    End Class

    Public Class SummarySettingsCollection
        Inherits System.Collections.ObjectModel.Collection(Of SummarySettings)

        Private ReadOnly _grid As UltraGrid
        Friend Sub New(grid As UltraGrid)
            _grid = grid
        End Sub

        Public Overloads Function Add(key As String, type As SummaryType, column As UltraGridColumn, position As SummaryPosition) As SummarySettings
            Dim s As New SummarySettings(key, type, column, position)
            Add(s)
            Return s
        End Function

        Protected Overrides Sub InsertItem(index As Integer, item As SummarySettings)
            item.Grid = _grid
            MyBase.InsertItem(index, item)
            _grid.UpdateSummaries()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            _grid.UpdateSummaries()
        End Sub
    End Class

    Public Class UltraGridBand
        Friend Sub New(grid As UltraGrid)
            Columns = New ColumnsCollection(grid)
            Summaries = New SummarySettingsCollection(grid)
        End Sub
        Public ReadOnly Property Columns As ColumnsCollection
        Public ReadOnly Property Summaries As SummarySettingsCollection
    End Class

    Public Class BandsCollection
        Private ReadOnly _band As UltraGridBand
        Friend Sub New(grid As UltraGrid)
            _band = New UltraGridBand(grid)
        End Sub
        ''' <summary>
        ''' Any index gives the same single band in this stub, so Bands(1) is band 0 again, whereas
        ''' Infragistics keeps one band per level of hierarchical data.
        ''' </summary>
        Default Public ReadOnly Property Item(index As Integer) As UltraGridBand
            Get
                Return _band
            End Get
        End Property
    End Class

    ''' <summary>Grid-wide settings, put onto the DataGridView's options as they are set.</summary>
    Public Class UltraGridOverride
        Private ReadOnly _grid As UltraGrid
        Friend Sub New(grid As UltraGrid)
            _grid = grid
        End Sub

        ''' <summary>
        ''' AllowAddNew, AllowColSwapping, SelectTypeCell, SelectTypeCol and
        ''' SummaryFooterCaptionVisible are only stored in this stub and change nothing, unlike in
        ''' Infragistics, so AllowAddNew.Yes shows no add row.
        ''' </summary>
        Public Property AllowAddNew As AllowAddNew
        Public Property AllowColSwapping As AllowColSwapping
        Public Property SelectTypeCell As SelectType
        Public Property SelectTypeCol As SelectType
        Public Property SummaryFooterCaptionVisible As DefaultableBoolean
        ''' <summary>
        ''' SummaryFooterAppearance is never read in this stub, and of SummaryValueAppearance only
        ''' the back color and bold setting reach the summary line.
        ''' </summary>
        Public ReadOnly Property SummaryFooterAppearance As New Appearance
        Public ReadOnly Property SummaryValueAppearance As New Appearance

        Private _allowColMoving As Global.Infragistics.Win.UltraWinGrid.AllowColMoving
        Public Property AllowColMoving As Global.Infragistics.Win.UltraWinGrid.AllowColMoving
            Get
                Return _allowColMoving
            End Get
            Set(value As Global.Infragistics.Win.UltraWinGrid.AllowColMoving)
                _allowColMoving = value
                _grid.AllowUserToOrderColumns = value <> Global.Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed
            End Set
        End Property
        Private _allowColSizing As Global.Infragistics.Win.UltraWinGrid.AllowColSizing
        Public Property AllowColSizing As Global.Infragistics.Win.UltraWinGrid.AllowColSizing
            Get
                Return _allowColSizing
            End Get
            Set(value As Global.Infragistics.Win.UltraWinGrid.AllowColSizing)
                _allowColSizing = value
                _grid.AllowUserToResizeColumns = value <> Global.Infragistics.Win.UltraWinGrid.AllowColSizing.None
            End Set
        End Property
        Private _allowDelete As Global.Infragistics.Win.DefaultableBoolean
        Public Property AllowDelete As Global.Infragistics.Win.DefaultableBoolean
            Get
                Return _allowDelete
            End Get
            Set(value As Global.Infragistics.Win.DefaultableBoolean)
                _allowDelete = value
                _grid.AllowUserToDeleteRows = value <> Global.Infragistics.Win.DefaultableBoolean.False
            End Set
        End Property
        Private _allowUpdate As Global.Infragistics.Win.DefaultableBoolean
        Public Property AllowUpdate As Global.Infragistics.Win.DefaultableBoolean
            Get
                Return _allowUpdate
            End Get
            Set(value As Global.Infragistics.Win.DefaultableBoolean)
                _allowUpdate = value
                _grid.ReadOnly = value = Global.Infragistics.Win.DefaultableBoolean.False
            End Set
        End Property
        Private _cellClickAction As Global.Infragistics.Win.UltraWinGrid.CellClickAction
        Public Property CellClickAction As Global.Infragistics.Win.UltraWinGrid.CellClickAction
            Get
                Return _cellClickAction
            End Get
            Set(value As Global.Infragistics.Win.UltraWinGrid.CellClickAction)
                _cellClickAction = value
                _grid.SelectionMode = If(value = Global.Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect, DataGridViewSelectionMode.FullRowSelect, DataGridViewSelectionMode.CellSelect)
            End Set
        End Property
        Private _maxSelectedRows As Integer
        Public Property MaxSelectedRows As Integer
            Get
                Return _maxSelectedRows
            End Get
            Set(value As Integer)
                _maxSelectedRows = value
                ' Only the value 1 matters in this stub: 2 or any other count lets the user select
                ' any number of rows, whereas Infragistics stops the selection at MaxSelectedRows
                ' rows.
                _grid.MultiSelect = value <> 1
            End Set
        End Property
        Private _selectTypeRow As Global.Infragistics.Win.UltraWinGrid.SelectType
        Public Property SelectTypeRow As Global.Infragistics.Win.UltraWinGrid.SelectType
            Get
                Return _selectTypeRow
            End Get
            Set(value As Global.Infragistics.Win.UltraWinGrid.SelectType)
                _selectTypeRow = value
                ' Only Single acts in this stub: None still lets rows be selected, unlike
                ' Infragistics, and setting another value after Single leaves multi-select off.
                If value = Global.Infragistics.Win.UltraWinGrid.SelectType.Single Then _grid.MultiSelect = False
            End Set
        End Property
    End Class

    Public Class UltraGridLayout
        Friend Sub New(grid As UltraGrid)
            Bands = New BandsCollection(grid)
            Override = New UltraGridOverride(grid)
        End Sub
        Public ReadOnly Property Bands As BandsCollection
        Public ReadOnly Property Override As UltraGridOverride
        ''' <summary>
        ''' ColScrollRegions and TabNavigation are kept but never read in this stub, so they change
        ''' neither column scrolling nor what Tab does.
        ''' </summary>
        Public ReadOnly Property ColScrollRegions As New List(Of ColScrollRegion)
        Public Property TabNavigation As TabNavigation
    End Class

    Public Class UltraGrid
        Inherits DataGridView

        Private ReadOnly _summaryLine As New Label With {.Height = 20, .TextAlign = ContentAlignment.MiddleRight, .Visible = False, .BackColor = SystemColors.Control}

        Public Sub New()
            DisplayLayout = New UltraGridLayout(Me)
            AllowUserToAddRows = False
            RowHeadersVisible = False
            Controls.Add(_summaryLine)
        End Sub

        Public ReadOnly Property DisplayLayout As UltraGridLayout

        Friend ReadOnly Property BaseRows As DataGridViewRowCollection
            Get
                Return MyBase.Rows
            End Get
        End Property

        Public ReadOnly Property Selected As Selected
            Get
                Return New Selected(Me)
            End Get
        End Property

        ''' <summary>The data rows (the add row left out).</summary>
        Public Shadows ReadOnly Property Rows As RowsCollection
            Get
                ' Each read builds a new snapshot in this stub, so a collection kept from an
                ' earlier read misses later changes, unlike Infragistics's live rows collection.
                Return New RowsCollection(MyBase.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).Select(Function(r) New UltraGridRow(Me, r)))
            End Get
        End Property

        Public Property ActiveRow As UltraGridRow
            Get
                Return If(CurrentRow Is Nothing OrElse CurrentRow.IsNewRow, Nothing, New UltraGridRow(Me, CurrentRow))
            End Get
            Set(value As UltraGridRow)
                If value Is Nothing Then
                    CurrentCell = Nothing
                    ClearSelection()
                Else
                    Dim firstVisible = value.Row.Cells.Cast(Of DataGridViewCell)().FirstOrDefault(Function(c) c.Visible)
                    If firstVisible IsNot Nothing Then CurrentCell = firstVisible
                End If
            End Set
        End Property

        Public Event AfterSelectChange As EventHandler(Of AfterSelectChangeEventArgs)
        Public Event AfterRowActivate As EventHandler
        Public Event AfterRowsDeleted As EventHandler

        Protected Overrides Sub OnSelectionChanged(e As EventArgs)
            MyBase.OnSelectionChanged(e)
            RaiseEvent AfterSelectChange(Me, New AfterSelectChangeEventArgs)
        End Sub

        Protected Overrides Sub OnCurrentCellChanged(e As EventArgs)
            MyBase.OnCurrentCellChanged(e)
            ' This is raised on every change of current cell here, including moves within one row,
            ' whereas Infragistics raises AfterRowActivate only when a row becomes active.
            If CurrentRow IsNot Nothing Then RaiseEvent AfterRowActivate(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnUserDeletedRow(e As DataGridViewRowEventArgs)
            MyBase.OnUserDeletedRow(e)
            OnRowsDeleted()
        End Sub

        Friend Sub OnRowsDeleted()
            UpdateSummaries()
            RaiseEvent AfterRowsDeleted(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnRowsAdded(e As DataGridViewRowsAddedEventArgs)
            MyBase.OnRowsAdded(e)
            UpdateSummaries()
        End Sub

        Protected Overrides Sub OnCellValueChanged(e As DataGridViewCellEventArgs)
            MyBase.OnCellValueChanged(e)
            UpdateSummaries()
        End Sub

        ''' <summary>Rows added to the bound list raise no RowsAdded under Mono: the summaries follow the changes of the list bound now.</summary>
        Protected Overrides Sub OnDataSourceChanged(e As EventArgs)
            MyBase.OnDataSourceChanged(e)
            If _boundList IsNot Nothing Then RemoveHandler _boundList.ListChanged, AddressOf _BoundListChanged
            _boundList = TryCast(ListBindingHelper.GetList(DataSource, DataMember), IBindingList)
            If _boundList IsNot Nothing Then AddHandler _boundList.ListChanged, AddressOf _BoundListChanged
        End Sub

        Private _boundList As IBindingList

        Private Sub _BoundListChanged(sender As Object, e As ListChangedEventArgs)
            UpdateSummaries()
        End Sub

        Public Overrides Sub Refresh()
            UpdateSummaries()
            MyBase.Refresh()
        End Sub

        ''' <summary>Shows the band's summaries in the line under the rows.</summary>
        Friend Sub UpdateSummaries()
            Dim summaries = DisplayLayout?.Bands(0).Summaries
            If summaries Is Nothing OrElse summaries.Count = 0 Then _summaryLine.Visible = False : Return
            ' All summaries go into one right-aligned line at the grid's foot, whatever their
            ' position, whereas Infragistics shows each in the summary footer under its own
            ' column.
            _summaryLine.Text = String.Join("   ", summaries.Select(Function(s) s.Text(Me)))
            Dim a = DisplayLayout.Override.SummaryValueAppearance
            If a.BackColor <> Color.Empty Then _summaryLine.BackColor = a.BackColor
            _summaryLine.Font = New Font(Font, If(a.FontData.Bold = DefaultableBoolean.True, FontStyle.Bold, FontStyle.Regular))
            PlaceSummaryLine()
            _summaryLine.Visible = True
            _summaryLine.BringToFront()
        End Sub

        Private Sub PlaceSummaryLine()
            _summaryLine.SetBounds(0, Math.Max(0, ClientSize.Height - _summaryLine.Height), ClientSize.Width, _summaryLine.Height)
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            PlaceSummaryLine()
        End Sub
    End Class

End Namespace
