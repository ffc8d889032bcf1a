Imports System.Data.OleDb

Namespace BrateNo
''' <summary>
''' User control that shows one concealed pistol license in bound fields and saves them back. Saving
''' goes either through a caller-supplied OleDb transaction or through its own ServerDataDC context.
''' </summary>
Public Class ConcealedLicenseTabControl
    ''' <summary>
    ''' Set once LoadLists has bound the two combo boxes. Both the Load handler and PopulateFields
    ''' check it, so the lists are built once, by whichever runs first.
    ''' </summary>
    Private _listsLoaded As Boolean = False

    ''' <summary>
    ''' The entity the fields mirror. LoadLicense, both Save overloads and ClearControl replace it.
    ''' PopulateFields and the ADO Save put a blank entity here when it is Nothing, so after any of
    ''' them it holds an object.
    ''' </summary>
    Public Property CurrentConcealedLicense As ConcealedPistolLicense

    ''' <summary>
    ''' Takes an entity the caller already holds and shows it as is, with no database read.
    ''' </summary>
    Public Sub LoadLicense(license As ConcealedPistolLicense)
        CurrentConcealedLicense = license
        PopulateFields()
    End Sub

    ''' <summary>
    ''' Reads the first license whose DocID matches, in a context that is disposed before the fields
    ''' are filled. With no match the property becomes Nothing, and PopulateFields then replaces it
    ''' with a blank license, so the form clears instead of failing.
    ''' </summary>
    Public Sub LoadLicense(docId As Integer)
        Using dc As New ServerDataDC()
            CurrentConcealedLicense = dc.ConcealedPistolLicenses.FirstOrDefault(Function(cpl) cpl.DocID = docId)
        End Using
        PopulateFields()
    End Sub

    ''' <summary>
    ''' Redraws the fields from whatever CurrentConcealedLicense already holds. Edits not yet copied
    ''' back are discarded.
    ''' </summary>
    Public Sub LoadLicense()
        PopulateFields()
    End Sub

    ''' <summary>
    ''' Builds the fixed choices for the status and gender combo boxes. Each item's Value is what
    ''' PopulateFields selects and SetLicenseValues reads back through Val.
    ''' </summary>
    Private Sub LoadLists()
        Dim statusValues As New List(Of NameValuePair)
        ' The leading blank entry lets a license with no status show an empty selection.
        ' SetLicenseValues turns it into 0.
        statusValues.Add(New NameValuePair("", 0))
        ' Status values after the blank are strings. For that reason PopulateFields selects them
        ' with a string built from Val(...).ToString.
        statusValues.Add(New NameValuePair("Approved", "1"))
        statusValues.Add(New NameValuePair("Denied", "2"))
        statusValues.Add(New NameValuePair("Pending", "3"))
        statusValues.Add(New NameValuePair("Revoked", "4"))
        statusValues.Add(New NameValuePair("Suspended", "5"))

        StatusComboBox.DisplayMember = "Name"
        StatusComboBox.ValueMember = "Value"
        ' DisplayMember and ValueMember are assigned before DataSource, so the binding uses Name
        ' and Value from the start.
        StatusComboBox.DataSource = statusValues

        Dim genderValues As New List(Of NameValuePair)
        genderValues.Add(New NameValuePair("", 0))
        genderValues.Add(New NameValuePair("Male", 1))
        genderValues.Add(New NameValuePair("Female", 2))

        GenderComboBox.DisplayMember = "Name"
        GenderComboBox.ValueMember = "Value"
        GenderComboBox.DataSource = genderValues

        _listsLoaded = True
    End Sub

    ''' <summary>
    ''' Copies every field of CurrentConcealedLicense into its control, making sure the combo lists
    ''' exist first. NotesTextBox is not filled here.
    ''' </summary>
    Private Sub PopulateFields()
        If Not _listsLoaded Then
            LoadLists()
        End If

        ' Substituting a blank entity means the reads below never meet a Nothing license, and Save
        ' later has an object to fill.
        If CurrentConcealedLicense Is Nothing Then
            CurrentConcealedLicense = New ConcealedPistolLicense
        End If

        ' Val turns the stored status into a number and ToString into matching text. For example,
        ' a status of 3 gives Val 3, then "3", which selects Pending.
        StatusComboBox.SelectedValue = Val(CurrentConcealedLicense.Status).ToString 'Entity framework returns text for the status combo box
        FirstNameTextBox.Text = CurrentConcealedLicense.FirstName
        MiddleNameTextBox.Text = CurrentConcealedLicense.MiddleName
        LastNameTextBox.Text = CurrentConcealedLicense.LastName
        SuffixTextBox.Text = CurrentConcealedLicense.Suffix
        BirthDatePicker.Date = CurrentConcealedLicense.BirthDate
        PreviousNameTextBox.Text = CurrentConcealedLicense.PreviousName
        DaytimePhoneTextBox.Text = CurrentConcealedLicense.DayPhone
        ' The box shows the DecryptedSsn property, so the user sees and edits the SSN in readable
        ' form.
        SSNTextBox.Text = CurrentConcealedLicense.DecryptedSsn 'decrypt
        DriversLicenseTextBox.Text = CurrentConcealedLicense.DriverLicenseNumber
        PermitTextBox.Text = CurrentConcealedLicense.PermitNumber
        ApplicationDatePicker.Date = CurrentConcealedLicense.ApplicationDate
        GunBoardDatePicker.Date = CurrentConcealedLicense.GunBoardDate
        IssueDatePicker.Date = CurrentConcealedLicense.IssueDate
        ExpirationDatePicker.Date = CurrentConcealedLicense.ExpirationDate
        SuspendedDatePicker.Date = CurrentConcealedLicense.SuspendedDate
        DeniedDatePicker.Date = CurrentConcealedLicense.DeniedDate
        ' A Duplicate with no value shows as unchecked, the same as False. The next two lines
        ' treat PistolFreeZone and Renewal the same way.
        DuplicateCheckBox.Checked = If(CurrentConcealedLicense.Duplicate.HasValue, CurrentConcealedLicense.Duplicate = True, False)
        PistolFreeZoneCheckBox.Checked = If(CurrentConcealedLicense.PistolFreeZone.HasValue, CurrentConcealedLicense.PistolFreeZone = True, False)
        RenewalCheckBox.Checked = If(CurrentConcealedLicense.Renewal.HasValue, CurrentConcealedLicense.Renewal = True, False)
        ResidentAddressTextBox.Text = CurrentConcealedLicense.ResidentAddress
        ResidentCityTextBox.Text = CurrentConcealedLicense.ResidentCity
        ResidentZipTextBox.Text = CurrentConcealedLicense.ResidentZip
        RaceTextBox.Text = CurrentConcealedLicense.Race
        GenderComboBox.SelectedValue = Val(CurrentConcealedLicense.Sex).ToString
        HeightTextBox.Text = CurrentConcealedLicense.Height
        ' A weight of 0 shows as an empty box instead of "0". A missing weight does too, because
        ' comparing Nothing with 0 yields no value, which If treats as False.
        WeightTextBox.Text = If(CurrentConcealedLicense.Weight <> 0, Val(CurrentConcealedLicense.Weight), "")
        EyeColorTextBox.Text = CurrentConcealedLicense.EyeColor
        HairColorTextBox.Text = CurrentConcealedLicense.HairColor
    End Sub

    ''' <summary>
    ''' Enables or disables every editable field at once. The notes box is made read-only instead of
    ''' disabled, which keeps its text readable and selectable while locked.
    ''' </summary>
    Public Sub SetUnlockState(setEnabled As Boolean)
        StatusComboBox.Enabled = setEnabled
        FirstNameTextBox.Enabled = setEnabled
        MiddleNameTextBox.Enabled = setEnabled
        LastNameTextBox.Enabled = setEnabled
        SuffixTextBox.Enabled = setEnabled
        BirthDatePicker.Enabled = setEnabled
        PreviousNameTextBox.Enabled = setEnabled
        DaytimePhoneTextBox.Enabled = setEnabled
        SSNTextBox.Enabled = setEnabled
        DriversLicenseTextBox.Enabled = setEnabled
        PermitTextBox.Enabled = setEnabled
        ApplicationDatePicker.Enabled = setEnabled
        GunBoardDatePicker.Enabled = setEnabled
        IssueDatePicker.Enabled = setEnabled
        ExpirationDatePicker.Enabled = setEnabled
        SuspendedDatePicker.Enabled = setEnabled
        DeniedDatePicker.Enabled = setEnabled
        DuplicateCheckBox.Enabled = setEnabled
        PistolFreeZoneCheckBox.Enabled = setEnabled
        RenewalCheckBox.Enabled = setEnabled
        ResidentAddressTextBox.Enabled = setEnabled
        ResidentCityTextBox.Enabled = setEnabled
        ResidentZipTextBox.Enabled = setEnabled
        RaceTextBox.Enabled = setEnabled
        GenderComboBox.Enabled = setEnabled
        HeightTextBox.Enabled = setEnabled
        WeightTextBox.Enabled = setEnabled
        EyeColorTextBox.Enabled = setEnabled
        HairColorTextBox.Enabled = setEnabled
        ' NotesTextBox is not copied into the license anywhere in this control. ClearControl only
        ' empties it.
        NotesTextBox.ReadOnly = Not setEnabled
    End Sub

    ''' <summary>
    ''' Copies the controls back into a license. The ByRef parameter lets a Nothing argument be
    ''' replaced by a new entity that the caller receives. Both Save overloads pass a non-Nothing
    ''' value and set DocID themselves, since it is not touched here.
    ''' </summary>
    Private Sub SetLicenseValues(ByRef currentLicense As ConcealedPistolLicense)
        If currentLicense Is Nothing Then
            currentLicense = New ConcealedPistolLicense
        End If

        ' The blank entry and any non-numeric value both give 0, so status is stored as 0 rather
        ' than Nothing. Save's Nothing check then writes 0 instead of NULL. For example, "4" gives
        ' 4, which is Revoked.
        currentLicense.Status = If(Val(StatusComboBox.SelectedValue) <> 0, CInt(Val(StatusComboBox.SelectedValue)), 0)
        currentLicense.FirstName = FirstNameTextBox.Text
        currentLicense.MiddleName = MiddleNameTextBox.Text
        currentLicense.LastName = LastNameTextBox.Text
        currentLicense.Suffix = SuffixTextBox.Text
        currentLicense.BirthDate = BirthDatePicker.Date
        currentLicense.PreviousName = PreviousNameTextBox.Text
        currentLicense.DayPhone = DaytimePhoneTextBox.Text
        ' This sets DecryptedSsn, but the OleDb Save below writes the SSN property.
        currentLicense.DecryptedSsn = SSNTextBox.Text 'encrypt
        currentLicense.DriverLicenseNumber = DriversLicenseTextBox.Text
        currentLicense.PermitNumber = PermitTextBox.Text
        currentLicense.ApplicationDate = ApplicationDatePicker.Date
        currentLicense.GunBoardDate = GunBoardDatePicker.Date
        currentLicense.IssueDate = IssueDatePicker.Date
        currentLicense.ExpirationDate = ExpirationDatePicker.Date
        currentLicense.SuspendedDate = SuspendedDatePicker.Date
        currentLicense.DeniedDate = DeniedDatePicker.Date
        ' A checkbox always yields True or False, so after this copy these three flags always hold
        ' a value.
        currentLicense.Duplicate = DuplicateCheckBox.Checked
        currentLicense.PistolFreeZone = PistolFreeZoneCheckBox.Checked
        currentLicense.Renewal = RenewalCheckBox.Checked
        currentLicense.ResidentAddress = ResidentAddressTextBox.Text
        currentLicense.ResidentCity = ResidentCityTextBox.Text
        currentLicense.ResidentZip = ResidentZipTextBox.Text
        currentLicense.Race = RaceTextBox.Text
        ' Works like the status line: the blank gender gives 0, and 1 or 2 pass through.
        currentLicense.Sex = If(Val(GenderComboBox.SelectedValue) <> 0, CInt(Val(GenderComboBox.SelectedValue)), 0)
        currentLicense.Height = HeightTextBox.Text
        ' Val reads leading digits and stops at the first character that isn't part of a number.
        ' "180 lbs" gives 180 and "abc" gives 0. CInt then rounds a fraction, so "180.6" becomes
        ' 181.
        currentLicense.Weight = CInt(If(WeightTextBox.Text <> "", Val(WeightTextBox.Text), 0))
        currentLicense.EyeColor = EyeColorTextBox.Text
        currentLicense.HairColor = HairColorTextBox.Text
    End Sub

    ''' <summary>
    ''' Writes the license inside the caller's connection and transaction, so the caller must have
    ''' the connection open and must commit or roll back. A positive ConcealedPistolLicenseId
    ''' chooses UPDATE; otherwise it chooses INSERT. The two arguments are ByRef but are never
    ''' reassigned here.
    ''' </summary>
    Public Sub Save(docId As Integer, ByRef connection As OleDbConnection, ByRef transaction As OleDbTransaction)
        If CurrentConcealedLicense Is Nothing Then
            CurrentConcealedLicense = New ConcealedPistolLicense
        End If

        ' DocID is stamped on the entity before the copy. The same docId also keys the UPDATE's
        ' WHERE clause and the INSERT's last column.
        CurrentConcealedLicense.DocID = docId
        ' Fills the entity from the controls. The SQL below reads its properties, never the
        ' controls directly.
        SetLicenseValues(CurrentConcealedLicense)

        Dim command As New OleDbCommand
        command.Connection = connection
        command.Transaction = transaction

        Dim sql As String
        ' The UPDATE matches rows by DocID, not by ConcealedPistolLicenseId. Both branches build
        ' the same values: Nothing dates and numbers become NULL, Booleans become 1 or 0, a zero
        ' weight becomes NULL, and text goes through modMain.SQLSafe inside single quotes.
        If CurrentConcealedLicense.ConcealedPistolLicenseId > 0 Then
            'do update
            sql = "UPDATE ConcealedPistolLicenses SET " &
                  "[Status] = " & If(CurrentConcealedLicense.Status IsNot Nothing, CurrentConcealedLicense.Status.ToString, "NULL") & ", " &
                  "FirstName = '" & modMain.SQLSafe(CurrentConcealedLicense.FirstName, False) & "', " &
                  "MiddleName = '" & modMain.SQLSafe(CurrentConcealedLicense.MiddleName, False) & "', " &
                  "LastName = '" & modMain.SQLSafe(CurrentConcealedLicense.LastName, False) & "', " &
                  "Suffix = '" & modMain.SQLSafe(CurrentConcealedLicense.Suffix, False) & "', " &
                  "BirthDate = " & If(CurrentConcealedLicense.BirthDate IsNot Nothing, "'" & CurrentConcealedLicense.BirthDate & "'", "NULL") & ", " &
                  "PreviousName = '" & modMain.SQLSafe(CurrentConcealedLicense.PreviousName, False) & "', " &
                  "DayPhone = '" & modMain.SQLSafe(CurrentConcealedLicense.DayPhone, False) & "', " &
                  "SSN = '" & modMain.SQLSafe(CurrentConcealedLicense.SSN, False) & "', " &
                  "DriverLicenseNumber = '" & modMain.SQLSafe(CurrentConcealedLicense.DriverLicenseNumber, False) & "', " &
                  "PermitNumber = '" & modMain.SQLSafe(CurrentConcealedLicense.PermitNumber, False) & "', " &
                  "ApplicationDate = " & If(CurrentConcealedLicense.ApplicationDate IsNot Nothing, "'" & CurrentConcealedLicense.ApplicationDate & "'", "NULL") & ", " &
                  "GunBoardDate = " & If(CurrentConcealedLicense.GunBoardDate IsNot Nothing, "'" & CurrentConcealedLicense.GunBoardDate & "'", "NULL") & ", " &
                  "IssueDate = " & If(CurrentConcealedLicense.IssueDate IsNot Nothing, "'" & CurrentConcealedLicense.IssueDate & "'", "NULL") & ", " &
                  "ExpirationDate = " & If(CurrentConcealedLicense.ExpirationDate IsNot Nothing, "'" & CurrentConcealedLicense.ExpirationDate & "'", "NULL") & ", " &
                  "SuspendedDate = " & If(CurrentConcealedLicense.SuspendedDate IsNot Nothing, "'" & CurrentConcealedLicense.SuspendedDate & "'", "NULL") & ", " &
                  "DeniedDate = " & If(CurrentConcealedLicense.DeniedDate IsNot Nothing, "'" & CurrentConcealedLicense.DeniedDate & "'", "NULL") & ", " &
                  "Duplicate = " & If(CurrentConcealedLicense.Duplicate = True, 1, 0) & ", " &
                  "PistolFreeZone = " & If(CurrentConcealedLicense.PistolFreeZone = True, 1, 0) & ", " &
                  "Renewal = " & If(CurrentConcealedLicense.Renewal = True, 1, 0) & ", " &
                  "ResidentAddress = '" & modMain.SQLSafe(CurrentConcealedLicense.ResidentAddress, False) & "', " &
                  "ResidentCity = '" & modMain.SQLSafe(CurrentConcealedLicense.ResidentCity, False) & "', " &
                  "ResidentZip = '" & modMain.SQLSafe(CurrentConcealedLicense.ResidentZip, False) & "', " &
                  "Race = '" & modMain.SQLSafe(CurrentConcealedLicense.Race, False) & "', " &
                  "Sex = " & If(CurrentConcealedLicense.Sex IsNot Nothing, CurrentConcealedLicense.Sex.ToString, "NULL") & ", " &
                  "Height = '" & modMain.SQLSafe(CurrentConcealedLicense.Height, False) & "', " &
                  "[Weight] = " & If(CurrentConcealedLicense.Weight IsNot Nothing AndAlso CurrentConcealedLicense.Weight <> 0, Val(CurrentConcealedLicense.Weight), "NULL") & ", " &
                  "EyeColor = '" & modMain.SQLSafe(CurrentConcealedLicense.EyeColor, False) & "', " &
                  "HairColor = '" & modMain.SQLSafe(CurrentConcealedLicense.HairColor, False) & "' " &
                  "WHERE DocID = " & docId
        Else
            'do insert
            sql = "INSERT INTO ConcealedPistolLicenses ([Status], FirstName, MiddleName, LastName, Suffix, BirthDate, PreviousName, DayPhone, SSN, " &
                  "DriverLicenseNumber, PermitNumber, ApplicationDate, GunBoardDate, IssueDate, ExpirationDate, SuspendedDate, DeniedDate, Duplicate, " &
                  "PistolFreeZone, Renewal, ResidentAddress, ResidentCity, ResidentZip, Race, Sex, Height, [Weight], EyeColor, HairColor, DocID) " &
                  "VALUES (" & If(CurrentConcealedLicense.Status IsNot Nothing, CurrentConcealedLicense.Status.ToString, "NULL") & ", " &
                  "'" & modMain.SQLSafe(CurrentConcealedLicense.FirstName, False) & "', " &
                  "'" & modMain.SQLSafe(CurrentConcealedLicense.MiddleName, False) & "', " &
                  "'" & modMain.SQLSafe(CurrentConcealedLicense.LastName, False) & "', " &
                  "'" & modMain.SQLSafe(CurrentConcealedLicense.Suffix, False) & "', " &
                  If(CurrentConcealedLicense.BirthDate IsNot Nothing, "'" & CurrentConcealedLicense.BirthDate & "'", "NULL") & ", " &
                  "'" & modMain.SQLSafe(CurrentConcealedLicense.PreviousName, False) & "', " &
                  "'" & modMain.SQLSafe(CurrentConcealedLicense.DayPhone, False) & "', " &
                  "'" & modMain.SQLSafe(CurrentConcealedLicense.SSN, False) & "', " &
                  "'" & modMain.SQLSafe(CurrentConcealedLicense.DriverLicenseNumber, False) & "', " &
                  "'" & modMain.SQLSafe(CurrentConcealedLicense.PermitNumber, False) & "', " &
                  If(CurrentConcealedLicense.ApplicationDate IsNot Nothing, "'" & CurrentConcealedLicense.ApplicationDate & "'", "NULL") & ", " &
                  If(CurrentConcealedLicense.GunBoardDate IsNot Nothing, "'" & CurrentConcealedLicense.GunBoardDate & "'", "NULL") & ", " &
                  If(CurrentConcealedLicense.IssueDate IsNot Nothing, "'" & CurrentConcealedLicense.IssueDate & "'", "NULL") & ", " &
                  If(CurrentConcealedLicense.ExpirationDate IsNot Nothing, "'" & CurrentConcealedLicense.ExpirationDate & "'", "NULL") & ", " &
                  If(CurrentConcealedLicense.SuspendedDate IsNot Nothing, "'" & CurrentConcealedLicense.SuspendedDate & "'", "NULL") & ", " &
                  If(CurrentConcealedLicense.DeniedDate IsNot Nothing, "'" & CurrentConcealedLicense.DeniedDate & "'", "NULL") & ", " &
                  If(CurrentConcealedLicense.Duplicate = True, 1, 0) & ", " &
                  If(CurrentConcealedLicense.PistolFreeZone = True, 1, 0) & ", " &
                  If(CurrentConcealedLicense.Renewal = True, 1, 0) & ", " &
                  "'" & modMain.SQLSafe(CurrentConcealedLicense.ResidentAddress, False) & "', " &
                  "'" & modMain.SQLSafe(CurrentConcealedLicense.ResidentCity, False) & "', " &
                  "'" & modMain.SQLSafe(CurrentConcealedLicense.ResidentZip, False) & "', " &
                  "'" & modMain.SQLSafe(CurrentConcealedLicense.Race, False) & "', " &
                  If(CurrentConcealedLicense.Sex IsNot Nothing, CurrentConcealedLicense.Sex.ToString, "NULL") & ", " &
                  "'" & modMain.SQLSafe(CurrentConcealedLicense.Height, False) & "', " &
                  If(CurrentConcealedLicense.Weight IsNot Nothing AndAlso CurrentConcealedLicense.Weight <> 0, Val(CurrentConcealedLicense.Weight), "NULL") & ", " &
                  "'" & modMain.SQLSafe(CurrentConcealedLicense.EyeColor, False) & "', " &
                  "'" & modMain.SQLSafe(CurrentConcealedLicense.HairColor, False) & "', " &
                  docId & ")"
        End If

        command.CommandText = sql
        ' The affected-row count is ignored. An UPDATE whose DocID matches no row finishes without
        ' error and without inserting anything.
        command.ExecuteNonQuery()
        ' Only the command is released here. The connection and transaction stay with the caller.
        command.Dispose()
    End Sub

    ''' <summary>
    ''' Saves through its own ServerDataDC context instead of a caller transaction. The whole insert
    ''' or update is committed by the single SubmitChanges call.
    ''' </summary>
    Public Sub Save(docId As Integer)
        Using dc As New ServerDataDC()
            ' A license with no object or an id of 0 counts as new. A fresh entity replaces the
            ' held one, and its fields come entirely from the controls.
            If CurrentConcealedLicense Is Nothing OrElse CurrentConcealedLicense.ConcealedPistolLicenseId = 0 Then
                CurrentConcealedLicense = New ConcealedPistolLicense
                CurrentConcealedLicense.DocID = docId
                SetLicenseValues(CurrentConcealedLicense)
                ' Queues the insert. Nothing reaches the database until SubmitChanges below.
                dc.ConcealedPistolLicenses.InsertOnSubmit(CurrentConcealedLicense)
            Else
                ' The held entity may come from an earlier, disposed context. So it is fetched
                ' again here, letting this context track the changes. The lambda reads the old id,
                ' because the property is only reassigned after FirstOrDefault returns.
                CurrentConcealedLicense = dc.ConcealedPistolLicenses.FirstOrDefault(Function(cpl) cpl.ConcealedPistolLicenseId = Me.CurrentConcealedLicense.ConcealedPistolLicenseId)
                If CurrentConcealedLicense Is Nothing Then
                    ' The row was removed since it was loaded. Throwing stops SubmitChanges from
                    ' running.
                    Throw New Exception("Cannot find current concealed license.")
                End If

                SetLicenseValues(CurrentConcealedLicense)
                ' DocID is set after the copy. The order does not matter, because SetLicenseValues
                ' never touches DocID.
                CurrentConcealedLicense.DocID = docId
            End If

            dc.SubmitChanges()
        End Using
    End Sub

    ''' <summary>
    ''' Resets the form to an empty license. A later Save then takes the insert path, since the new
    ''' entity's id is 0.
    ''' </summary>
    Public Sub ClearControl()
        CurrentConcealedLicense = New ConcealedPistolLicense
        NotesTextBox.Text = ""
        PopulateFields()
    End Sub

    ''' <summary>
    ''' Binds the combo lists as soon as the control loads, so they have items even before any
    ''' LoadLicense call. The flag stops PopulateFields from binding them again.
    ''' </summary>
    Private Sub ConcealedLicenseTabControl_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Not _listsLoaded Then
            LoadLists()
        End If
    End Sub
End Class
End Namespace
