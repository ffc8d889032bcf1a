' A collapsible search bar that turns its input controls into a SearchCriteria, runs the birth and
' death search on a BackgroundWorker and reports the records through FoundBirthDeath. StartSearch
' either uses criteria passed in or builds new criteria from the controls. It hands that object to
' the worker, whose DoWork queries a Repository away from the UI thread. RunWorkerCompleted then
' re-enables the Search button and raises the results. The BirthDeathCriteria property is shared
' by all these steps and is reset by assigning Nothing. ShowBar and CollapseBar change the height
' and raise BarResize so the host can re-lay out around the bar.
Imports Tyler.BirthAndDeath.Data
Imports Tyler.BirthAndDeath
Imports BrateNo.Common.Core.Extensions


Namespace BrateNo
Public Class BirthDeathSearchControl

    ''' <summary>
    ''' Raised by ClearResults with an empty list and by RunWorkerCompleted with the search result.
    ''' In both cases the second argument is whatever BirthDeathCriteria holds at that moment.
    ''' </summary>
    Public Event FoundBirthDeath(ByVal birthDeathRecords As List(Of Tyler.BirthAndDeath.Domain.BirthAndDeath), ByVal newCriteria As SearchCriteria)
    Public Event SearchStarted()
    Public Event BarResize(ByVal height As Integer)

    ''' <summary>
    ''' One worker serves every search. StartSearch returns early while it is busy, so at most one
    ''' search runs at a time.
    ''' </summary>
    Dim WithEvents searcher As New System.ComponentModel.BackgroundWorker

    Dim stopwatch As New Stopwatch()
    Dim _birthDeathCriteria As New SearchCriteria

    <System.ComponentModel.Browsable(False)> _
<System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Property BirthDeathCriteria() As Tyler.BirthAndDeath.SearchCriteria
        Set(ByVal value As Tyler.BirthAndDeath.SearchCriteria)
            _birthDeathCriteria = value
        End Set
        Get
            ' The getter never returns Nothing: after any assignment of Nothing, the next read
            ' builds a fresh default criteria with the standard title.
            If _birthDeathCriteria Is Nothing Then
                _birthDeathCriteria = New Tyler.BirthAndDeath.SearchCriteria
                _birthDeathCriteria.SearchTitle = "Birth && Death Records Search"
            End If
            Return _birthDeathCriteria
        End Get
    End Property

    ''' <summary>
    ''' Restores every input to its default: "Contains" matching, both record types and either
    ''' gender. It then drops the criteria so the next read of BirthDeathCriteria yields a new
    ''' default object.
    ''' </summary>
    Public Sub ClearForm()

        DocNumberFromTextBox.Text = ""
        DocNumberToTextBox.Text = ""
        BothRadioButton.Checked = True
        DocDateFromDatePicker.Text = ""
        DocDateToDatePicker.Text = ""
        EitherGenderRadioButton.Checked = True
        RecordDateFromDatePicker.Text = ""
        RecordDateToDatePicker.Text = ""
        FirstNameSearchTypeComboBox.Text = "Contains"
        FirstNameTextBox.Text = ""
        LastNameSearchTypeComboBox.Text = "Contains"
        LastNameTextBox.Text = ""
        BirthDateFromDatePicker.Text = ""
        BirthDateToDatePicker.Text = ""
        MotherSearchTypeComboBox.Text = "Contains"
        MotherTextBox.Text = ""
        DeathDateFromDatePicker.Text = ""
        DeathDateToDatePicker.Text = ""
        FatherTextBox.Text = ""
        FatherSearchTypeComboBox.Text = "Contains"
        SSNTextBox.Text = ""
        ClearCriteria()

    End Sub

    ''' <summary>
    ''' Opens the bar at a fixed 175 pixels with the cursor in the first field. It discards old
    ''' criteria and raises an empty result so listeners clear what they show.
    ''' </summary>
    Public Sub ShowBar()
        BirthDeathCriteria = Nothing
        Me.Height = 175
        DocNumberFromTextBox.Focus()
        RaiseEvent BarResize(Me.Height)
        ClearResults()
    End Sub

    ''' <summary>
    ''' Only shrinks the bar; criteria and the last results raised stay as they are.
    ''' </summary>
    Public Sub CollapseBar()
        Me.Height = 0
        RaiseEvent BarResize(Me.Height)
    End Sub

    Public Sub ClearCriteria()
        BirthDeathCriteria = Nothing
    End Sub

    ''' <summary>
    ''' Enter in any input starts a search. While the Search button is disabled, meaning a search is
    ''' running, Enter only beeps. Setting Handled stops the key from being processed further.
    ''' </summary>
    Private Sub BirthDeathSearch_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MotherTextBox.KeyDown, MotherSearchTypeComboBox.KeyDown, FirstNameTextBox.KeyDown, FirstNameSearchTypeComboBox.KeyDown, DeathDateToDatePicker.KeyDown, DeathDateFromDatePicker.KeyDown, BirthDateToDatePicker.KeyDown, BirthDateFromDatePicker.KeyDown, RecordDateToDatePicker.KeyDown, RecordDateFromDatePicker.KeyDown, DocDateToDatePicker.KeyDown, DocDateFromDatePicker.KeyDown, DocNumberFromTextBox.KeyDown, DocNumberToTextBox.KeyDown, DeathRadioButton.KeyDown, BirthRadioButton.KeyDown, BothRadioButton.KeyDown, FemaleRadioButton.KeyDown, MaleRadioButton.KeyDown, EitherGenderRadioButton.KeyDown, FatherTextBox.KeyDown, FatherSearchTypeComboBox.KeyDown, SSNTextBox.KeyDown, LastNameTextBox.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                If SearchButton.Enabled = False Then
                    Beep()
                Else
                    StartSearch(Nothing)
                    e.Handled = True
                End If
        End Select
    End Sub

    Private Sub SearchButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchButton.Click
        StartSearch(Nothing)
    End Sub

    Private Sub ClearButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearButton.Click
        BirthDeathCriteria.SearchTitle = "Birth && Death Records Search"
        ClearForm()
        ClearResults()
    End Sub

    ''' <summary>
    ''' When criteria is supplied it is used as given and the form controls are ignored, although
    ''' the type and gender are still read from them. When it is Nothing, new criteria are built
    ''' from the controls.
    ''' </summary>
    Public Sub StartSearch(Optional ByVal criteria As Tyler.BirthAndDeath.SearchCriteria = Nothing)
        searcher.WorkerSupportsCancellation = True
        If searcher.IsBusy Then
            Exit Sub
        End If
        SearchButton.Enabled = False

        ClearResults()
        RaiseEvent SearchStarted()

        'Gather criteria and start searching...
        Dim tempType As Tyler.BirthAndDeath.Enums.Types = Tyler.BirthAndDeath.Enums.Types.Both
        Dim tempSex As String = "Both"
        ' Birth is tested before Death; with neither radio checked the type stays Both. Gender
        ' likewise becomes "male", "female" or "Both".
        If BirthRadioButton.Checked Then tempType = Tyler.BirthAndDeath.Enums.Types.Birth Else If DeathRadioButton.Checked Then tempType = Tyler.BirthAndDeath.Enums.Types.Death
        If MaleRadioButton.Checked Then tempSex = "male" Else If FemaleRadioButton.Checked Then tempSex = "female"

        ' With criteria Nothing this resets the property, and the block below then replaces it
        ' with criteria built from the form.
        BirthDeathCriteria = criteria

        ClearResults()
        SearchButton.Enabled = False
        RaiseEvent SearchStarted()

        If criteria Is Nothing Then

            ' Only the upper record date goes through the EndOfDay extension. The other To dates
            ' keep the value CDate gives, which is midnight when no time is typed.
            Dim recordDateToCorrected As Date? = CorrectDate(RecordDateToDatePicker.Text)
            If recordDateToCorrected.HasValue Then recordDateToCorrected = recordDateToCorrected.Value.EndOfDay

            ' A blank date box gives Nothing, and so does text that CorrectDate cannot parse. Text
            ' fields are copied as-is, so empty strings are passed on for fields the user left
            ' blank.
            BirthDeathCriteria = New Tyler.BirthAndDeath.SearchCriteria With { _
                 .DocNumberFrom = DocNumberFromTextBox.Text, _
                 .DocNumberTo = DocNumberToTextBox.Text, _
                 .Type = tempType, _
                 .DocDateFrom = If(DocDateFromDatePicker.Text <> "", CorrectDate(DocDateFromDatePicker.Text), Nothing), _
                 .DocDateTo = If(DocDateToDatePicker.Text <> "", CorrectDate(DocDateToDatePicker.Text), Nothing), _
                 .Gender = tempSex, _
                 .RecDateFrom = If(RecordDateFromDatePicker.Text <> "", CorrectDate(RecordDateFromDatePicker.Text), Nothing), _
                 .RecDateTo = If(RecordDateToDatePicker.Text <> "", recordDateToCorrected, Nothing), _
                 .FirstName = FirstNameTextBox.Text, _
                 .LastName = LastNameTextBox.Text, _
                 .BirthDateFrom = If(BirthDateFromDatePicker.Text <> "", CorrectDate(BirthDateFromDatePicker.Text), Nothing), _
                 .BirthDateTo = If(BirthDateToDatePicker.Text <> "", CorrectDate(BirthDateToDatePicker.Text), Nothing), _
                 .Mother = MotherTextBox.Text, _
                 .DeathDateFrom = If(DeathDateFromDatePicker.Text <> "", CorrectDate(DeathDateFromDatePicker.Text), Nothing), _
                 .DeathDateTo = If(DeathDateToDatePicker.Text <> "", CorrectDate(DeathDateToDatePicker.Text), Nothing), _
                 .Father = FatherTextBox.Text, _
                 .DecryptedSsn = SSNTextBox.Text, .SearchTitle = "Birth && Death Records Search"
                 }

            '0 – “Starts With” when used with FirstName, MotherName, DeathDate, FatherName
            '1 – “Ends With” when used with FirstName, MotherName, DeathDate, FatherName
            '2 – “Contains” when used with FirstName, MotherName, DeathDate, FatherName (Automatically adds wildcards to both the beginning and end of the pattern.
            '3 – “Equals” when used with FirstName, MotherName, DeathDate, FatherName

            Select Case FirstNameSearchTypeComboBox.Text
                ' Each combo box text is mapped to its StringSearchTypes value. Text matching none
                ' of the four cases leaves the property at whatever a new SearchCriteria holds.
                Case "Equals"
                    BirthDeathCriteria.FirstNameTypeSearch = Tyler.BirthAndDeath.Enums.StringSearchTypes.Equals
                Case "Contains"
                    BirthDeathCriteria.FirstNameTypeSearch = Tyler.BirthAndDeath.Enums.StringSearchTypes.Contains
                Case "Starts With"
                    BirthDeathCriteria.FirstNameTypeSearch = Tyler.BirthAndDeath.Enums.StringSearchTypes.StartsWith
                Case "Ends With"
                    BirthDeathCriteria.FirstNameTypeSearch = Tyler.BirthAndDeath.Enums.StringSearchTypes.EndsWith
            End Select

            Select Case LastNameSearchTypeComboBox.Text
                Case "Equals"
                    BirthDeathCriteria.LastNameTypeSearch = Tyler.BirthAndDeath.Enums.StringSearchTypes.Equals
                Case "Contains"
                    BirthDeathCriteria.LastNameTypeSearch = Tyler.BirthAndDeath.Enums.StringSearchTypes.Contains
                Case "Starts With"
                    BirthDeathCriteria.LastNameTypeSearch = Tyler.BirthAndDeath.Enums.StringSearchTypes.StartsWith
                Case "Ends With"
                    BirthDeathCriteria.LastNameTypeSearch = Tyler.BirthAndDeath.Enums.StringSearchTypes.EndsWith
            End Select

            Select Case MotherSearchTypeComboBox.Text
                Case "Equals"
                    BirthDeathCriteria.MotherTypeSearch = Tyler.BirthAndDeath.Enums.StringSearchTypes.Equals
                Case "Contains"
                    BirthDeathCriteria.MotherTypeSearch = Tyler.BirthAndDeath.Enums.StringSearchTypes.Contains
                Case "Starts With"
                    BirthDeathCriteria.MotherTypeSearch = Tyler.BirthAndDeath.Enums.StringSearchTypes.StartsWith
                Case "Ends With"
                    BirthDeathCriteria.MotherTypeSearch = Tyler.BirthAndDeath.Enums.StringSearchTypes.EndsWith
            End Select

            Select Case FatherSearchTypeComboBox.Text
                Case "Equals"
                    BirthDeathCriteria.FatherTypeSearch = Tyler.BirthAndDeath.Enums.StringSearchTypes.Equals
                Case "Contains"
                    BirthDeathCriteria.FatherTypeSearch = Tyler.BirthAndDeath.Enums.StringSearchTypes.Contains
                Case "Starts With"
                    BirthDeathCriteria.FatherTypeSearch = Tyler.BirthAndDeath.Enums.StringSearchTypes.StartsWith
                Case "Ends With"
                    BirthDeathCriteria.FatherTypeSearch = Tyler.BirthAndDeath.Enums.StringSearchTypes.EndsWith
            End Select

        End If

        SearchButton.Enabled = False
        ' The criteria object travels to DoWork as e.Argument, so the worker reads this instance
        ' rather than the property.
        searcher.RunWorkerAsync(BirthDeathCriteria)

    End Sub

    ''' <summary>
    ''' Clears listeners by raising an empty list. DoEvents then processes pending window messages
    ''' so their display updates before the search continues.
    ''' </summary>
    Private Sub ClearResults()
        Dim emptyBirthDeathList As New List(Of Tyler.BirthAndDeath.Domain.BirthAndDeath)
        RaiseEvent FoundBirthDeath(emptyBirthDeathList, BirthDeathCriteria)
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Runs on a worker thread, with a new Repository for each search. An exception thrown here
    ''' arrives in RunWorkerCompleted as e.Error rather than reaching the caller.
    ''' </summary>
    Private Sub searcher_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles searcher.DoWork
        Dim criteria As Tyler.BirthAndDeath.SearchCriteria = e.Argument
        Dim repository As New Repository
        e.Result = repository.BirthsAndDeaths.Search(criteria)
    End Sub

    Private Sub searcher_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles searcher.RunWorkerCompleted
        ' Re-enabled before the error check, so a new search is possible whether or not this one
        ' failed.
        SearchButton.Enabled = True
        ' This sends whatever BirthDeathCriteria holds now, not the object given to the worker. A
        ' ClearForm during the search changes it. If DoWork threw, the error is shown instead.
        If e.Error IsNot Nothing Then
            System.Windows.Forms.MessageBox.Show("The search could not be completed: " & e.Error.Message)
            Exit Sub
        End If
        RaiseEvent FoundBirthDeath(e.Result, BirthDeathCriteria)
    End Sub

    ''' <summary>
    ''' Unlike the per-input handler, this beeps on any key while a search is running, not only on
    ''' Enter.
    ''' </summary>
    Private Sub BirthDeathSearchControl_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If SearchButton.Enabled = False Then
            Beep()
        Else
            Select Case e.KeyCode
                Case Keys.Enter
                    StartSearch(Nothing)
                    e.Handled = True
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Collapses the bar without clearing the form, the criteria or the results.
    ''' </summary>
    Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        CollapseBar()
    End Sub

    ''' <summary>
    ''' IsDate decides whether the text parses as a date under the current culture. Text it rejects,
    ''' such as "99/99/2020", gives Nothing, the same as a blank box.
    ''' </summary>
    Private Function CorrectDate(ByVal candiDate As String) As Date?
        Dim returneddate As Date? = Nothing
        If IsDate(candiDate) = True Then returneddate = CDate(candiDate)
        Return returneddate
    End Function

End Class


End Namespace
