' Stands in for DevExpress.XtraGrid (the vendor's data grid): GridControl hosts a DataGridView, and its
' GridView (Views/GridView.vb) shows the DataSource's rows in that DataGridView.
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base

Namespace DevExpress.XtraGrid
    Public Enum ColumnSortMode
        [Default]
        Value
        DisplayText
        Custom
    End Enum

    ''' <summary>The grid control: a DataGridView (and a find box) that its MainView fills from DataSource.</summary>
    Public Class GridControl
        Inherits UserControl
        Implements ISupportInitialize

        Public Const InvalidRowHandle As Integer = Integer.MinValue

        Friend ReadOnly Grid As New GridDataView
        Friend ReadOnly FindBox As New TextBox With {.Dock = DockStyle.Top, .Visible = False}
        Private _mainView As BaseView
        Private _dataSource As Object
        Private _initializing As Boolean

        Public Sub New()
            Grid.Dock = DockStyle.Fill
            Grid.VirtualMode = True
            Grid.AllowUserToAddRows = False
            Grid.AllowUserToDeleteRows = False
            Grid.AllowUserToResizeRows = False
            Grid.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            Grid.AutoGenerateColumns = False
            Grid.BackgroundColor = SystemColors.Window
            Grid.RowHeadersWidth = 20
            Controls.Add(Grid)
            Controls.Add(FindBox)
            AddHandler Grid.GridKey, Sub(s, e) RaiseEvent ProcessGridKey(Me, e)
        End Sub

        Public Event ProcessGridKey As KeyEventHandler

        Public ReadOnly Property RepositoryItems As New RepositoryItemCollection
        Public ReadOnly Property ViewCollection As New List(Of BaseView)

        Public Property MainView As BaseView
            Get
                Return _mainView
            End Get
            Set(value As BaseView)
                _mainView = value
                If value IsNot Nothing Then
                    If Not ViewCollection.Contains(value) Then ViewCollection.Add(value)
                    value.GridControl = Me
                    If Not _initializing Then value.Populate()
                End If
            End Set
        End Property

        ''' <summary>
        ''' This stub always gives the main view; in the real XtraGrid, FocusedView is whichever
        ''' view has focus, which can be a detail view in a master-detail grid.
        ''' </summary>
        Public ReadOnly Property FocusedView As BaseView
            Get
                Return _mainView
            End Get
        End Property

        Public ReadOnly Property DefaultView As BaseView
            Get
                Return _mainView
            End Get
        End Property

        Public Property DataMember As String = ""

        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                _dataSource = value
                If _mainView IsNot Nothing AndAlso Not _initializing Then _mainView.Populate()
            End Set
        End Property

        Public Sub RefreshDataSource()
            If _mainView IsNot Nothing Then _mainView.RefreshData()
        End Sub

        Public Sub ForceInitialize()
            If _mainView IsNot Nothing Then _mainView.Populate()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _initializing = False
            If _mainView IsNot Nothing Then _mainView.Populate()
        End Sub
    End Class

    ''' <summary>The DataGridView inside a GridControl: keys go to the control's ProcessGridKey first.</summary>
    Friend Class GridDataView
        Inherits DataGridView

        Friend Event GridKey As KeyEventHandler

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            RaiseEvent GridKey(Me, e)
            If Not e.Handled Then MyBase.OnKeyDown(e)
        End Sub

        Protected Overrides Function ProcessDialogKey(keyData As Keys) As Boolean
            Dim code = keyData And Keys.KeyCode
            If IsCurrentCellInEditMode AndAlso (code = Keys.Tab OrElse code = Keys.Enter) Then
                Dim e As New KeyEventArgs(keyData)
                RaiseEvent GridKey(Me, e)
                If e.Handled Then Return True
            End If
            Return MyBase.ProcessDialogKey(keyData)
        End Function
    End Class

    ''' <summary>Appearance that a grid gives to rows (or cells of one column) for which its rule holds.</summary>
    Public Class GridFormatRule
        Public Property Name As String
        Public Property ApplyToRow As Boolean
        Public Property Column As Columns.GridColumn
        Public Property Enabled As Boolean = True
        Public Property Rule As XtraEditors.FormatConditionRuleBase
    End Class

    Public Class GridFormatRuleCollection
        Inherits List(Of GridFormatRule)
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Columns
    Public Enum FixedStyle
        None
        Left
        Right
    End Enum

    Public Class OptionsColumn
        Public Property AllowEdit As Boolean = True
        Public Property AllowFocus As Boolean = True
        Public Property AllowGroup As Utils.DefaultBoolean = Utils.DefaultBoolean.Default
        Public Property AllowMove As Boolean = True
        Public Property AllowSize As Boolean = True
        Public Property AllowSort As Utils.DefaultBoolean = Utils.DefaultBoolean.Default
        Public Property FixedWidth As Boolean
        Public Property [ReadOnly] As Boolean
        Public Property ShowCaption As Boolean = True
        Public Property ShowInCustomizationForm As Boolean = True
        Public Property TabStop As Boolean = True
    End Class

    Public Class OptionsColumnFilter
        Public Property AllowFilter As Boolean = True
        Public Property AllowAutoFilter As Boolean = True
    End Class

    ''' <summary>One column of a GridView: the field it shows and how.</summary>
    Public Class GridColumn
        Inherits Component

        Private _caption As String = ""
        Private _visible As Boolean
        Private _visibleIndex As Integer = -1
        Private _width As Integer = 75

        Public Property Name As String = ""
        Public Property FieldName As String = ""
        Public Property MinWidth As Integer = 20
        Public Property MaxWidth As Integer
        Public Property Fixed As FixedStyle
        Public Property OptionsColumn As New OptionsColumn
        Public Property OptionsFilter As New OptionsColumnFilter
        Public Property AppearanceCell As New Utils.AppearanceObject
        Public Property AppearanceHeader As New Utils.AppearanceObject
        Public Property DisplayFormat As New Utils.FormatInfo
        Public Property ColumnEdit As RepositoryItem
        Public Property ToolTip As String
        Public Property UnboundExpression As String = ""
        Public Property UnboundType As Data.UnboundColumnType
        Public Property SortMode As ColumnSortMode
        Public Property SortOrder As Data.ColumnSortOrder
        Public Property Tag As Object
        Public Property View As Views.Base.ColumnView

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = value
                Changed()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                If value = _visible Then Return
                _visible = value
                If value AndAlso _visibleIndex < 0 AndAlso View IsNot Nothing Then
                    _visibleIndex = View.Columns.Where(Function(c) c.Visible AndAlso c IsNot Me).Select(Function(c) c.VisibleIndex).DefaultIfEmpty(-1).Max() + 1
                End If
                If Not value Then _visibleIndex = -1
                Changed()
            End Set
        End Property

        Public Property VisibleIndex As Integer
            Get
                Return _visibleIndex
            End Get
            Set(value As Integer)
                _visibleIndex = value
                _visible = value >= 0
                Changed()
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return _width
            End Get
            Set(value As Integer)
                _width = value
                Changed()
            End Set
        End Property

        Public ReadOnly Property AbsoluteIndex As Integer
            Get
                Return If(View Is Nothing, -1, View.Columns.IndexOf(Me))
            End Get
        End Property

        Public ReadOnly Property GetCaption As String
            Get
                Return If(String.IsNullOrEmpty(_caption), FieldName, _caption)
            End Get
        End Property

        Public Sub BestFit()
            If View IsNot Nothing Then View.BestFitColumn(Me)
        End Sub

        Private Sub Changed()
            If View IsNot Nothing Then View.LayoutChanged()
        End Sub

        Public Overrides Function ToString() As String
            Return GetCaption
        End Function
    End Class

    Public Class GridColumnCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridColumn)

        Private ReadOnly _view As Views.Base.ColumnView

        Friend Sub New(view As Views.Base.ColumnView)
            _view = view
        End Sub

        Public Sub AddRange(columns As GridColumn())
            For Each c In columns
                Add(c)
            Next
        End Sub

        Public Function AddField(fieldName As String) As GridColumn
            Dim c As New GridColumn With {.FieldName = fieldName, .Name = "col" & fieldName}
            Add(c)
            Return c
        End Function

        Public Function AddVisible(fieldName As String, Optional caption As String = Nothing) As GridColumn
            Dim c = AddField(fieldName)
            c.Caption = If(caption, fieldName)
            c.Visible = True
            Return c
        End Function

        Public Function ColumnByFieldName(fieldName As String) As GridColumn
            Return Me.FirstOrDefault(Function(c) String.Equals(c.FieldName, fieldName, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Function ColumnByName(name As String) As GridColumn
            Return Me.FirstOrDefault(Function(c) String.Equals(c.Name, name, StringComparison.OrdinalIgnoreCase))
        End Function

        ''' <summary>The column bound to a field (or, failing that, with that name).</summary>
        Default Public Overloads ReadOnly Property Item(fieldName As String) As GridColumn
            Get
                Return If(ColumnByFieldName(fieldName), ColumnByName(fieldName))
            End Get
        End Property

        Protected Overrides Sub InsertItem(index As Integer, item As GridColumn)
            item.View = _view
            MyBase.InsertItem(index, item)
            _view.LayoutChanged()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Me(index).View = Nothing
            MyBase.RemoveItem(index)
            _view.LayoutChanged()
        End Sub

        Protected Overrides Sub ClearItems()
            For Each c In Me
                c.View = Nothing
            Next
            MyBase.ClearItems()
            _view.LayoutChanged()
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Localization
    Public Enum GridStringId
        MenuColumnSortAscending
        MenuColumnSortDescending
        MenuColumnClearSorting
        MenuColumnGroup
        MenuColumnUnGroup
        MenuColumnGroupBox
        MenuColumnColumnCustomization
        MenuColumnCustomization
        MenuColumnBestFit
        MenuColumnBestFitAllColumns
        MenuColumnRemoveColumn
        MenuColumns
        MenuColumnFilterEditor
        MenuColumnAutoFilterRowShow
        MenuColumnFindFilterShow
    End Enum

    ''' <summary>The texts the grid shows in its menus.</summary>
    Public Class GridLocalizer
        Public Shared Property Active As New GridLocalizer

        Public Overridable Function GetLocalizedString(id As GridStringId) As String
            Select Case id
                Case GridStringId.MenuColumnSortAscending : Return "Sort Ascending"
                Case GridStringId.MenuColumnSortDescending : Return "Sort Descending"
                Case GridStringId.MenuColumnClearSorting : Return "Clear Sorting"
                Case GridStringId.MenuColumnGroup : Return "Group By This Column"
                Case GridStringId.MenuColumnUnGroup : Return "UnGroup"
                Case GridStringId.MenuColumnGroupBox : Return "Group By Box"
                Case GridStringId.MenuColumnColumnCustomization, GridStringId.MenuColumnCustomization : Return "Column Chooser"
                Case GridStringId.MenuColumnBestFit : Return "Best Fit"
                Case GridStringId.MenuColumnBestFitAllColumns : Return "Best Fit (all columns)"
                Case GridStringId.MenuColumnRemoveColumn : Return "Hide This Column"
                Case GridStringId.MenuColumns : Return "Columns"
                Case GridStringId.MenuColumnFilterEditor : Return "Filter Editor..."
                Case GridStringId.MenuColumnAutoFilterRowShow : Return "Show Auto Filter Row"
                Case GridStringId.MenuColumnFindFilterShow : Return "Show Find Panel"
            End Select
            Return id.ToString()
        End Function
    End Class
End Namespace
