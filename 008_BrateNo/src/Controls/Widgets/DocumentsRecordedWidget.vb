' Shows a dashboard count of recorded documents, filtered by a date range, a filter type with its
' value, an instrument and a source, and keeps the filter choices in the saved dashboard layout.
' The count is taken on a BackgroundWorker from a DocumentsRecordedCriteria that _BuildCriteria
' builds on the UI thread, and _UpdateLabel animates the result onto the label. Filter changes,
' the refresh timer and the constructor all start that worker. The flags ComboboxesLoading,
' IsUpdating and SettingFromSerialization stop event handlers from counting or saving while lists
' are loading, a count is running or a layout is being restored. When a layout loads, the
' serializable property setters hold the values in fields, and HandleLayoutLoaded then applies
' them to the combo boxes.
Imports DevExpress.Utils.Serializing
Imports BrateNo.Controls.Core
Imports BrateNo.Common
Imports BrateNo.Common.Core
Imports BrateNo.Common.Core.Extensions
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Events
Imports BrateNo.Common.POCO.Lookups
Imports BrateNo.Common.Enums
Imports BrateNo.Services

Namespace BrateNo.Controls.Widgets
Public Class DocumentsRecordedWidget
    Inherits Controls.Core.AWidget

#Region "Public Properties"
    ''' <summary>
    ''' This value will be used when outputting the document to the dashboard view for the user.
    ''' </summary>
    ''' <value>The selected date range.</value>
    ''' <returns>Returns an Integer value.</returns>
    ''' <remarks></remarks>
    <XtraSerializableProperty(XtraSerializationVisibility.Visible)>
    Public Property SelectedDateRange() As Integer
        Get
            ' The getter reads the live combo box, so a save writes the current selection, while
            ' the setter only stores the value for HandleLayoutLoaded to apply later.
            Return ComboBoxDateFilter.SelectedValue
        End Get
        Set(ByVal value As Integer)
            _serializationDateRange = value
        End Set
    End Property

    ''' <summary>
    ''' This value will be used when outputting the document to the dashboard view for the user.
    ''' </summary>
    ''' <value>The selected filter type.</value>
    ''' <returns>Returns an Integer value.</returns>
    ''' <remarks></remarks>
    <XtraSerializableProperty(XtraSerializationVisibility.Visible)>
    Public Property SelectedFilterType() As Integer
        Get
            Return ComboBoxFilterTypes.SelectedValue
        End Get
        Set(ByVal value As Integer)
            _serializationFilterType = value
            ' A non-zero value means a real item will be selected, so the combo box loses the gray
            ' italic style that marks the prompt item.
            If value <> 0 Then
                ComboBoxFilterTypes.Font = New Font(Me.Font.FontFamily, Me.Font.Size, FontStyle.Regular)
                ComboBoxFilterTypes.ForeColor = Color.Black
            End If
        End Set
    End Property

    ''' <summary>
    ''' This value will be used when outputting the document to the dashboard view for the user.
    ''' </summary>
    ''' <value>The selected filter value.</value>
    ''' <returns>Returns an Integer value.</returns>
    ''' <remarks></remarks>
    <XtraSerializableProperty(XtraSerializationVisibility.Visible)>
    Public Property SelectedFilterValue() As Integer
        Get
            Return ComboBoxSelectedFilter.SelectedValue
        End Get
        Set(ByVal value As Integer)
            _serializationFilterValue = value
            If value <> 0 Then
                ComboBoxSelectedFilter.Font = New Font(Me.Font.FontFamily, Me.Font.Size, FontStyle.Regular)
                ComboBoxSelectedFilter.ForeColor = Color.Black
            End If
        End Set
    End Property

    ''' <summary>
    ''' This value will be used when outputting the document to the dashboard view for the user.
    ''' </summary>
    ''' <value>The selected instrument.</value>
    ''' <returns>Returns an Integer value.</returns>
    ''' <remarks></remarks>
    <XtraSerializableProperty(XtraSerializationVisibility.Visible)>
    Public Property SelectedInstrument() As Integer
        Get
            Return ComboBoxInstrumentFilter.SelectedValue
        End Get
        Set(ByVal value As Integer)
            _serializationInstrument = value
            If value <> 0 Then
                ComboBoxInstrumentFilter.Font = New Font(Me.Font.FontFamily, Me.Font.Size, FontStyle.Regular)
                ComboBoxInstrumentFilter.ForeColor = Color.Black
            End If
        End Set
    End Property

    ''' <summary>
    ''' This value will be used when outputting the document to the dashboard view for the user.
    ''' </summary>
    ''' <value>The selected source.</value>
    ''' <returns>Returns an Integer value.</returns>
    ''' <remarks></remarks>
    <XtraSerializableProperty(XtraSerializationVisibility.Visible)>
    Public Property SelectedSource() As Integer
        Get
            Return ComboBoxSourceFilter.SelectedValue
        End Get
        Set(ByVal value As Integer)
            _serailzationSource = value
            If value <> 0 Then
                ComboBoxSourceFilter.Font = New Font(Me.Font.FontFamily, Me.Font.Size, FontStyle.Regular)
                ComboBoxSourceFilter.ForeColor = Color.Black
            End If
        End Set
    End Property
#End Region

#Region "Private Properties"
    ''' <summary>
    ''' Drives the fade-out, text swap and fade-in of the count label in _UpdateLabel.
    ''' </summary>
    Private Property AnimationManager As AnimationManager
    ''' <summary>
    ''' This gets set to true while combo boxes are loading, as to prevent the combo box selection
    ''' changed event from firing while loading the initial data into the combo boxes.
    ''' </summary>
    ''' <value>True or False</value>
    ''' <returns>Returns a boolean value</returns>
    ''' <remarks></remarks>
    Private Property ComboboxesLoading As Boolean
    ''' <summary>
    ''' True from the moment the constructor or the refresh timer starts a count until the worker
    ''' completes; while it is True, a filter change neither counts nor saves.
    ''' </summary>
    Private Property IsUpdating As Boolean
    Private Property RefreshTimer As Timer
    ''' <summary>
    ''' True only while HandleLayoutLoaded pushes restored values into the combo boxes, so the
    ''' change handlers neither count nor save the dashboard during the restore.
    ''' </summary>
    Private Property SettingFromSerialization As Boolean
    Private Property UserDepartments As List(Of Integer)
    Private Property Worker As System.ComponentModel.BackgroundWorker

    ''' <summary>
    ''' Values received from layout deserialization, held here because the combo boxes have no lists
    ''' to select from until HandleLayoutLoaded runs.
    ''' </summary>
    Private _serailzationSource, _
            _serializationInstrument, _
            _serializationFilterValue, _
            _serializationFilterType, _
            _serializationDateRange As Integer
    ''' <summary>
    ''' Set when a filter change arrives while the worker is busy, so _Worker_WorkerCompleted runs
    ''' one more count with the filters as they are by then.
    ''' </summary>
    Private _countPending As Boolean
#End Region

#Region "Constructor"
    ''' <summary>
    ''' When calculateTotal is False, no count starts here, and the first count comes from
    ''' HandleLayoutLoaded or the refresh timer.
    ''' </summary>
    Public Sub New(ByVal calculateTotal As Boolean)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.DisplayViewHeight = 330

        'Get current user departments
        Dim us As New UserService(SqlConnectionString)
        Me.UserDepartments = us.GetUserDepartments(CurrentUser.UserID)

        AnimationManager = New AnimationManager()
        Me.AllowResize = False
        Me.Caption = "Documents Recorded"
        Me.ControlType = BrateNo.Common.Enums.WidgetControls.DocumentsRecorded
        Me.Size = New Size(Me.Size.Width, Me.DisplayViewHeight)
        Me.ConfigureSecurityKey = "current_dash_config"

        ' setup background worker
        Me.Worker = New System.ComponentModel.BackgroundWorker()
        ' DoWork runs off the UI thread and RunWorkerCompleted comes back to the UI thread, where
        ' the label can be updated.
        AddHandler Worker.DoWork, AddressOf _Worker_DoWork
        AddHandler Worker.RunWorkerCompleted, AddressOf _Worker_WorkerCompleted

        ' The lists are loaded before the first count so that _BuildCriteria reads real
        ' selections; the date list starts on Today.
        Me._initializeComboBoxes()

        If calculateTotal = True Then
            Me.IsUpdating = True
            ' The criteria are built here on the UI thread and handed to the worker, so the
            ' background thread never reads the combo boxes.
            Me.Worker.RunWorkerAsync(Me._BuildCriteria)
        End If

        Me.RefreshTimer = New Timer()
        ' Windows Forms timer intervals are in milliseconds, so the count refreshes every five
        ' minutes.
        Me.RefreshTimer.Interval = 300000
        Me.RefreshTimer.Start()
        Me.ActiveControl = ComboBoxDateFilter

        AddHandler Me.RefreshTimer.Tick, AddressOf _Handle_RefreshTimer_Tick
    End Sub

    ''' <summary>
    ''' Applies the restored filters and then counts synchronously on the UI thread, so the label
    ''' shows the restored result without waiting for the timer.
    ''' </summary>
    Public Overrides Sub HandleLayoutLoaded()
        'call setter for date filter
        Me.SettingFromSerialization = True
        Me.ComboBoxDateFilter.SelectedValue = Me._serializationDateRange
        ' The filter type is set before the filter value because its change handler loads the list
        ' that the filter value selects from.
        Me.ComboBoxFilterTypes.SelectedValue = Me._serializationFilterType
        ' Selecting the filter value reloads the instrument list, which is why the instrument is
        ' assigned after it.
        Me.ComboBoxSelectedFilter.SelectedValue = Me._serializationFilterValue
        Me.ComboBoxInstrumentFilter.SelectedValue = Me._serializationInstrument
        Me.ComboBoxSourceFilter.SelectedValue = Me._serailzationSource
        Me.SettingFromSerialization = False

        ' Restored non-zero selections are shown in the regular style rather than the gray prompt
        ' style.
        If Me._serializationFilterType > 0 Then
            ComboBoxFilterTypes.Font = New Font(Me.Font.FontFamily, Me.Font.Size, FontStyle.Regular)
            ComboBoxFilterTypes.ForeColor = Color.Black
        End If

        If Me._serializationFilterValue > 0 Then
            ComboBoxSelectedFilter.Font = New Font(Me.Font.FontFamily, Me.Font.Size, FontStyle.Regular)
            ComboBoxSelectedFilter.ForeColor = Color.Black
        End If

        If Me._serializationInstrument > 0 Then
            ComboBoxInstrumentFilter.Font = New Font(Me.Font.FontFamily, Me.Font.Size, FontStyle.Regular)
            ComboBoxInstrumentFilter.ForeColor = Color.Black
        End If

        If Me._serailzationSource > 0 Then
            ComboBoxSourceFilter.Font = New Font(Me.Font.FontFamily, Me.Font.Size, FontStyle.Regular)
            ComboBoxSourceFilter.ForeColor = Color.Black
        End If

        Me.ActiveControl = ComboBoxDateFilter

        Dim documentCount = Me._GetResult(Me._BuildCriteria)
        Me._UpdateLabel(documentCount)
    End Sub

    ''' <summary>
    ''' Left empty so the base configuration panel never appears; the filters are edited on the
    ''' widget itself.
    ''' </summary>
    Public Overrides Sub ShowConfiguration()
        ' Remove base pnlConfiguration implementation so it doesn't show.
    End Sub

    Public Overrides Sub ShowUserView()
        If Me.WidgetDocument IsNot Nothing Then
            Me.WidgetDocument.Height = Me.DisplayViewHeight
            Me.SetAllowResizeDocument()
        End If
        Me.PanelView.Visible = True
    End Sub

    Public Overrides ReadOnly Property IsConfigurable As Boolean
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Turns all five filter combo boxes on or off together once the layout has loaded.
    ''' </summary>
    Public Overrides Sub PostLoadLayoutProcessing(ByVal isEnabled As Boolean)
        Me.ComboBoxDateFilter.Enabled = isEnabled
        Me.ComboBoxFilterTypes.Enabled = isEnabled
        Me.ComboBoxSelectedFilter.Enabled = isEnabled
        Me.ComboBoxInstrumentFilter.Enabled = isEnabled
        Me.ComboBoxSourceFilter.Enabled = isEnabled
    End Sub
#End Region

#Region "Form Events"
    ''' <summary>
    ''' All of these events below will recalculate the total and update the total for whatever unique
    ''' value is needed. From dates to departments etc.
    ''' </summary>
    ''' <param name="sender"> </param>
    ''' <param name="e"> </param>
    Private Sub ComboBoxDateFilter_SelectedValueChanged(sender As System.Object, e As System.EventArgs) Handles ComboBoxDateFilter.SelectedValueChanged
        Me._HandleComboboxValueChanged()
    End Sub

    ''' <summary>
    ''' While the list is open, the combo box uses the normal style; DropDownClosed puts the prompt
    ''' style back if the prompt item is still chosen.
    ''' </summary>
    Private Sub ComboBoxSelectedFilter_DropDown(sender As System.Object, e As System.EventArgs) Handles ComboBoxSelectedFilter.DropDown
        Me._HandleComboBoxDropDown(ComboBoxSelectedFilter)
    End Sub

    Private Sub ComboBoxSelectedFilter_DropDownClosed(sender As System.Object, e As System.EventArgs) Handles ComboBoxSelectedFilter.DropDownClosed
        Me._HandleComboBoxDropDownClosed(ComboBoxSelectedFilter)
    End Sub

    Private Sub ComboBoxFilterTypes_DropDown(sender As System.Object, e As System.EventArgs) Handles ComboBoxFilterTypes.DropDown
        Me._HandleComboBoxDropDown(ComboBoxFilterTypes)
    End Sub

    Private Sub ComboBoxFilterTypes_DropDownClosed(sender As System.Object, e As System.EventArgs) Handles ComboBoxFilterTypes.DropDownClosed
        Me._HandleComboBoxDropDownClosed(ComboBoxFilterTypes)
    End Sub

    ''' <summary>
    ''' The instrument list depends on the department, book type or instrument group chosen here, so
    ''' it is rebuilt before the count is requested.
    ''' </summary>
    Private Sub ComboBoxSelectedFilter_SelectedValueChanged(sender As System.Object, e As System.EventArgs) Handles ComboBoxSelectedFilter.SelectedValueChanged
        'Load instrument filters when department filter is changed
        Me._LoadInstrumentFilters()

        Me._HandleComboboxValueChanged()
    End Sub

    ''' <summary>
    ''' Loads the value list that matches the chosen filter type; the type that selects nothing
    ''' clears that list instead.
    ''' </summary>
    Private Sub ComboBoxFilterTypes_SelectedValueChanged(sender As System.Object, e As System.EventArgs) Handles ComboBoxFilterTypes.SelectedValueChanged
        Dim reset As Boolean

        If ComboBoxFilterTypes.SelectedValue = DocumentsRecordedFilterTypes.Department Then
            Me._loadDepartmentFilters()
        ElseIf ComboBoxFilterTypes.SelectedValue = DocumentsRecordedFilterTypes.BookType Then
            Me._loadBookTypeFilters()
        ElseIf ComboBoxFilterTypes.SelectedValue = DocumentsRecordedFilterTypes.InstrumentGroups Then
            Me._loadInstrumentGroupFilters()
        Else
            ComboBoxSelectedFilter.DataSource = Nothing
            reset = True
        End If

        ' After a cleared list, _HandleComboboxValueChanged counts and saves; after a reload only
        ' the save happens here, and none happens during a layout restore.
        If reset = True Then
            Me._HandleComboboxValueChanged()
        Else
            If Me.SettingFromSerialization = False Then Me._SaveDashboard()
        End If
    End Sub

    Private Sub ComboBoxSourceFilter_DropDown(sender As System.Object, e As System.EventArgs) Handles ComboBoxSourceFilter.DropDown
        Me._HandleComboBoxDropDown(ComboBoxSourceFilter)
    End Sub

    Private Sub ComboBoxSourceFilter_DropDownClosed(sender As System.Object, e As System.EventArgs) Handles ComboBoxSourceFilter.DropDownClosed
        Me._HandleComboBoxDropDownClosed(ComboBoxSourceFilter)
    End Sub

    ''' <summary>
    ''' This handler listens to SelectedIndexChanged while the other filters listen to
    ''' SelectedValueChanged; both route to the same recount.
    ''' </summary>
    Private Sub ComboBoxSourceFilter_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboBoxSourceFilter.SelectedIndexChanged
        Me._HandleComboboxValueChanged()
    End Sub

    Private Sub ComboBoxInstrumentFilter_DropDown(sender As System.Object, e As System.EventArgs) Handles ComboBoxInstrumentFilter.DropDown
        Me._HandleComboBoxDropDown(ComboBoxInstrumentFilter)
    End Sub

    Private Sub ComboBoxInstrumentFilter_DropDownClosed(sender As System.Object, e As System.EventArgs) Handles ComboBoxInstrumentFilter.DropDownClosed
        Me._HandleComboBoxDropDownClosed(ComboBoxInstrumentFilter)
    End Sub

    Private Sub ComboBoxInstrumentFilter_SelectedValueChanged(sender As System.Object, e As System.EventArgs) Handles ComboBoxInstrumentFilter.SelectedValueChanged
        Me._HandleComboboxValueChanged()
    End Sub

    Private Sub _Handle_RefreshTimer_Tick(sender As System.Object, e As System.EventArgs)
        ' The worker completes on this thread, so skip this tick while a count is still running.
        If Me.IsUpdating = True OrElse Me.Worker.IsBusy Then
            Return
        End If
        Me.IsUpdating = True
        Me.Worker.RunWorkerAsync(Me._BuildCriteria)
    End Sub

    ''' <summary>
    ''' A failed, empty or non-numeric result leaves the label as it is, but IsUpdating is still
    ''' cleared so later changes and ticks can count again.
    ''' </summary>
    Private Sub _Worker_WorkerCompleted(sender As System.Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)
        If e.Error Is Nothing AndAlso e.Result IsNot Nothing AndAlso IsNumeric(e.Result) Then
            Me._UpdateLabel(CInt(e.Result))
        End If

        Me.IsUpdating = False

        ' A filter change made while this count ran is counted now with the current filters.
        If Me._countPending Then
            Me._countPending = False
            Me.Worker.RunWorkerAsync(Me._BuildCriteria)
        End If
    End Sub

    ''' <summary>
    ''' Runs on a worker thread and only reads the criteria object, never a control.
    ''' </summary>
    Private Sub _Worker_DoWork(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs)
        Dim criteria = TryCast(e.Argument, DocumentsRecordedCriteria)

        If criteria IsNot Nothing Then
            e.Result = Me._GetResult(criteria)
        End If
    End Sub
#End Region

#Region "Private Methods"
    ''' <summary>
    ''' Turns the current combo box selections into query criteria; an unset or unknown date choice
    ''' falls back to today only.
    ''' </summary>
    Private Function _BuildCriteria() As DocumentsRecordedCriteria
        Dim criteria As New DocumentsRecordedCriteria

        If ComboBoxDateFilter.SelectedValue IsNot Nothing Then
            If ComboBoxDateFilter.SelectedValue = DocumentsRecordedDateFilters.Today Then
                criteria.BeginDate = Today.BeginningOfDay
                criteria.Enddate = Today.EndOfDay
            ElseIf ComboBoxDateFilter.SelectedValue = DocumentsRecordedDateFilters.Yesterday Then
                criteria.BeginDate = Today.AddDays(-1).BeginningOfDay
                criteria.Enddate = Today.AddDays(-1).EndOfDay
            ElseIf ComboBoxDateFilter.SelectedValue = DocumentsRecordedDateFilters.ThisWeek Then
                criteria.BeginDate = Today.BeginningOfWeek
                criteria.Enddate = Today.EndOfWeek
            ElseIf ComboBoxDateFilter.SelectedValue = DocumentsRecordedDateFilters.LastWeek Then
                ' The week range is moved back seven days as a whole, so last week has the same
                ' start and end weekdays as this week.
                criteria.BeginDate = Today.BeginningOfWeek.AddDays(-7)
                criteria.Enddate = Today.EndOfWeek.AddDays(-7)
            ElseIf ComboBoxDateFilter.SelectedValue = DocumentsRecordedDateFilters.LastMonthThroughThisDate Then
                ' The range starts on the first day of last month and ends on the same day number
                ' in last month; run on the 15th, it covers the 1st to the 15th of the previous
                ' month, and on the 31st AddMonths moves to that month's last day.
                criteria.BeginDate = Today.AddMonths(-1).BeginningOfMonth
                criteria.Enddate = Today.AddMonths(-1).EndOfDay
            ElseIf ComboBoxDateFilter.SelectedValue = DocumentsRecordedDateFilters.ThisMonth Then
                criteria.BeginDate = Today.BeginningOfMonth
                criteria.Enddate = Today.EndOfDay
            ElseIf ComboBoxDateFilter.SelectedValue = DocumentsRecordedDateFilters.LastMonth Then
                criteria.BeginDate = Today.AddMonths(-1).BeginningOfMonth
                criteria.Enddate = Today.AddMonths(-1).EndOfMonth
            ElseIf ComboBoxDateFilter.SelectedValue = DocumentsRecordedDateFilters.ThisYear Then
                criteria.BeginDate = Today.BeginningOfYear
                criteria.Enddate = Today.EndOfDay
            ElseIf ComboBoxDateFilter.SelectedValue = DocumentsRecordedDateFilters.LastYear Then
                criteria.BeginDate = Today.AddYears(-1).BeginningOfYear
                criteria.Enddate = Today.AddYears(-1).EndOfYear
            ElseIf ComboBoxDateFilter.SelectedValue = DocumentsRecordedDateFilters.LastYearThroughThisDate Then
                ' The range works the same way one year back: from the start of last year to
                ' today's date in last year.
                criteria.BeginDate = Today.AddYears(-1).BeginningOfYear
                criteria.Enddate = Today.AddYears(-1).EndOfDay
            Else
                criteria.BeginDate = Today.BeginningOfDay
                criteria.Enddate = Today.EndOfDay
            End If
        Else
            criteria.BeginDate = Today.BeginningOfDay
            criteria.Enddate = Today.EndOfDay
        End If

        ' Only the one criteria field that matches the filter type gets the second combo box
        ' value, so the department, book type and instrument group filters are never set together.
        If ComboBoxFilterTypes.SelectedValue = DocumentsRecordedFilterTypes.Department Then
            criteria.DepartmentFilter = If(ComboBoxSelectedFilter.SelectedValue IsNot Nothing, ComboBoxSelectedFilter.SelectedValue, Nothing)
        ElseIf ComboBoxFilterTypes.SelectedValue = DocumentsRecordedFilterTypes.BookType Then
            criteria.BookTypeFilter = If(ComboBoxSelectedFilter.SelectedValue IsNot Nothing, ComboBoxSelectedFilter.SelectedValue, Nothing)
        ElseIf ComboBoxFilterTypes.SelectedValue = DocumentsRecordedFilterTypes.InstrumentGroups Then
            criteria.InstrumentGroupFilter = If(ComboBoxSelectedFilter.SelectedValue IsNot Nothing, ComboBoxSelectedFilter.SelectedValue, Nothing)
        End If

        ' Instrument and source apply whatever the filter type is, and are copied as they stand,
        ' prompt item included.
        criteria.InstrumentFilter = If(ComboBoxInstrumentFilter.SelectedValue IsNot Nothing, ComboBoxInstrumentFilter.SelectedValue, Nothing)
        criteria.SourceFilter = If(ComboBoxSourceFilter.SelectedValue IsNot Nothing, ComboBoxSourceFilter.SelectedValue, Nothing)

        Return criteria
    End Function

    ''' <summary>
    ''' Shared by the worker and by HandleLayoutLoaded; each call opens a new DocumentService, and a
    ''' Nothing criteria skips the query, so VB returns the Integer default of 0.
    ''' </summary>
    Private Function _GetResult(ByVal criteria As DocumentsRecordedCriteria) As Integer
        If criteria IsNot Nothing Then
            Dim service = New DocumentService(SqlConnectionString)
            Return service.GetDocumentsRecordedCount(criteria)
        End If
    End Function

    Private Sub _HandleComboBoxDropDown(ByVal targetCombo As ComboBox)
        targetCombo.Font = New Font(Me.Font.FontFamily, Me.Font.Size, FontStyle.Regular)
        targetCombo.ForeColor = Color.Black
    End Sub

    ''' <summary>
    ''' Index 0 is the prompt item, so only a closed list still on it goes back to gray italic.
    ''' </summary>
    Private Sub _HandleComboBoxDropDownClosed(ByVal targetCombo As ComboBox)
        If targetCombo.SelectedIndex = 0 Then
            targetCombo.Font = New Font(Me.Font.FontFamily, Me.Font.Size, FontStyle.Italic)
            targetCombo.ForeColor = Color.Gray
        End If
    End Sub

    ''' <summary>
    ''' Counts and saves only when no list is loading, no constructor or timer count is running and
    ''' no layout is being restored.
    ''' </summary>
    Private Sub _HandleComboboxValueChanged()
        If Me.ComboboxesLoading = False AndAlso Me.IsUpdating = False _
                    AndAlso Me.SettingFromSerialization = False Then
            ' RunWorkerAsync throws while the worker is still busy. That exception is caught, and
            ' a change made during a running count is counted when that count completes. It is
            ' still saved now.
            Try
                Me.Worker.RunWorkerAsync(Me._BuildCriteria)
            Catch ex As Exception
                If Me.Worker.IsBusy Then Me._countPending = True
            End Try

            Me._SaveDashboard()
        End If
    End Sub

    ''' <summary>
    ''' ComboboxesLoading stays True while all three fixed lists are bound, so the
    ''' SelectedValueChanged events raised by binding do not start counts or saves.
    ''' </summary>
    Private Sub _initializeComboBoxes()
        Me.ComboboxesLoading = True
        Me._loadDateFilters()
        Me._loadFilterTypes()
        Me._loadDocumentSourceFilters()
        Me.ComboboxesLoading = False
    End Sub

    ''' <summary>
    ''' Skips the reload entirely when ComboboxesLoading is already True.
    ''' </summary>
    Private Sub _loadBookTypeFilters()
        If Me.ComboboxesLoading = False Then
            Me.ComboboxesLoading = True
            Dim service = New DocumentService(SqlConnectionString)
            ' The service puts a prompt item first, which is why the list is styled gray italic
            ' right after binding.
            Dim filters = New BookTypeCriteria() With {.IncludeAdditionalItemFirst = True, .AdditionalFirstItemText = "Select Book Type"}
            Dim dtFilters = service.GetBookTypeComboBoxItems(filters)

            ComboBoxSelectedFilter.DisplayMember = "DisplayText"
            ComboBoxSelectedFilter.ValueMember = "Value"
            ComboBoxSelectedFilter.DataSource = dtFilters
            ComboBoxSelectedFilter.Font = New Font(Me.Font.FontFamily, Me.Font.Size, FontStyle.Italic)
            ComboBoxSelectedFilter.ForeColor = Color.Gray

            Me.ComboboxesLoading = False
        End If
    End Sub

    ''' <summary>
    ''' Dont load all departments, load only departments eligible for the user
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub _loadDepartmentFilters()
        Me.ComboboxesLoading = True

        Dim service = New DepartmentService(SqlConnectionString)
        ' The query is built from the current user's ID, so the list holds only departments
        ' returned for that user.
        Dim filters = New DepartmentCriteria() With {.UserId = CurrentUser.UserID, .IncludeAdditionalItemFirst = True, .AdditionalFirstItemText = "Select Department"}
        Dim items = service.GetDepartmentsForSelection(filters)

        ComboBoxSelectedFilter.DisplayMember = "DisplayText"
        ComboBoxSelectedFilter.ValueMember = "Value"
        ComboBoxSelectedFilter.DataSource = items
        ComboBoxSelectedFilter.Font = New Font(Me.Font.FontFamily, Me.Font.Size, FontStyle.Italic)
        ComboBoxSelectedFilter.ForeColor = Color.Gray

        Me.ComboboxesLoading = False
    End Sub

    ''' <summary>
    ''' Builds one item per DocumentsRecordedDateFilters value, using its description as the text,
    ''' and selects Today; the list is not styled gray because a real range is always chosen.
    ''' </summary>
    Private Sub _loadDateFilters()
        Dim items As New List(Of StandardComboBoxItem)
        For Each value As DocumentsRecordedDateFilters In [Enum].GetValues(GetType(DocumentsRecordedDateFilters))
            items.Add(New StandardComboBoxItem(CInt(value), EnumHelpers.GetEnumDescription(value)))
        Next

        ComboBoxDateFilter.DisplayMember = "DisplayText"
        ComboBoxDateFilter.ValueMember = "Value"
        ComboBoxDateFilter.DataSource = items
        ComboBoxDateFilter.SelectedValue = DocumentsRecordedDateFilters.Today
    End Sub

    Private Sub _loadDocumentSourceFilters()
        Dim items As New List(Of StandardComboBoxItem)
        For Each value As DocumentsRecordedDocumentSourceFilters In [Enum].GetValues(GetType(DocumentsRecordedDocumentSourceFilters))
            items.Add(New StandardComboBoxItem(CInt(value), EnumHelpers.GetEnumDescription(value)))
        Next

        ComboBoxSourceFilter.DisplayMember = "DisplayText"
        ComboBoxSourceFilter.ValueMember = "Value"
        ComboBoxSourceFilter.DataSource = items
        ComboBoxSourceFilter.Font = New Font(Me.Font.FontFamily, Me.Font.Size, FontStyle.Italic)
        ComboBoxSourceFilter.ForeColor = Color.Gray
    End Sub

    Private Sub _loadFilterTypes()
        Dim items As New List(Of StandardComboBoxItem)
        For Each value As DocumentsRecordedFilterTypes In [Enum].GetValues(GetType(DocumentsRecordedFilterTypes))
            items.Add(New StandardComboBoxItem(CInt(value), EnumHelpers.GetEnumDescription(value)))
        Next

        ComboBoxFilterTypes.DisplayMember = "DisplayText"
        ComboBoxFilterTypes.ValueMember = "Value"
        ComboBoxFilterTypes.DataSource = items
        ComboBoxFilterTypes.Font = New Font(Me.Font.FontFamily, Me.Font.Size, FontStyle.Italic)
        ComboBoxFilterTypes.ForeColor = Color.Gray
    End Sub

    ''' <summary>
    ''' Rebuilds the instrument list for the current department, book type or instrument group, and
    ''' keeps the previous instrument only if it is still in the new list.
    ''' </summary>
    Private Sub _LoadInstrumentFilters()
        Me.ComboboxesLoading = True

        Dim service = New InstrumentService(SqlConnectionString)
        Dim filters = New InstrumentCriteria()
        ' The previous selection is read before the DataSource is replaced, because binding a new
        ' list changes SelectedValue.
        Dim instrumentSelection = CInt(If(ComboBoxInstrumentFilter.SelectedValue IsNot Nothing, ComboBoxInstrumentFilter.SelectedValue, 0))

        If ComboBoxFilterTypes.SelectedValue = DocumentsRecordedFilterTypes.Department Then
            ' A chosen department is sent as a one-item list and the other types as single values;
            ' a second filter of 0, the prompt, leaves the restriction as Nothing.
            filters.DepartmentFilters = If(ComboBoxSelectedFilter.SelectedValue <> 0, New List(Of Integer) From {CInt(ComboBoxSelectedFilter.SelectedValue)}, Nothing)
        ElseIf ComboBoxFilterTypes.SelectedValue = DocumentsRecordedFilterTypes.BookType Then
            filters.BookTypeFilter = If(ComboBoxSelectedFilter.SelectedValue <> 0, ComboBoxSelectedFilter.SelectedValue, Nothing)
        ElseIf ComboBoxFilterTypes.SelectedValue = DocumentsRecordedFilterTypes.InstrumentGroups Then
            filters.InstrumentGroupFilter = If(ComboBoxSelectedFilter.SelectedValue <> 0, ComboBoxSelectedFilter.SelectedValue, Nothing)
        End If

        filters.IncludeAdditionalItemFirst = True
        filters.AdditionalItemFirstText = "Select Instrument"
        filters.OnlyDocumentItems = True
        Dim dsFilters = service.GetInstrumentsForSelection(filters)

        'Assign the datasource before setting any value/text to it.
        ComboBoxInstrumentFilter.DisplayMember = "DisplayText"
        ComboBoxInstrumentFilter.ValueMember = "Value"
        ComboBoxInstrumentFilter.DataSource = dsFilters
        ComboBoxInstrumentFilter.Font = New Font(Me.Font.FontFamily, Me.Font.Size, FontStyle.Italic)
        ComboBoxInstrumentFilter.ForeColor = Color.Gray

        ' Instrument 7, for example, is selected again only if the new list still holds an item
        ' with value 7; otherwise the list stays on its prompt item in gray.
        If instrumentSelection <> 0 Then
            For Each dr As StandardComboBoxItem In dsFilters
                If dr.Value = instrumentSelection Then
                    ComboBoxInstrumentFilter.SelectedValue = instrumentSelection
                    ComboBoxInstrumentFilter.Font = New Font(Me.Font.FontFamily, Me.Font.Size, FontStyle.Regular)
                    ComboBoxInstrumentFilter.ForeColor = Color.Black
                    Exit For
                End If
            Next
        End If

        Me.ComboboxesLoading = False
    End Sub

    Private Sub _loadInstrumentGroupFilters()
        Me.ComboboxesLoading = True

        Dim service = New InstrumentService(SqlConnectionString)
        Dim filters = New InstrumentGroupCriteria() With {.IncludeAdditionalItemFirst = True, .AdditionalFirstItemText = "Select Instrument Group"}
        Dim dtFilters = service.GetInstrumentGroupComboBoxItems(filters)

        ComboBoxSelectedFilter.DisplayMember = "DisplayText"
        ComboBoxSelectedFilter.ValueMember = "Value"
        ComboBoxSelectedFilter.DataSource = dtFilters
        ComboBoxSelectedFilter.Font = New Font(Me.Font.FontFamily, Me.Font.Size, FontStyle.Italic)
        ComboBoxSelectedFilter.ForeColor = Color.Gray

        Me.ComboboxesLoading = False
    End Sub

    ''' <summary>
    ''' ComboboxesLoading is raised so that putting 0 into unset combo boxes does not start a count
    ''' from their change handlers.
    ''' </summary>
    Private Sub _SaveDashboard()
        Me.ComboboxesLoading = True

        ''A check  to display the default values if no value is chosen.
        If (ComboBoxDateFilter.SelectedValue Is Nothing) Then
            ComboBoxDateFilter.SelectedValue = 0
        End If

        If (ComboBoxSelectedFilter.SelectedValue Is Nothing) Then
            ComboBoxSelectedFilter.SelectedValue = 0
        End If

        If (ComboBoxInstrumentFilter.SelectedValue Is Nothing) Then
            ComboBoxInstrumentFilter.SelectedValue = 0
        End If

        Me.ComboboxesLoading = False

        ' Publishes WidgetSerializablePropertiesSaved; the values it stores come from the property
        ' getters, which read the combo boxes as they are now.
        BrateNo.Common.Core.AlbeTecModule.BrateNoEventAggregator.GetEvent(Of WidgetSerializablePropertiesSaved).Publish(0)
    End Sub

    ''' <summary>
    ''' The "n0" format adds group separators and no decimals, so 12345 is shown as 12,345 under a
    ''' culture that groups with commas.
    ''' </summary>
    Private Sub _UpdateLabel(ByVal documentCount As Integer)
        ' Clearing first drops any animation still running, so two updates close together do not
        ' overlap on the label.
        AnimationManager.Clear()
        Dim foreColor As Color = System.Drawing.SystemColors.ControlText
        Dim text As String = String.Format("{0:n0}", documentCount)

        ' The text is first faded into the background color over one second, then replaced while
        ' it cannot be seen, then faded back to the normal text color over one second.
        AnimationManager.Add(New AnimationSequence( _
             New DelayAnimation(TimeSpan.FromSeconds(0)), _
             New PropertyAnimation("ForeColor", LabelCount, LabelCount.BackColor, TimeSpan.FromSeconds(1), New ColorAnimator()), _
             New PropertyAnimation("Text", LabelCount, text), _
             New PropertyAnimation("ForeColor", LabelCount, foreColor, TimeSpan.FromSeconds(1), New ColorAnimator())))

        ' Shows when the label was last refreshed, in the local short time format.
        LabelUpdatedOn.Text = String.Format("Updated {0}", Now.ToShortTimeString)
    End Sub
#End Region

End Class
End Namespace
