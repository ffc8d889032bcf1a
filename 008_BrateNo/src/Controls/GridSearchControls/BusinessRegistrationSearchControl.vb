' A collapsible search bar that turns its text boxes, date pickers and combo boxes into a business
' registration criteria object and runs the query on a BackgroundWorker, so the form stays
' responsive. StartSearch clears old results, raises SearchStarted and hands the criteria to the
' worker. DoWork calls _SearchLicenses, and RunWorkerCompleted re-enables the Search button and
' raises FoundBusinessRegistrations with the results. Listeners first get an empty result set from
' _ClearResults and then the real one. The criteria object and the last result list are shared
' with the actions menu, whose renewal-notice item works from those results.
Imports DevExpress.Utils.Menu
Imports BrateNo.Classes.Options.SqlBuilder
Imports BrateNo.Common.Core.Extensions

Namespace BrateNo.Controls.GridSearchControls
    Public Class BusinessRegistrationSearchControl
        Inherits BrateNo.Controls.Core.UserControlRunAsyncReportBase
        ''' <summary>
        ''' Raised twice per search: once with empty bindings when results are cleared, and again
        ''' when the worker finishes. Both times it carries the criteria currently held by the
        ''' control.
        ''' </summary>
        Public Event FoundBusinessRegistrations(registrations As BusinessRegistrationBindings, newCriteria As Data.Criteria.BusinessRegistrationSearchCriteria)
        Public Event SearchStarted()

        ''' <summary>
        ''' Only one search runs at a time, because StartSearch returns early while this worker is
        ''' busy.
        ''' </summary>
        Private WithEvents _resultSearcher As New System.ComponentModel.BackgroundWorker

        ''' <summary>
        ''' Built in the constructor and attached to the grid actions drop-down button.
        ''' </summary>
        Private WithEvents _actionsMenu As DXPopupMenu

        Private _businessRegistrationCriteria As New Data.Criteria.BusinessRegistrationSearchCriteria
        Public Sub New()

            ' This call is required by the Windows Form Designer.
            InitializeComponent()

            ' Add any initialization after the InitializeComponent() call.

            'Init actions button
            _InitActionsPopupMenu()
            DropDownButtonGridActions.DropDownControl = _actionsMenu

        End Sub
        ''' <summary>
        ''' Holds the last completed search and is read by the renewal-notice handler. It stays
        ''' Nothing until _ClearResults or a finished search assigns it.
        ''' </summary>
        Private _searchResults As List(Of BusinessRegistration)
        <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
        <System.ComponentModel.Browsable(False)> _
        Public Property BusinessRegistrationCriteria As Data.Criteria.BusinessRegistrationSearchCriteria
            Get
                ' StartSearch can set the criteria to Nothing, so the getter recreates an empty
                ' object on demand. For example, StartSearch() with no argument stores Nothing,
                ' then _ClearResults reads this property, gets a fresh object and gives it the
                ' default title.
                If _businessRegistrationCriteria Is Nothing Then
                    _businessRegistrationCriteria = New Data.Criteria.BusinessRegistrationSearchCriteria
                End If

                Return _businessRegistrationCriteria
            End Get
            Private Set(ByVal value As Data.Criteria.BusinessRegistrationSearchCriteria)
                _businessRegistrationCriteria = value
            End Set
        End Property


        Private Sub SearchButton_Click(sender As System.Object, e As System.EventArgs) Handles SearchButton.Click
            StartSearch()
            ' Returns focus to the first field so the user can adjust the filters and search
            ' again.
            Me.DocNumberFromTextBox.Focus()
        End Sub

        Private Sub ClearButton_Click(sender As System.Object, e As System.EventArgs) Handles ClearButton.Click
            ' The title is set before the results are cleared, so the empty-result event carries
            ' this title.
            Me.BusinessRegistrationCriteria.SearchTitle = "Business Registration Search"
            ClearForm()
            _ClearResults()
            Me.DocNumberFromTextBox.Focus()
        End Sub

        Private Sub searcher_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles _resultSearcher.DoWork
            ' Runs on the worker thread, so it only uses the criteria passed in as the argument
            ' and never reads the controls.
            Dim criteria As Data.Criteria.BusinessRegistrationSearchCriteria = CType(e.Argument, Data.Criteria.BusinessRegistrationSearchCriteria)
            e.Result = _SearchLicenses(criteria)
        End Sub

        ''' <summary>
        ''' Pressing Enter in any of these fields starts a search. While a search is running the
        ''' Search button is disabled, so Enter beeps instead of starting a second search.
        ''' </summary>
        Private Sub BusinessRegistrationSearch_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles FirstNameTextBox.KeyDown, FirstNameSearchTypeComboBox.KeyDown, LastNameSearchTypeComboBox.KeyDown, LastNameTextBox.KeyDown, BusinessNameSearchTypeComboBox.KeyDown, BusinessNameTextBox.KeyDown, BusinessPhoneTextBox.KeyDown, ExpireDateToDatePicker.KeyDown, ExpireDateFromDatePicker.KeyDown, DocNumberFromTextBox.KeyDown, DocNumberToTextBox.KeyDown, DissolutionToDatePicker.KeyDown, DissolutionFromDatePicker.KeyDown, RecordDateToDatePicker.KeyDown, RecordDateFromDatePicker.KeyDown, InstrumentComboBox.KeyDown, BusinessAddressTextBox.KeyDown
            Select Case e.KeyCode
                Case Keys.Enter
                    If SearchButton.Enabled = False Then
                        Beep()
                    Else
                        StartSearch()
                        e.Handled = True
                    End If

            End Select
        End Sub
        ''' <summary>
        ''' Restores the defaults: empty text, null dates, "Contains" matching, and instrument -1,
        ''' which is the blank entry inserted by _LoadInstruments.
        ''' </summary>
        Public Sub ClearForm()
            DocNumberFromTextBox.Text = ""
            DocNumberToTextBox.Text = ""
            ' An empty Date? has no value, which clears the picker.
            RecordDateFromDatePicker.Date = New Date?
            RecordDateToDatePicker.Date = New Date?
            FirstNameTextBox.Text = ""
            FirstNameSearchTypeComboBox.Text = "Contains"
            LastNameTextBox.Text = ""
            LastNameSearchTypeComboBox.Text = "Contains"
            ExpireDateFromDatePicker.Date = New Date?
            ExpireDateToDatePicker.Date = New Date?
            BusinessNameTextBox.Text = ""
            BusinessNameSearchTypeComboBox.Text = "Contains"
            DissolutionFromDatePicker.Date = New Date?
            DissolutionToDatePicker.Date = New Date?
            BusinessAddressTextBox.Text = ""
            InstrumentComboBox.SelectedValue = -1
            BusinessPhoneTextBox.Text = ""
            BusinessAddressTypeSearchComboBox.Text = "Contains"
        End Sub
        Public Sub ShowBar()
            _LoadInstruments()
            ' 152 is the expanded height. CollapseBar hides the bar by setting the height to 0.
            Me.Height = 152
            _ClearResults()
            Me.DocNumberFromTextBox.Focus()
        End Sub
        Public Sub CollapseBar()
            Me.Height = 0
        End Sub
        Public Sub StartSearch(Optional criteria As Data.Criteria.BusinessRegistrationSearchCriteria = Nothing)
            _resultSearcher.WorkerSupportsCancellation = True
            ' A request made while a search is running is dropped, not queued.
            If _resultSearcher.IsBusy Then
                Return
            End If

            'assing a new criteria
            BusinessRegistrationCriteria = criteria

            ' Re-enabled in RunWorkerCompleted. The keyboard handler also checks this flag to
            ' block repeated searches.
            SearchButton.Enabled = False
            _ClearResults()
            RaiseEvent SearchStarted()
            ' Criteria passed in by a caller are used as they are, and the form fields are
            ' ignored.
            If criteria Is Nothing Then
                ' RecordDateTo is moved to the end of its day, so picking a date includes records
                ' stamped at any time that day. The expire and dissolution upper dates are passed
                ' through unchanged. "(   )    -" is what the phone field shows when nothing is
                ' typed, so it is sent as blank. The blank instrument entry gives InstrumentID -1.
                Me.BusinessRegistrationCriteria = New Data.Criteria.BusinessRegistrationSearchCriteria With _
                {
                    .SearchTitle = "Business Registration Search",
                    .DocNumberFrom = DocNumberFromTextBox.Text,
                    .DocNumberTo = DocNumberToTextBox.Text,
                    .RecordDateFrom = RecordDateFromDatePicker.Date,
                    .RecordDateTo = If(Not RecordDateToDatePicker.Date.HasValue, RecordDateToDatePicker.Date, RecordDateToDatePicker.Date.Value.EndOfDay()),
                    .OwnerFirstName = FirstNameTextBox.Text,
                    .OwnerLastName = LastNameTextBox.Text,
                    .ExpireDateFrom = ExpireDateFromDatePicker.Date,
                    .ExpireDateTo = ExpireDateToDatePicker.Date,
                    .BusinessName = BusinessNameTextBox.Text,
                    .DissolutionDateFrom = DissolutionFromDatePicker.Date,
                    .DissolutionDateTo = DissolutionToDatePicker.Date,
                    .BusinessAddress = BusinessAddressTextBox.Text,
                    .InstrumentID = CInt(InstrumentComboBox.SelectedValue),
                    .BusinessPhone = If(BusinessPhoneTextBox.Text <> "(   )    -", BusinessPhoneTextBox.Text, "")
                }

                'set first name
                Select Case FirstNameSearchTypeComboBox.Text
                    ' Combo box text that matches none of these cases leaves the match type at
                    ' whatever the new criteria object starts with.
                    Case "Equals" : BusinessRegistrationCriteria.OwnerFirstNameTypeSearch = SearchEnums.StringSearchTypes.Equals
                    Case "Contains" : BusinessRegistrationCriteria.OwnerFirstNameTypeSearch = SearchEnums.StringSearchTypes.Contains
                    Case "Starts With" : BusinessRegistrationCriteria.OwnerFirstNameTypeSearch = SearchEnums.StringSearchTypes.StartsWith
                    Case "Ends With" : BusinessRegistrationCriteria.OwnerFirstNameTypeSearch = SearchEnums.StringSearchTypes.EndsWith
                End Select

                'set last name
                Select Case LastNameSearchTypeComboBox.Text
                    Case "Equals" : BusinessRegistrationCriteria.OwnerLastNameTypeSearch = SearchEnums.StringSearchTypes.Equals
                    Case "Contains" : BusinessRegistrationCriteria.OwnerLastNameTypeSearch = SearchEnums.StringSearchTypes.Contains
                    Case "Starts With" : BusinessRegistrationCriteria.OwnerLastNameTypeSearch = SearchEnums.StringSearchTypes.StartsWith
                    Case "Ends With" : BusinessRegistrationCriteria.OwnerLastNameTypeSearch = SearchEnums.StringSearchTypes.EndsWith
                End Select

                'set business name
                Select Case BusinessNameSearchTypeComboBox.Text
                    Case "Equals" : Me.BusinessRegistrationCriteria.BusinessNameTypeSearch = SearchEnums.StringSearchTypes.Equals
                    Case "Contains" : Me.BusinessRegistrationCriteria.BusinessNameTypeSearch = SearchEnums.StringSearchTypes.Contains
                    Case "Starts With" : Me.BusinessRegistrationCriteria.BusinessNameTypeSearch = SearchEnums.StringSearchTypes.StartsWith
                    Case "Ends With" : Me.BusinessRegistrationCriteria.BusinessNameTypeSearch = SearchEnums.StringSearchTypes.EndsWith
                End Select

                'set business address
                Select Case BusinessAddressTypeSearchComboBox.Text
                    Case "Equals" : Me.BusinessRegistrationCriteria.BusinessAddressTypSearch = SearchEnums.StringSearchTypes.Equals
                    Case "Contains" : Me.BusinessRegistrationCriteria.BusinessAddressTypSearch = SearchEnums.StringSearchTypes.Contains
                    Case "Starts With" : Me.BusinessRegistrationCriteria.BusinessAddressTypSearch = SearchEnums.StringSearchTypes.StartsWith
                    Case "Ends With" : Me.BusinessRegistrationCriteria.BusinessAddressTypSearch = SearchEnums.StringSearchTypes.EndsWith
                End Select
            End If
            ' Passes either the caller's criteria or the one just built, because both end up in
            ' this property.
            _resultSearcher.RunWorkerAsync(Me.BusinessRegistrationCriteria)
        End Sub

        Private Sub searcher_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles _resultSearcher.RunWorkerCompleted
            ' The button is re-enabled before the error check, so the user can retry after a
            ' failure.
            SearchButton.Enabled = True
            ' If DoWork threw, the error is shown instead. SearchButton is re-enabled first.
            If e.Error IsNot Nothing Then
                System.Windows.Forms.MessageBox.Show("The search could not be completed: " & e.Error.Message)
                Exit Sub
            End If
            _searchResults = CType(e.Result, List(Of BusinessRegistration))
            ' The result list is converted to bindings for listeners, and the same criteria object
            ' used for the query is passed along.
            RaiseEvent FoundBusinessRegistrations(CType(_searchResults, BusinessRegistrationBindings), Me.BusinessRegistrationCriteria)
        End Sub

        Private Sub ButtonClose_Click(sender As System.Object, e As System.EventArgs) Handles ButtonClose.Click
            CollapseBar()
        End Sub
        ''' <summary>
        ''' Resets the stored results to an empty list and makes sure the criteria has a title.
        ''' Listeners then get empty bindings, so they can blank their display before new data
        ''' arrives.
        ''' </summary>
        Private Sub _ClearResults()
            _searchResults = New List(Of BusinessRegistration)

            If Me.BusinessRegistrationCriteria.SearchTitle Is Nothing Then
                Me.BusinessRegistrationCriteria.SearchTitle = "Business Registration Search"
            End If

            RaiseEvent FoundBusinessRegistrations(New BusinessRegistrationBindings(Nothing), Me.BusinessRegistrationCriteria)
            ' Lets pending UI messages run, such as repainting the emptied results, before the
            ' search starts.
            Application.DoEvents()
        End Sub
        Private Sub _HandleGenerateRenewalNotices(sender As Object, e As EventArgs)
            ' Notices are generated only if at least one result has a non-blank instrument name.
            ' Otherwise the user is told to search first.
            If _searchResults.Any(Function(result) Not String.IsNullOrWhiteSpace(result.InstrumentName)) Then
                Const dialogTitle As String = "Business Registration Renewals"
                Dim reportBuilder As New BusinessRegistrationRenewalReportBuilder(_searchResults)

                ' The builder works from the last search results, and the report dialog is owned
                ' by the parent form's own parent form.
                _RunAndAppendReportsAsynchronously(Of BrateNo.Forms.ReportDialogs.BusinessRegistrationRenewalNoticesPreview)( _
                    reportBuilder, Nothing, Me.ParentForm.ParentForm, "Retrieving renewal data...", _
                    "Generating renewal notices...", dialogTitle)
            Else
                MessageBox.Show( _
                    "There are no search results to generate renewals from. Please perform a search first.", _
                    "No Results", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End Sub
        Private Sub _InitActionsPopupMenu()
            _actionsMenu = New DXPopupMenu

            ' The menu has a single action, wired straight to the renewal-notice handler.
            _actionsMenu.Items.Add(New DXMenuItem("Generate Renewal Notices", AddressOf _HandleGenerateRenewalNotices))

        End Sub
        Private Sub _LoadInstruments()
            ' If this option is blank, the instrument combo box is left unfilled.
            Dim DeptID As String = AppOptions.GetOption("business_registration_deptid")

            If Not String.IsNullOrWhiteSpace(DeptID) Then
                Using db As New ServerDataDC
                    ' Keeps only active instruments linked to the configured department, sorted by
                    ' name. The option text is converted with CDbl to compare against DeptID.
                    Dim instruments As List(Of Instrument) = (From instrument In db.Instruments Join depInstrument In db.DeptInstruments On instrument.InstrumentID Equals depInstrument.InstrumentID Where instrument.Active And depInstrument.DeptID = CDbl(DeptID) Order By instrument.Name Select instrument).ToList

                    ' A blank entry with ID -1 is put at the top; ClearForm selects it, and it
                    ' becomes the criteria's InstrumentID when no instrument is chosen.
                    instruments.Insert(0, New Instrument With {
                    .InstrumentID = -1,
                    .Name = ""
                    })

                    InstrumentComboBox.DisplayMember = "Name"
                    InstrumentComboBox.ValueMember = "InstrumentID"
                    InstrumentComboBox.DataSource = instruments
                End Using
            End If
        End Sub
    End Class
End Namespace
