' Provides a collapsible search bar for concealed pistol licenses. ShowBar fills the instrument
' and status lists and expands the bar. The search button, the Enter key or a caller's StartSearch
' then takes the criteria passed in, or builds them from the controls, and hands them to a
' BackgroundWorker, which runs SearchLicenses off the UI thread. On completion the results are
' stored and announced with the criteria through FoundConcealedLicenses. That event also fires
' with an empty list whenever results are cleared, so listeners reset before new rows arrive. The
' stored results feed the actions menu, which generates renewal notices as an asynchronous report.
Imports System.ComponentModel
Imports DevExpress.Utils.Menu
Imports BrateNo.Data.Criteria
Imports BrateNo.Common.Core.Extensions

Namespace BrateNo.Controls.GridSearchControls
Public Class ConcealedLicenseSearchControl
    Inherits BrateNo.Controls.Core.UserControlRunAsyncReportBase

#Region "Events"

    'event for when search is finished
    Public Event FoundConcealedLicenses(ByVal licenses As List(Of ConcealedPistolLicense), ByVal newCriteria As ConcealedLicenseSearchCriteria)

    'event for when search is being performed
    Public Event SearchStarted()

#End Region

#Region "Properties"

    ''' <summary>
    ''' Hidden from the property grid and kept out of designer-generated code, so criteria are only
    ''' set at run time; the getter recreates an empty criteria object if Nothing was assigned, so
    ''' readers never receive Nothing.
    ''' </summary>
    <ComponentModel.Browsable(False)>
    <ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property ConcealedLicenseCriteria As ConcealedLicenseSearchCriteria
        Get
            If _concealedLicenseCriteria Is Nothing Then _concealedLicenseCriteria = New ConcealedLicenseSearchCriteria()
            Return _concealedLicenseCriteria
        End Get
        Set(value As ConcealedLicenseSearchCriteria)
            _concealedLicenseCriteria = value
        End Set
    End Property

#End Region

#Region "Fields"

    ''' <summary>
    ''' Declared WithEvents so the DoWork and RunWorkerCompleted handlers below attach
    ''' automatically; IsBusy on this worker is what stops overlapping searches.
    ''' </summary>
    Private WithEvents _searcher As New BackgroundWorker
    Private WithEvents _actionsMenu As DXPopupMenu

    Private _concealedLicenseCriteria As ConcealedLicenseSearchCriteria = New ConcealedLicenseSearchCriteria()
    ''' <summary>
    ''' Holds the last result list; it is replaced by an empty list on every clear and by the
    ''' worker's result after a successful search, and the renewal-notice action reads it.
    ''' </summary>
    Private _searchResults As List(Of ConcealedPistolLicense)

#End Region

#Region "Constructors"

    ''' <summary>
    ''' The popup menu must exist before it is assigned as the drop-down button's menu, hence this
    ''' order.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        _InitActionsPopupMenu()
        DropDownButtonGridActions.DropDownControl = _actionsMenu
    End Sub

#End Region

#Region "Private Functions"

    ''' <summary>
    ''' Resets results and raises FoundConcealedLicenses with the empty list so subscribers clear
    ''' their grids; a default title is filled in only when none is set, keeping a caller's custom
    ''' title.
    ''' </summary>
    Private Sub _ClearResults()
        _searchResults = New List(Of ConcealedPistolLicense)
        If ConcealedLicenseCriteria.SearchTitle Is Nothing Then ConcealedLicenseCriteria.SearchTitle = "Concealed Pistol License Search"

        RaiseEvent FoundConcealedLicenses(_searchResults, ConcealedLicenseCriteria)

        ' Pumps pending messages so subscribers can repaint their cleared state before a search
        ' starts.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Only proceeds when at least one result has a non-blank InstrumentName, so an empty list or
    ''' rows without an instrument show the message instead; it relies on _searchResults having been
    ''' set by _ClearResults or a completed search.
    ''' </summary>
    Private Sub _HandleGenerateRenewalNotices(sender As Object, e As EventArgs)
        If _searchResults.Any(Function(result) Not String.IsNullOrWhiteSpace(result.InstrumentName)) Then
            Dim builder As New BrateNo.Classes.Options.SqlBuilder.CPLRenewalReportBuilder(_searchResults)
            _RunAndAppendReportsAsynchronously(Of BrateNo.Forms.ReportDialogs.CPLRenewalNoticesPreview)(builder, Nothing, ParentForm.ParentForm, "Retrieving renewal data...", "Generating renewal notices...", "Pistol License Renewals")
        Else
            MessageBox.Show("There are no search results to generate renewals from. Please perform a search first.", "No Results", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub _InitActionsPopupMenu()
        _actionsMenu = New DevExpress.Utils.Menu.DXPopupMenu()
        _actionsMenu.Items.Add(New DevExpress.Utils.Menu.DXMenuItem("Generate Renewal Notices", AddressOf _HandleGenerateRenewalNotices))
    End Sub

    ''' <summary>
    ''' Binds the status list by Name and Value; the blank first entry carries "0", and StartSearch
    ''' passes the selected Value as a string, so leaving status blank sends "0".
    ''' </summary>
    Private Sub _LoadStatuses()

        StatusComboBox.DisplayMember = "Name"
        StatusComboBox.ValueMember = "Value"

        Dim list As New List(Of NameValuePair)

        list.Add(New NameValuePair("", "0"))
        list.Add(New NameValuePair("Approved", "1"))
        list.Add(New NameValuePair("Denied", "2"))
        list.Add(New NameValuePair("Pending", "3"))
        list.Add(New NameValuePair("Revoked", "4"))
        list.Add(New NameValuePair("Suspended", "5"))

        StatusComboBox.DataSource = list

    End Sub

    ''' <summary>
    ''' Loads active instruments for the department named in the "concealed_license_deptid" option,
    ''' ordered by name; when that option is blank the combo is left unbound.
    ''' </summary>
    Private Sub _LoadInstruments()
        Dim deptid = AppOptions.GetOption("concealed_license_deptid")
        If Not String.IsNullOrWhiteSpace(deptid) Then
            Using dataContext As New ServerDataDC()
                Dim instruments = (From instrument In dataContext.Instruments
                                   Join depInstrument In dataContext.DeptInstruments _
                                       On instrument.InstrumentID Equals depInstrument.InstrumentID
                                   Where instrument.Active = True And _
                                         depInstrument.DeptID = CDbl(deptid)
                                   Order By instrument.Name
                                   Select instrument).ToList()

                ' A blank entry with InstrumentID -1 goes first so the user can choose no
                ' instrument.
                instruments.Insert(0, New Instrument() With {.InstrumentID = -1, .Name = ""})

                InstrumentComboBox.DisplayMember = "Name"
                InstrumentComboBox.ValueMember = "InstrumentID"
                InstrumentComboBox.DataSource = instruments
            End Using
        End If
    End Sub

#End Region

#Region "Public Functions"

    ''' <summary>
    ''' Resets every input to its empty state and sets each string search-type combo back to
    ''' "Contains"; it does not clear results, which ClearButton_Click does separately.
    ''' </summary>
    Public Sub ClearForm()

        DocNumberFromTextBox.Text = ""
        DocNumberToTextBox.Text = ""
        InstrumentComboBox.SelectedValue = 0

        ' An uninitialised Nullable(Of DateTime) has no value, so assigning it empties each date
        ' picker.
        Dim nullObj As Nullable(Of DateTime)

        RecordDateFromDatePicker.Date = nullObj
        RecordDateToDatePicker.Date = nullObj

        FirstNameSearchTypeComboBox.Text = "Contains"
        FirstNameTextBox.Text = ""

        IssueDateFromDatePicker.Date = nullObj
        IssueDateToDatePicker.Date = nullObj

        MiddleNameSearchTypeComboBox.Text = "Contains"
        MiddleNameTextBox.Text = ""

        BirthDateFromDatePicker.Date = nullObj
        BirthDateToDatePicker.Date = nullObj

        LastNameSearchTypeComboBox.Text = "Contains"
        LastNameTextBox.Text = ""

        ExpireDateFromDatePicker.Date = nullObj
        ExpireDateToDatePicker.Date = nullObj

        StatusComboBox.Text = ""

        BoardFromDatePicker.Date = nullObj
        BoardToDatePicker.Date = nullObj

        PermitNumberSearchTypeComboBox.Text = "Contains"
        PermitNumberTextBox.Text = ""


    End Sub

    ''' <summary>
    ''' Reloads both lookup lists on each show, so option or data changes appear the next time the
    ''' bar opens, then expands the bar and clears old results.
    ''' </summary>
    Public Sub ShowBar()
        _LoadInstruments()
        _LoadStatuses()

        Height = 175
        _ClearResults()
        DocNumberFromTextBox.Focus()

    End Sub

    Public Sub CollapseBar()
        Height = 0
    End Sub

    ''' <summary>
    ''' A call while the worker is busy is ignored. Passing Nothing means "read the form"; passing
    ''' criteria runs them as given and skips the controls.
    ''' </summary>
    Public Sub StartSearch(Optional criteria As ConcealedLicenseSearchCriteria = Nothing)
        
        _searcher.WorkerSupportsCancellation = True

        If _searcher.IsBusy Then Return

        ' Assigning Nothing makes the property getter create an empty criteria object, so
        ' _ClearResults below can still set its title.
        ConcealedLicenseCriteria = criteria

        SearchButton.Enabled = False
        _ClearResults()
        
        ' Raised after the button is disabled and results are cleared, so listeners see the search
        ' as already under way.
        RaiseEvent SearchStarted()

        If criteria Is Nothing Then
                   
            ' For RecordDateTo only, a chosen date goes through the EndOfDay extension; the other
            ' To dates are passed as picked. If the instrument combo was never bound,
            ' SelectedValue is Nothing and CInt gives 0.
            ConcealedLicenseCriteria = New ConcealedLicenseSearchCriteria With
            {
                .SearchTitle = "Concealed Pistol License Search",
                .DocNumberFrom = DocNumberFromTextBox.Text,
                .DocNumberTo = DocNumberToTextBox.Text,
                .RecordDateFrom = RecordDateFromDatePicker.Date,
                .RecordDateTo = If(RecordDateToDatePicker.Date Is Nothing, RecordDateToDatePicker.Date, RecordDateToDatePicker.Date.Value.EndOfDay()),
                .InstrumentId = CInt(InstrumentComboBox.SelectedValue),
                .IssueDateFrom = IssueDateFromDatePicker.Date,
                .IssueDateTo = IssueDateToDatePicker.Date,
                .FirstName = FirstNameTextBox.Text,
                .MiddleName = MiddleNameTextBox.Text,
                .LastName = LastNameTextBox.Text,
                .BirthDateFrom = BirthDateFromDatePicker.Date,
                .BirthDateTo = BirthDateToDatePicker.Date,
                .ExpireDateFrom = ExpireDateFromDatePicker.Date,
                .ExpireDateTo = ExpireDateToDatePicker.Date,
                .PermitNumber = PermitNumberTextBox.Text,
                .GunBoardDateFrom = BoardFromDatePicker.Date,
                .GunBoardDateTo = BoardToDatePicker.Date,
                .Status = CStr(StatusComboBox.SelectedValue)
            }

            ' Maps the combo's display text to the search enum; text matching none of the four
            ' cases leaves the property as the new criteria object had it. The three blocks below
            ' follow the same rule.
            Select Case FirstNameSearchTypeComboBox.Text
                Case "Equals" : ConcealedLicenseCriteria.FirstNameSearchType = SearchEnums.StringSearchTypes.Equals
                Case "Contains" : ConcealedLicenseCriteria.FirstNameSearchType = SearchEnums.StringSearchTypes.Contains
                Case "Starts With" : ConcealedLicenseCriteria.FirstNameSearchType = SearchEnums.StringSearchTypes.StartsWith
                Case "Ends With" : ConcealedLicenseCriteria.FirstNameSearchType = SearchEnums.StringSearchTypes.EndsWith
            End Select

            Select Case MiddleNameSearchTypeComboBox.Text
                Case "Equals" : ConcealedLicenseCriteria.MiddleNameSearchType = SearchEnums.StringSearchTypes.Equals
                Case "Contains" : ConcealedLicenseCriteria.MiddleNameSearchType = SearchEnums.StringSearchTypes.Contains
                Case "Starts With" : ConcealedLicenseCriteria.MiddleNameSearchType = SearchEnums.StringSearchTypes.StartsWith
                Case "Ends With" : ConcealedLicenseCriteria.MiddleNameSearchType = SearchEnums.StringSearchTypes.EndsWith
            End Select

            Select Case LastNameSearchTypeComboBox.Text
                Case "Equals" : ConcealedLicenseCriteria.LastNameSearchType = SearchEnums.StringSearchTypes.Equals
                Case "Contains" : ConcealedLicenseCriteria.LastNameSearchType = SearchEnums.StringSearchTypes.Contains
                Case "Starts With" : ConcealedLicenseCriteria.LastNameSearchType = SearchEnums.StringSearchTypes.StartsWith
                Case "Ends With" : ConcealedLicenseCriteria.LastNameSearchType = SearchEnums.StringSearchTypes.EndsWith
            End Select

            Select Case PermitNumberSearchTypeComboBox.Text
                Case "Equals" : ConcealedLicenseCriteria.PermitNumberSearchType = SearchEnums.StringSearchTypes.Equals
                Case "Contains" : ConcealedLicenseCriteria.PermitNumberSearchType = SearchEnums.StringSearchTypes.Contains
                Case "Starts With" : ConcealedLicenseCriteria.PermitNumberSearchType = SearchEnums.StringSearchTypes.StartsWith
                Case "Ends With" : ConcealedLicenseCriteria.PermitNumberSearchType = SearchEnums.StringSearchTypes.EndsWith
            End Select

        End If

        ' The criteria object goes in as the worker argument and is read back in DoWork, so the
        ' background thread sees the same instance stored in ConcealedLicenseCriteria.
        _searcher.RunWorkerAsync(ConcealedLicenseCriteria)
    End Sub

#End Region

#Region "Event Handlers"

    Private Sub SearchButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchButton.Click
       
        StartSearch()

        ' Focus returns to the first field at once; the search itself continues in the background.
        DocNumberFromTextBox.Focus()
       
    End Sub

    Private Sub ClearButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearButton.Click
        ' The title is reset before _ClearResults, so the cleared event carries the default title
        ' even after a caller set a custom one.
        ConcealedLicenseCriteria.SearchTitle = "Concealed Pistol License Search"
        ClearForm()
        _ClearResults()

        DocNumberFromTextBox.Focus()

    End Sub


    ''' <summary>
    ''' Runs on the worker thread, so it must not touch controls; everything it needs comes through
    ''' e.Argument, and SearchLicenses' return value becomes e.Result.
    ''' </summary>
    Private Sub searcher_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles _searcher.DoWork
        Dim criteria As ConcealedLicenseSearchCriteria
        Dim args = CType(e.Argument, ConcealedLicenseSearchCriteria)

        criteria = args

        e.Result = SearchLicenses(criteria)
    End Sub

    ''' <summary>
    ''' The button is re-enabled before anything else, including the error path, so a failed search
    ''' does not leave the bar locked.
    ''' </summary>
    Private Sub searcher_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles _searcher.RunWorkerCompleted
        SearchButton.Enabled = True

        ' If SearchLicenses threw, the error is shown instead. The button is re-enabled first.
        If e.Error IsNot Nothing Then
            System.Windows.Forms.MessageBox.Show("The search could not be completed: " & e.Error.Message)
            Exit Sub
        End If
        ' Results are stored before the event, so the renewal action and listeners see the same
        ' list.
        _searchResults = CType(e.Result, List(Of ConcealedPistolLicense))

        RaiseEvent FoundConcealedLicenses(_searchResults, ConcealedLicenseCriteria)

    End Sub

#End Region

    Private Sub ButtonClose_Click(sender As Object, e As EventArgs) Handles ButtonClose.Click
        CollapseBar()
    End Sub

    ''' <summary>
    ''' Enter in any field starts a search; while a search is running the disabled button signals
    ''' this and the key only beeps.
    ''' </summary>
    Private Sub ConcealedLicenseSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles DocNumberFromTextBox.KeyDown,
        DocNumberToTextBox.KeyDown, RecordDateFromDatePicker.KeyDown, RecordDateToDatePicker.KeyDown, InstrumentComboBox.KeyDown,
        IssueDateToDatePicker.KeyDown, IssueDateFromDatePicker.KeyDown, FirstNameSearchTypeComboBox.KeyDown, FirstNameTextBox.KeyDown,
        MiddleNameSearchTypeComboBox.KeyDown, MiddleNameTextBox.KeyDown, BirthDateFromDatePicker.KeyDown, BirthDateToDatePicker.KeyDown,
        LastNameSearchTypeComboBox.KeyDown, LastNameTextBox.KeyDown, ExpireDateFromDatePicker.KeyDown, ExpireDateToDatePicker.KeyDown,
        StatusComboBox.KeyDown, BoardFromDatePicker.KeyDown, BoardToDatePicker.KeyDown, PermitNumberSearchTypeComboBox.KeyDown, PermitNumberTextBox.KeyDown

        Select Case e.KeyCode

            Case Keys.Enter
                If SearchButton.Enabled = False Then
                    Beep()
                    Exit Sub
                End If
                StartSearch()
                ' Marks the key as handled so the focused control does not act on Enter as well.
                e.Handled = True

        End Select
    End Sub

   
End Class
End Namespace
