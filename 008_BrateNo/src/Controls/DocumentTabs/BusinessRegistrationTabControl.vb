' Edits one business registration and its list of owners inside a document tab, showing one owner
' at a time in BusinessCardUserControl1. LoadRegistration reads the record and owners through
' ServerDataDC, and PopulateFields copies them into the controls. The first time it runs, it also
' fills the state lists. Edits flow back through SetRegistrationValues and UpdateCurrentOwner into
' CurrentBusinessRegistration and CurrentOwners, which Save then writes with OleDb commands on the
' caller's connection and transaction. Owner navigation, adding and deleting all share
' _currentOwnerIndex and _deletedOwnerIds, and each step first pulls the card's edits into the
' list. A background worker looks for other registrations with the same business name and shows a
' warning dialog when it finds any.
Imports System.ComponentModel
Imports BrateNo.Classes.DTO
Imports BrateNo.Common.Data
Imports BrateNo.Forms.MiscellaneousDialogs
Imports BrateNo.Utilities.Data.DataAccess

Namespace BrateNo.Controls.DocumentTabs
Partial Public Class BusinessRegistrationTabControl

    ''' <summary>
    ''' Index into CurrentOwners of the owner shown in the card. When the list is empty it is still
    ''' 0, so UpdateCurrentOwner appends the card's owner instead of replacing one.
    ''' </summary>
    Private _currentOwnerIndex As Integer = 0
    Private _listsLoaded As Boolean = False
    ''' <summary>
    ''' Result of the most recent name check. It stays Nothing when the name box was blank, because
    ''' the worker then sets no result.
    ''' </summary>
    Private _matchingRegistrations As List(Of BusinessRegistrationNameValidationResult)
    ''' <summary>
    ''' Runs CheckBusinessName off the UI thread. Its completion handler runs after it and decides
    ''' whether to show the dialog.
    ''' </summary>
    Private ReadOnly _businessNameValidator As BackgroundWorker = New BackgroundWorker()

    ''' <summary>
    ''' IDs of owners that were already saved and have since been removed on screen. SaveOwners
    ''' deletes these rows, and only PopulateFields clears the list.
    ''' </summary>
    Private ReadOnly _deletedOwnerIds As List(Of Integer) = New List(Of Integer)

    ''' <summary>
    ''' Kept so a new duplicate-name dialog is not opened while an earlier one is still showing.
    ''' </summary>
    Private _businessNameMessageBox As BusinessNameMessageBoxDialog

#Region " Properties "

    Public Property CurrentBusinessRegistration As BusinessRegistration
    Public Property CurrentOwners As List(Of BusinessRegistrationOwner)
    Public Property IsSaving As Boolean
    Public Property IsCancelling As Boolean
#End Region

#Region " Constructor "

    ''' <summary>
    ''' The worker is created once per control, so handlers are attached here a single time and each
    ''' later RunWorkerAsync reuses them.
    ''' </summary>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Set up the background worker for the business name checker.
        AddHandler _businessNameValidator.DoWork, AddressOf CheckBusinessName
        AddHandler _businessNameValidator.RunWorkerCompleted, AddressOf BusinessNameValidationComplete

    End Sub
#End Region

#Region " Methods "

    ''' <summary>
    ''' Starting the worker while it is busy would throw, so the IsBusy test guards that. No check
    ''' starts while IsSaving or IsCancelling is set, and SetUnlockState resets both flags.
    ''' </summary>
    Private Sub BusinessNameTextBox_LostFocus(sender As Object, e As EventArgs) _
    Handles BusinessNameTextBox.LostFocus
        If Not (_businessNameValidator.IsBusy OrElse IsSaving OrElse IsCancelling) Then
            _businessNameValidator.RunWorkerAsync()
        End If
    End Sub

    ''' <summary>
    ''' RunWorkerCompleted is raised back on the thread that started the worker, so this handler can
    ''' create and show a form.
    ''' </summary>
    Private Sub BusinessNameValidationComplete(sender As Object, e As RunWorkerCompletedEventArgs)
        ' A failed check shows no dialog.
        If e.Error IsNot Nothing Then
            Return
        End If
        _matchingRegistrations = CType(e.Result, List(Of BusinessRegistrationNameValidationResult))
        ' A dialog appears only when the check found at least one match and no earlier dialog is
        ' still open. A blank name leaves the result as Nothing, and an empty list also shows
        ' nothing.
        If Not IsNothing(_matchingRegistrations) AndAlso
           _matchingRegistrations.Any() AndAlso
           (_businessNameMessageBox Is Nothing OrElse Not _businessNameMessageBox.IsShowing) Then
            _businessNameMessageBox = New BusinessNameMessageBoxDialog(_matchingRegistrations, SystemIcons.Warning, BusinessNameTextBox.Text)
            ' The dialog is shown modelessly with the parent form as its owner, so the user can
            ' keep editing while it is open.
            _businessNameMessageBox.MyParentForm = CType(ParentForm, frmDocument)
            _businessNameMessageBox.Show(ParentForm)
        End If
    End Sub

    ''' <summary>
    ''' Matches are compared in upper case on both sides, so "Acme" and "ACME" count as the same
    ''' name.
    ''' </summary>
    Private Sub CheckBusinessName(sender As Object, e As DoWorkEventArgs)
        Dim matchingRegistrations As IQueryable(Of BusinessRegistrationNameValidationResult)
        If Not String.IsNullOrWhiteSpace(BusinessNameTextBox.Text) Then
            Using dataContext = New ServerDataDC()
                ' The group join with DefaultIfEmpty is a left join, so a registration with no
                ' matching DocInstrument row still appears in the results.
                matchingRegistrations = (From businessRegistration As BusinessRegistration In dataContext.BusinessRegistrations
                                         Group Join docInstrument As DocInstrument In dataContext.DocInstruments
                            On businessRegistration.DocID Equals docInstrument.DocID Into foundInstruments = Group
                                         From docInstrument In foundInstruments.DefaultIfEmpty()
                                         Where businessRegistration.BusinessName.ToUpper() = BusinessNameTextBox.Text.ToUpper()
                                         Select New BusinessRegistrationNameValidationResult With
                                                {
                                                    .DocumentId = businessRegistration.DocID,
                                                    .DocumentNumber = businessRegistration.DocumentNumber,
                                                    .RecordDate = businessRegistration.Document.RecordDateTime,
                                                    .InstrumentName = docInstrument.Instrument.Name
                                                })

                ' A registration that already has a DocID would otherwise match its own stored
                ' name. Filtering out that DocID means only other documents are reported.
                If CurrentBusinessRegistration.DocID.HasValue Then
                    matchingRegistrations = matchingRegistrations.
                        Where(Function(registration) registration.DocumentId <> CurrentBusinessRegistration.DocID)
                End If

                ' ToList runs the query before the Using block disposes the data context, so the
                ' worker's result holds plain objects.
                e.Result = matchingRegistrations.ToList()
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Reads the registration for docId and its owners, then shows them. When no registration
    ''' exists for docId, an empty BusinessRegistration is used and owners are still queried by its
    ''' BusinessRegistrationID.
    ''' </summary>
    Public Sub LoadRegistration(ByVal docId As Integer)
        Dim businessRegistration As BusinessRegistration

        Using DataContext As New ServerDataDC

            businessRegistration = DataContext.BusinessRegistrations.FirstOrDefault(Function(br) br.DocID = docId)

            If businessRegistration Is Nothing Then
                CurrentBusinessRegistration = New BusinessRegistration
            Else
                CurrentBusinessRegistration = businessRegistration
            End If

            ' Sort comes first, so owners return in the order SaveOwners numbered them. The names
            ' and then the owner ID break ties, which keeps the order repeatable.
            CurrentOwners = (From bro As BusinessRegistrationOwner In
                                DataContext.BusinessRegistrationOwners
                             Where bro.BusinessRegistrationID = CurrentBusinessRegistration.BusinessRegistrationID
                             Order By bro.Sort,
                                      bro.OwnerLastName,
                                      bro.OwnerFirstName,
                                      bro.BusinessRegistrationOwnerID).ToList

        End Using

        PopulateFields()

    End Sub

    ''' <summary>
    ''' Redisplays whatever CurrentBusinessRegistration and CurrentOwners already hold, for callers
    ''' that set those properties directly.
    ''' </summary>
    Public Sub LoadRegistration()
        PopulateFields()
    End Sub

    ''' <summary>
    ''' When the first owner is the one on the card, the card's unsaved edits are pulled into the
    ''' list before it is returned. Otherwise entry 0 already holds the edits saved when the user
    ''' navigated away from it.
    ''' </summary>
    Public Function GetPrimaryOwner() As BusinessRegistrationOwner
        If _currentOwnerIndex = 0 Then
            UpdateCurrentOwner()
        End If
        If CurrentOwners Is Nothing Then
            Return Nothing
        ElseIf CurrentOwners.Count = 0 Then
            Return Nothing
        Else
            Return CurrentOwners(0)
        End If
    End Function

    ''' <summary>
    ''' Fills the three state combo boxes and the owner button tooltips. PopulateFields runs this
    ''' only once, guarded by _listsLoaded.
    ''' </summary>
    Private Sub LoadLists()

        Using DataContext As New ServerDataDC

            ' Populate the BusinessStates combobox
            Dim stateList = (From s As State In DataContext.States
                             Where s.StateID < 53
                             Order By s.Name
                             Select New With {.Name = s.Name.ToUpper(), .Value = s.Abbreviation}).ToList()


            Me.BusinessStateComboBox.DisplayMember = "Name"
            Me.BusinessStateComboBox.ValueMember = "Value"
            ' Each combo gets its own ToList copy. Bound to the same list, the three combos would
            ' share one currency manager and change selection together.
            Me.BusinessStateComboBox.DataSource = stateList.ToList()


            Me.MailingStateComboBox.DisplayMember = "Name"
            Me.MailingStateComboBox.ValueMember = "Value"
            Me.MailingStateComboBox.DataSource = stateList.ToList()

            Me.BusinessCardUserControl1.StateComboBox.DisplayMember = "Name"
            Me.BusinessCardUserControl1.StateComboBox.ValueMember = "Value"
            Me.BusinessCardUserControl1.StateComboBox.DataSource = stateList.ToList()


        End Using

        Dim ToolTip1 As New ToolTip()

        ' Set up the delays for the ToolTip.
        ToolTip1.AutomaticDelay = 100
        ToolTip1.AutoPopDelay = 10000

        ToolTip1.SetToolTip(Me.AddButton, "Add new owner")
        ToolTip1.SetToolTip(Me.DeleteButton, "Delete owner")

        _listsLoaded = True
    End Sub

    ''' <summary>
    ''' Copies CurrentBusinessRegistration and CurrentOwners into the controls and resets navigation
    ''' to the first owner. Any pending owner deletions are dropped, since _deletedOwnerIds is
    ''' cleared here.
    ''' </summary>
    Private Sub PopulateFields()
        If Not _listsLoaded Then LoadLists()

        _currentOwnerIndex = 0
        _deletedOwnerIds.Clear()

        If CurrentBusinessRegistration Is Nothing Then
            CurrentBusinessRegistration = New BusinessRegistration
        End If

        If CurrentOwners Is Nothing Then
            CurrentOwners = New List(Of BusinessRegistrationOwner)
        End If

        Me.BusinessTypeTextBox.Text = Me.CurrentBusinessRegistration.BusinessType
        Me.BusinessNameTextBox.Text = Me.CurrentBusinessRegistration.BusinessName
        Me.AddressTextBox.Text = Me.CurrentBusinessRegistration.BusinessAddress
        Me.BusinessCityTextBox.Text = Me.CurrentBusinessRegistration.BusinessCity
        ' Setting Text selects the item whose displayed name matches. SetRegistrationValues reads
        ' Text back, so the stored state is the displayed name, not the abbreviation.
        Me.BusinessStateComboBox.Text = Me.CurrentBusinessRegistration.BusinessState
        Me.BusinessZipTextBox.Text = Me.CurrentBusinessRegistration.BusinessZip
        Me.PhoneTextBox.Text = Me.CurrentBusinessRegistration.Phone
        Me.FaxTextBox.Text = Me.CurrentBusinessRegistration.Fax
        Me.MailingAddressTextBox.Text = Me.CurrentBusinessRegistration.MailAddress
        Me.MailingCityTextBox.Text = Me.CurrentBusinessRegistration.MailCity
        Me.MailingStateComboBox.Text = Me.CurrentBusinessRegistration.MailState
        Me.MailingZipTextBox.Text = Me.CurrentBusinessRegistration.MailZip

        Me.ExpirationDatePicker.Date = CurrentBusinessRegistration.ExpirationDate
        Me.DissolutionDatePicker.Date = CurrentBusinessRegistration.DissolutionDate

        ' With at least one owner the first is loaded into the card. With none the card is
        ' cleared, and the counter shows "1 of 1".
        If Me.CurrentOwners.Count > Me._currentOwnerIndex Then
            Me.BusinessCardUserControl1.LoadOwner(Me.CurrentOwners(Me._currentOwnerIndex))
        Else

            Me.BusinessCardUserControl1.ClearControl()
        End If

        UpdateOwnerCount()

    End Sub

    ''' <summary>
    ''' Locks or unlocks every editable field and the owner buttons; Notes is made read-only instead
    ''' of disabled. The navigation arrows are excluded, so UpdateOwnerCount sets them only from the
    ''' current position.
    ''' </summary>
    Public Sub SetUnlockState(ByVal setEnabled As Boolean)

        BusinessTypeTextBox.Enabled = setEnabled
        BusinessNameTextBox.Enabled = setEnabled
        AddressTextBox.Enabled = setEnabled
        BusinessCityTextBox.Enabled = setEnabled
        BusinessStateComboBox.Enabled = setEnabled
        BusinessZipTextBox.Enabled = setEnabled

        PhoneTextBox.Enabled = setEnabled
        FaxTextBox.Enabled = setEnabled

        MailingAddressTextBox.Enabled = setEnabled

        MailingCityTextBox.Enabled = setEnabled
        MailingStateComboBox.Enabled = setEnabled
        MailingZipTextBox.Enabled = setEnabled

        ExpirationDatePicker.Enabled = setEnabled
        DissolutionDatePicker.Enabled = setEnabled
        AddButton.Enabled = setEnabled
        DeleteButton.Enabled = setEnabled
        NotesTextBox.ReadOnly = Not setEnabled

        BusinessCardUserControl1.FirstNameTextBox.Enabled = setEnabled
        BusinessCardUserControl1.LastNameTextBox.Enabled = setEnabled
        BusinessCardUserControl1.AddressTextBox.Enabled = setEnabled
        BusinessCardUserControl1.CityTextBox.Enabled = setEnabled
        BusinessCardUserControl1.StateComboBox.Enabled = setEnabled
        BusinessCardUserControl1.ZipTextBox.Enabled = setEnabled
        BusinessCardUserControl1.PhoneTextBox.Enabled = setEnabled

        ' Clearing both flags here lets name checks run again after a save or cancel has finished.
        IsSaving = False
        IsCancelling = False

        UpdateOwnerCount()

    End Sub
    ''' <summary>
    ''' Copies the form's fields into the registration. When given Nothing, it creates a new one
    ''' and, through ByRef, hands it back to the caller. Either way the object becomes
    ''' CurrentBusinessRegistration.
    ''' </summary>
    Private Sub SetRegistrationValues(ByRef currentRegistration As BusinessRegistration)
        If currentRegistration Is Nothing Then
            currentRegistration = New BusinessRegistration
        End If
        CurrentBusinessRegistration = currentRegistration
        CurrentBusinessRegistration.BusinessType = Me.BusinessTypeTextBox.Text
        CurrentBusinessRegistration.BusinessName = Me.BusinessNameTextBox.Text
        CurrentBusinessRegistration.BusinessAddress = Me.AddressTextBox.Text
        CurrentBusinessRegistration.BusinessCity = Me.BusinessCityTextBox.Text
        CurrentBusinessRegistration.BusinessState = Me.BusinessStateComboBox.Text
        CurrentBusinessRegistration.BusinessZip = Me.BusinessZipTextBox.Text
        ' A phone or fax that equals the literal pattern "(   )    -" is stored as an empty
        ' string.
        CurrentBusinessRegistration.Phone = If(Me.PhoneTextBox.Text = "(   )    -", "", Me.PhoneTextBox.Text)
        CurrentBusinessRegistration.Fax = If(Me.FaxTextBox.Text = "(   )    -", "", Me.FaxTextBox.Text)
        CurrentBusinessRegistration.MailAddress = Me.MailingAddressTextBox.Text
        CurrentBusinessRegistration.MailCity = Me.MailingCityTextBox.Text
        CurrentBusinessRegistration.MailState = Me.MailingStateComboBox.Text
        CurrentBusinessRegistration.MailZip = Me.MailingZipTextBox.Text
        CurrentBusinessRegistration.ExpirationDate = Me.ExpirationDatePicker.Date
        CurrentBusinessRegistration.DissolutionDate = Me.DissolutionDatePicker.Date

        ' The card's owner is synced here as well, so one call captures both the registration and
        ' the owner being edited.
        UpdateCurrentOwner()

    End Sub

    ''' <summary>
    ''' Writes the registration and then its owners, all on the caller's connection and transaction;
    ''' committing or rolling back is left to the caller. The DocID is set before the form values
    ''' are copied.
    ''' </summary>
    Public Sub Save(ByVal docId As Integer, ByRef connection As OleDb.OleDbConnection, ByRef transaction As OleDb.OleDbTransaction)

        Dim queryString As String

        If CurrentBusinessRegistration Is Nothing Then
            CurrentBusinessRegistration = New BusinessRegistration
        End If
        CurrentBusinessRegistration.DocID = docId

        SetRegistrationValues(CurrentBusinessRegistration)
        Dim command As OleDb.OleDbCommand = New OleDb.OleDbCommand()
        command.Connection = connection
        command.Transaction = transaction

        ' A positive ID means the row exists and is updated. Otherwise it is inserted, and DocID
        ' is written only in the insert.
        If CurrentBusinessRegistration.BusinessRegistrationID > 0 Then
            ' OleDb parameters are positional, so the order in which they are added must match the
            ' ? marks. The trailing SELECT ? returns the existing ID, so ExecuteScalar yields an
            ' ID on both paths. For ID 42 the batch ends "SELECT 42" and the ID stays 42.
            queryString = "UPDATE BusinessRegistrations SET BusinessType = ?" _
                        & ", BusinessName = ?" _
                        & ", BusinessAddress = ?" _
                        & ", BusinessCity = ?" _
                        & ", BusinessState = ?" _
                        & ", BusinessZip = ?" _
                        & ", Phone = ?" _
                        & ", Fax = ?" _
                        & ", MailAddress = ?" _
                        & ", MailCity = ?" _
                        & ", MailState = ?" _
                        & ", MailZip = ?" _
                        & ", ExpirationDate = ?" _
                        & ", DissolutionDate = ?" _
                        & " WHERE BusinessRegistrationID = ?" _
                        & "; SELECT ?"
            AddRegistrationParameters(command)
            command.Parameters.AddWithValue("?", CurrentBusinessRegistration.BusinessRegistrationID)
            ' The second copy of the ID fills the ? in "SELECT ?".
            command.Parameters.AddWithValue("?", CurrentBusinessRegistration.BusinessRegistrationID)
        Else
            ' Fifteen markers: fourteen come from AddRegistrationParameters and the last is DocID.
            ' SELECT @@IDENTITY returns the new row's key.
            queryString = "INSERT INTO BusinessRegistrations" _
                                & " (BusinessType, BusinessName, BusinessAddress, BusinessCity, BusinessState, BusinessZip, Phone, Fax, MailAddress, MailCity, MailState, MailZip, ExpirationDate, DissolutionDate, DocID)" _
                                & " VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?); SELECT @@IDENTITY"
            AddRegistrationParameters(command)
            command.Parameters.AddWithValue("?", docId)
        End If

        command.CommandText = queryString
        ' Storing the returned ID means a second Save updates this row rather than inserting it
        ' again. It also gives SaveOwners the key to link owners to.
        CurrentBusinessRegistration.BusinessRegistrationID = CInt(command.ExecuteScalar)
        command.Dispose()

        ' Owners are written after the registration because AddOwnerParameters uses the
        ' BusinessRegistrationID set just above.
        SaveOwners(connection, transaction)
    End Sub

    ''' <summary>
    ''' Adds the fourteen shared values in the same order as the column lists in both statements in
    ''' Save. The phone and fax pattern is checked again here, so values set outside the form are
    ''' also stored as empty.
    ''' </summary>
    Private Sub AddRegistrationParameters(ByVal command As OleDb.OleDbCommand)
        AddTextParameter(command, CurrentBusinessRegistration.BusinessType)
        AddTextParameter(command, CurrentBusinessRegistration.BusinessName)
        AddTextParameter(command, CurrentBusinessRegistration.BusinessAddress)
        AddTextParameter(command, CurrentBusinessRegistration.BusinessCity)
        AddTextParameter(command, CurrentBusinessRegistration.BusinessState)
        AddTextParameter(command, CurrentBusinessRegistration.BusinessZip)
        AddTextParameter(command, If(CurrentBusinessRegistration.Phone = "(   )    -", "", CurrentBusinessRegistration.Phone))
        AddTextParameter(command, If(CurrentBusinessRegistration.Fax = "(   )    -", "", CurrentBusinessRegistration.Fax))
        AddTextParameter(command, CurrentBusinessRegistration.MailAddress)
        AddTextParameter(command, CurrentBusinessRegistration.MailCity)
        AddTextParameter(command, CurrentBusinessRegistration.MailState)
        AddTextParameter(command, CurrentBusinessRegistration.MailZip)
        AddDateParameter(command, CurrentBusinessRegistration.ExpirationDate)
        AddDateParameter(command, CurrentBusinessRegistration.DissolutionDate)
    End Sub

    Private Shared Sub AddTextParameter(ByVal command As OleDb.OleDbCommand, ByVal value As String)
        ' A Nothing string is sent as an empty string, not as a missing value.
        command.Parameters.AddWithValue("?", If(value, String.Empty))
    End Sub

    ''' <summary>
    ''' The parameter is typed as Date. A date with no value is sent as DBNull, so the column
    ''' becomes NULL.
    ''' </summary>
    Private Shared Sub AddDateParameter(ByVal command As OleDb.OleDbCommand, ByVal value As Date?)
        Dim parameter As OleDb.OleDbParameter = command.Parameters.Add("?", OleDb.OleDbType.Date)
        parameter.Value = If(value.HasValue, CObj(value.Value), DBNull.Value)
    End Sub

    ''' <summary>
    ''' Stores the card's owner in the list at _currentOwnerIndex, or appends it when the index is
    ''' past the end. For example, with an empty list and index 0, a filled card is appended, and
    ''' the index becomes 0 with a count of 1. A card that returns Nothing leaves the list
    ''' unchanged.
    ''' </summary>
    Private Sub UpdateCurrentOwner()

        Dim currentOwner As BusinessRegistrationOwner

        currentOwner = Me.BusinessCardUserControl1.GetOwner

        If Not currentOwner Is Nothing Then
            If CurrentOwners.Count <= _currentOwnerIndex Then
                Me.CurrentOwners.Add(Me.BusinessCardUserControl1.GetOwner)
                _currentOwnerIndex = Me.CurrentOwners.Count - 1
            Else
                Me.CurrentOwners(_currentOwnerIndex) = Me.BusinessCardUserControl1.GetOwner
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes every non-Nothing owner, then deletes the owners recorded in _deletedOwnerIds,
    ''' reusing one command and clearing its parameters for each statement.
    ''' </summary>
    Private Sub SaveOwners(ByRef connection As OleDb.OleDbConnection, ByRef transaction As OleDb.OleDbTransaction)
        Dim command As OleDb.OleDbCommand
        Dim currentOwner As BusinessRegistrationOwner
        Dim queryString As String
        ' Sort numbers follow list order, starting at 1 and skipping Nothing entries. For three
        ' entries where the second is Nothing, the sorts are 1 and 2, and LoadRegistration's Order
        ' By restores that order.
        Dim sort As Integer = 1
        ' Syncs the card again, so an owner edited after SetRegistrationValues is still included.
        UpdateCurrentOwner()
        command = New OleDb.OleDbCommand()
        command.Connection = connection
        command.Transaction = transaction

        For Each currentOwner In Me.CurrentOwners
            If currentOwner IsNot Nothing Then
                command.Parameters.Clear()
                ' An owner ID of 0 marks an owner that has never been saved.
                If currentOwner.BusinessRegistrationOwnerID = 0 Then
                    queryString = "INSERT INTO BusinessRegistrationOwners" _
                                    & " (OwnerFirstName, OwnerLastName, OwnerAddress, OwnerCity, OwnerState, OwnerZip, OwnerPhone, BusinessRegistrationID, Sort)" _
                                    & " VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?); SELECT @@IDENTITY"
                    AddOwnerParameters(command, currentOwner, sort)
                Else
                    queryString = "UPDATE BusinessRegistrationOwners" _
                                    & " SET OwnerFirstName = ?" _
                                    & ", OwnerLastName = ?" _
                                    & ", OwnerAddress = ?" _
                                    & ", OwnerCity = ?" _
                                    & ", OwnerState = ?" _
                                    & ", OwnerZip = ?" _
                                    & ", OwnerPhone = ?" _
                                    & ", BusinessRegistrationID = ?" _
                                    & ", Sort = ?" _
                                    & " WHERE BusinessRegistrationOwnerID = ?"
                    AddOwnerParameters(command, currentOwner, sort)
                    ' The nine values from AddOwnerParameters fill the SET list, and this tenth
                    ' value fills the WHERE marker.
                    command.Parameters.AddWithValue("?", currentOwner.BusinessRegistrationOwnerID)
                End If
                command.CommandText = queryString
                If currentOwner.BusinessRegistrationOwnerID = 0 Then
                    ' The new key is written back to the owner, so later saves take the UPDATE
                    ' path for it.
                    currentOwner.BusinessRegistrationOwnerID = CInt(command.ExecuteScalar)
                Else
                    command.ExecuteNonQuery()
                End If

                sort += 1
            End If
        Next
        ' Deletes run after the inserts and updates, each as its own parameterised statement.
        For Each deletedOwnerId In _deletedOwnerIds
            queryString = "DELETE FROM BusinessRegistrationOwners" _
                          & " WHERE BusinessRegistrationOwnerID = ?"
            command.Parameters.Clear()
            command.Parameters.AddWithValue("?", deletedOwnerId)
            command.CommandText = queryString
            command.ExecuteNonQuery()
        Next
        command.Dispose()

    End Sub

    ''' <summary>
    ''' Adds seven text values, then the registration ID, then sort, matching the column order of
    ''' both owner statements.
    ''' </summary>
    Private Sub AddOwnerParameters(ByVal command As OleDb.OleDbCommand, ByVal owner As BusinessRegistrationOwner, ByVal sort As Integer)
        AddTextParameter(command, owner.OwnerFirstName)
        AddTextParameter(command, owner.OwnerLastName)
        AddTextParameter(command, owner.OwnerAddress)
        AddTextParameter(command, owner.OwnerCity)
        AddTextParameter(command, owner.OwnerState)
        AddTextParameter(command, owner.OwnerZip)
        AddTextParameter(command, If(owner.OwnerPhone = "(   )    -", "", owner.OwnerPhone))
        command.Parameters.AddWithValue("?", CurrentBusinessRegistration.BusinessRegistrationID)
        command.Parameters.AddWithValue("?", sort)
    End Sub

    ''' <summary>
    ''' Resets the tab to an empty registration. CurrentOwners is set to Nothing so that
    ''' PopulateFields creates a fresh empty list. Notes is cleared here because PopulateFields does
    ''' not touch it.
    ''' </summary>
    Public Sub ClearControl()
        CurrentBusinessRegistration = New BusinessRegistration
        CurrentOwners = Nothing
        _currentOwnerIndex = 0
        NotesTextBox.Text = ""
        PopulateFields()
    End Sub

    Private Sub PreviousPictureBox_Click(sender As Object, e As EventArgs) Handles PreviousPictureBox.Click
        ' The card's edits are stored before moving, or they would be lost when the next owner
        ' loads.
        UpdateCurrentOwner()
        _currentOwnerIndex -= 1
        ' The index is clamped at the first owner, so a click at position 0 reloads that same
        ' owner.
        If _currentOwnerIndex < 0 Then
            _currentOwnerIndex = 0
            PreviousPictureBox.Enabled = False
        End If
        Me.BusinessCardUserControl1.LoadOwner(CurrentOwners(_currentOwnerIndex))
        UpdateOwnerCount()
    End Sub

    Private Sub NextPictureBox_Click(sender As Object, e As EventArgs) Handles NextPictureBox.Click
        UpdateCurrentOwner()
        _currentOwnerIndex += 1
        ' The index is clamped at the last owner. For example, with 3 owners, a click from index 2
        ' stays at 2.
        If _currentOwnerIndex >= CurrentOwners.Count Then
            _currentOwnerIndex = CurrentOwners.Count - 1
            NextPictureBox.Enabled = False
        End If
        Me.BusinessCardUserControl1.LoadOwner(CurrentOwners(_currentOwnerIndex))
        UpdateOwnerCount()
    End Sub

    ''' <summary>
    ''' Shows a one-based position and sets the arrows from it. With an empty list the label reads
    ''' "1 of 1", since the card still stands for a first owner. At index 1 of 3 owners it shows "2
    ''' of 3", and both arrows are enabled.
    ''' </summary>
    Private Sub UpdateOwnerCount()
        OwnerCountLabel.Text = (_currentOwnerIndex + 1).ToString() & " of " & If(CurrentOwners.Count = 0, "1", CurrentOwners.Count)
        If _currentOwnerIndex <= 0 Then
            PreviousPictureBox.Enabled = False
        Else
            PreviousPictureBox.Enabled = True
        End If
        If _currentOwnerIndex + 1 >= CurrentOwners.Count Then
            NextPictureBox.Enabled = False
        Else
            NextPictureBox.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Swaps the arrow image whenever Enabled changes, so every path that enables or disables the
    ''' arrow also updates its look.
    ''' </summary>
    Private Sub NextPictureBox_EnabledChanged(sender As Object, e As EventArgs) Handles NextPictureBox.EnabledChanged
        If NextPictureBox.Enabled Then
            NextPictureBox.Image = My.Resources.RightBorderEnabledArrow
        Else
            NextPictureBox.Image = My.Resources.RightBorderDisabledArrow
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the right-arrow handler for the left arrow.
    ''' </summary>
    Private Sub PreviousPictureBox_EnabledChanged(sender As Object, e As EventArgs) Handles PreviousPictureBox.EnabledChanged
        If PreviousPictureBox.Enabled Then
            PreviousPictureBox.Image = My.Resources.LeftBorderEnabledArrow
        Else
            PreviousPictureBox.Image = My.Resources.LeftBorderDisabledArrow
        End If
    End Sub

#End Region
    ''' <summary>
    ''' Fires on each keystroke but does a lookup only when exactly five characters are present and
    ''' the city is empty, so a city that was already typed is never overwritten.
    ''' </summary>
    Private Sub BusinessZipTextBox_TextChanged(sender As Object, e As EventArgs) Handles BusinessZipTextBox.TextChanged
        If Me.BusinessZipTextBox.TextLength = 5 Then
            'Check to see if we already have a city/state, if we don't have them, then add them...
            If Me.BusinessCityTextBox.Text = "" Then
                'We don't have a city, try to fill in required fields for them
                Dim foundCityState As EnumsAndStructs.CityState = GetCityStateFromZip(Me.BusinessZipTextBox.Text)
                Me.BusinessCityTextBox.Text = foundCityState.City
                ' The state is chosen by SelectedValue, which matches the abbreviation bound as
                ' ValueMember; a lookup with no state sets an empty value.
                Me.BusinessStateComboBox.SelectedValue = If(foundCityState.State Is Nothing, "", foundCityState.State)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same lookup as the business zip, applied to the mailing address fields.
    ''' </summary>
    Private Sub MailingZipTextBox_TextChanged(sender As Object, e As EventArgs) Handles MailingZipTextBox.TextChanged
        If Me.MailingZipTextBox.TextLength = 5 Then
            'Check to see if we already have a city/state, if we don't have them, then add them...
            If Me.MailingCityTextBox.Text = "" Then
                'We don't have a city, try to fill in required fields for them
                Dim foundCityState As EnumsAndStructs.CityState = GetCityStateFromZip(Me.MailingZipTextBox.Text)
                Me.MailingCityTextBox.Text = foundCityState.City
                Me.MailingStateComboBox.SelectedValue = If(foundCityState.State Is Nothing, "", foundCityState.State)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Appends an owner created by the card without moving _currentOwnerIndex, then refreshes the
    ''' counter and arrows.
    ''' </summary>
    Private Sub BusinessCardUserControl1_OwnerAdded(ByRef owner As BusinessRegistrationOwner) Handles BusinessCardUserControl1.OwnerAdded
        CurrentOwners.Add(owner)
        UpdateOwnerCount()
    End Sub

    ''' <summary>
    ''' The card's edits are pulled into the list first, so the index refers to the entry on screen.
    ''' Only owners that were already saved are queued for deletion; unsaved ones are simply
    ''' removed.
    ''' </summary>
    Private Sub DeleteOwner()
        UpdateCurrentOwner()

        If CurrentOwners(_currentOwnerIndex).BusinessRegistrationOwnerID <> 0 Then
            _deletedOwnerIds.Add(CurrentOwners(_currentOwnerIndex).BusinessRegistrationOwnerID)
        End If
        CurrentOwners.RemoveAt(_currentOwnerIndex)

        ' At index 0 the next owner moves into position 0 and is shown, or the card is emptied if
        ' none remain. Otherwise the previous owner is shown. For example, deleting index 2 of 3
        ' owners shows index 1 as "2 of 2".
        If _currentOwnerIndex = 0 Then
            If CurrentOwners.Count > 0 Then
                BusinessCardUserControl1.LoadOwner(CurrentOwners(_currentOwnerIndex))
            Else
                BusinessCardUserControl1.LoadOwner(Nothing)
            End If
        Else
            _currentOwnerIndex -= 1
            BusinessCardUserControl1.LoadOwner(CurrentOwners(_currentOwnerIndex))
        End If
        UpdateOwnerCount()
    End Sub

    ''' <summary>
    ''' Saves the current card, appends a blank owner, jumps to it and puts the cursor in its
    ''' first-name box. For example, with 2 owners the new one is at index 2, shown as "3 of 3".
    ''' </summary>
    Private Sub AddOwner()
        UpdateCurrentOwner()
        Me.CurrentOwners.Add(New BusinessRegistrationOwner())
        _currentOwnerIndex = Me.CurrentOwners.Count - 1
        Me.BusinessCardUserControl1.LoadOwner(CurrentOwners(_currentOwnerIndex))
        UpdateOwnerCount()
        BusinessCardUserControl1.FirstNameTextBox.Focus()
    End Sub

    Private Sub AddButton_Click(sender As Object, e As EventArgs) Handles AddButton.Click
        AddOwner()
    End Sub

    Private Sub DeleteButton_Click(sender As Object, e As EventArgs) Handles DeleteButton.Click
        Const ownerName As String = "this owner"
        ' Button2, No, is the default, so pressing Enter does not delete the owner.
        If MessageBox.Show(String.Format("Do you want to delete {0} from the document?", ownerName), "Delete owner",
                           MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation,
                           MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
            DeleteOwner()
        End If
    End Sub
End Class
End Namespace
