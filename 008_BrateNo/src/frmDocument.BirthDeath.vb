Imports System.Data.OleDb
Imports BirthDeathTypes = Tyler.BirthAndDeath.Enums.Types

Namespace BrateNo
''' <summary>
''' Birth and death records (the Tyler.BirthAndDeath module): a document of the office's birth or
''' death instrument (the BirthInstrument/DeathInstrument options), or of an instrument that shows
''' the Birth or Death tab, holds a BirthAndDeath record (_birthDeath) shown on that tab and saved
''' with the document. Where the main tab is not shown, the tab's book, page, volume and notes are
''' the document's. A birth record lists the certified copies printed of it (SecurityPaperPrints of
''' type 1, numbered from the security paper options); copies are added, edited and voided there
''' and stored when the document is saved.
''' </summary>
Partial Public Class frmDocument

    ''' <summary>
    ''' TypeID that marks a SecurityPaperPrints row as a copy of a birth record. The copy query
    ''' filters on it and every new copy is given it.
    ''' </summary>
    Private Const BIRTH_COPY_TYPE As Integer = 1
    ''' <summary>
    ''' The same key decrypts the stored SSN on load and encrypts it on save, so a value written
    ''' with one key only reads back with that key.
    ''' </summary>
    Private Const SSN_KEY As String = Tyler.BirthAndDeath.Data.BirthAndDeathRepository.SSN_KEY
    ''' <summary>True once the copies of the record shown are listed (when its tab is first shown).</summary>
    Private _birthCopiesListed As Boolean

    ''' <summary>File > Add New Birth/Death Certificate: a new document of that instrument, in the department the options name for it.</summary>
    Public Sub NewBirthDeathDoc(ByVal type As BirthDeathTypes)
        ' Birth and death documents use separate department options. Val turns a missing or
        ' non-numeric option into 0.
        iDeptID = CInt(Val(AppOptions.GetOption(If(type = BirthDeathTypes.Birth, Tyler.BirthAndDeath.Options.Keys.BirthDepartment, Tyler.BirthAndDeath.Options.Keys.DeathDepartment))))
        iOriginalDeptID = iDeptID
        ' The instrument list is reloaded for the new department before NewDoc runs and before the
        ' birth or death instrument is picked from the combo.
        LoadInstrumentList()
        NewDoc()
        cboInstrument.SelectedValue = CInt(If(type = BirthDeathTypes.Birth, BirthInstrument, DeathInstrument))
    End Sub

    ''' <summary>
    ''' After the instrument or the document changes: the birth or death instrument shows its tab, and
    ''' with an instrument whose Birth or Death tab is shown the document's stored record of that kind
    ''' (or a new one) is shown there.
    ''' </summary>
    Private Sub _ShowBirthDeath()
        ' Appending "" turns a Nothing selection into "", so the comparisons below and the empty
        ' check work without a null test.
        Dim instrumentId As String = cboInstrument.SelectedValue & ""
        ' These lines only ever show a tab. Another instrument may already have either tab
        ' showing, and that also leads to a record.
        If instrumentId = BirthInstrument Then tabBirth.PageVisible = True
        If instrumentId = DeathInstrument Then tabDeath.PageVisible = True
        ' With no instrument, or with neither tab showing, there is no record. _SaveBirthDeath,
        ' _BirthDeathToDocument and the copy Add button then do nothing.
        If instrumentId = "" OrElse Not (tabBirth.PageVisible OrElse tabDeath.PageVisible) Then
            _birthDeath = Nothing
            Exit Sub
        End If
        ' The record starts blank with BirthDeathID unset. If both tabs are showing, Birth wins. A
        ' stored row found below fills it in, and its BirthDeathID later makes the save an UPDATE
        ' rather than an INSERT.
        _birthDeath = New Tyler.BirthAndDeath.Domain.BirthAndDeath With {.Type = If(tabBirth.PageVisible, BirthDeathTypes.Birth, BirthDeathTypes.Death), .DocID = CInt(lDocID)}
        Using cmd As New OleDbCommand("SELECT * FROM BirthAndDeath WHERE DocID = ? AND RecordType = ?", SharedConnection)
            ' A new document looks up DocID 0, not its unsaved lDocID.
            cmd.Parameters.AddWithValue("@DocID", If(bIsNewDoc, 0, CInt(lDocID)))
            cmd.Parameters.AddWithValue("@RecordType", _birthDeath.Type.ToString())
            Using rs As OleDbDataReader = cmd.ExecuteReader
                ' Only the first matching row is read. The document keeps at most one record of
                ' each type in view.
                If rs.Read Then
                    With _birthDeath
                        .BirthDeathID = CInt(rs("BirthDeathID"))
                        .FirstName = rs("FirstName") & "" : .MiddleName = rs("MiddleName") & "" : .LastName = rs("LastName") & "" : .Suffix = rs("Suffix") & ""
                        .Gender = rs("Gender") & "" : .Mother = rs("Mother") & "" : .Father = rs("Father") & ""
                        ' An empty stored SSN stays empty and is never passed to Decrypt.
                        .Ssn = If(rs("Ssn") & "" = "", "", New BrateNoSecUtil.Security().Decrypt(rs("Ssn") & "", SSN_KEY))
                        ' IsDate rejects DBNull and other non-dates, so they become an empty Date?
                        ' rather than failing in CDate.
                        .BirthDate = If(IsDate(rs("BirthDate")), CDate(rs("BirthDate")), CType(Nothing, Date?))
                        .DeathDate = If(IsDate(rs("DeathDate")), CDate(rs("DeathDate")), CType(Nothing, Date?))
                        .CityBirth = rs("CityBirth") & "" : .CountyBirth = rs("CountyBirth") & "" : .PlaceOfDeath = rs("PlaceOfDeath") & ""
                        .Cemetery = rs("Cemetery") & "" : .Plot = rs("Plot") & "" : .Informant = rs("Informant") & ""
                    End With
                End If
            End Using
        End Using
        With _birthDeath
            If .Type = BirthDeathTypes.Birth Then
                BirthFirstNameTextBox.Text = .FirstName : BirthMiddleNameTextBox.Text = .MiddleName : BirthLastNameTextBox.Text = .LastName : TextBoxBirthSuffix.Text = .Suffix
                BirthDatePicker.Date = .BirthDate
                BirthCityTextBox.Text = .CityBirth : BirthCountyTextBox.Text = .CountyBirth
                BirthMothersNameTextBox.Text = .Mother : BirthFathersNameTextBox.Text = .Father
                ' Gender matches case-insensitively. A stored value other than male or female
                ' leaves both buttons unchecked.
                BirthMaleRadioButton.Checked = String.Equals(.Gender, "male", StringComparison.OrdinalIgnoreCase)
                BirthFemaleRadioButton.Checked = String.Equals(.Gender, "female", StringComparison.OrdinalIgnoreCase)
                ' The tab starts with the document's own book, page, volume and notes.
                ' _BirthDeathToDocument copies them back when the main tab is hidden.
                BirthBookTextBox.Text = txtBook.Text : BirthPageTextBox.Text = txtPage.Text : BirthVolCertTextBox.Text = VolCertTextBox.Text
                BirthNotesTextBox.Text = txtNotes.Text
            Else
                DeathFirstNameTextBox.Text = .FirstName : DeathMiddleNameTextBox.Text = .MiddleName : DeathLastNameTextBox.Text = .LastName : TextBoxDeathSuffix.Text = .Suffix
                DeathBirthDatePicker.Date = .BirthDate
                DeathDeathDatePicker.Date = .DeathDate
                DeathSSNTextBox.Text = .Ssn & ""
                DeathMothersNameTextBox.Text = .Mother : DeathFathersNameTextBox.Text = .Father
                DeathMaleRadioButton.Checked = String.Equals(.Gender, "male", StringComparison.OrdinalIgnoreCase)
                DeathFemaleRadioButton.Checked = String.Equals(.Gender, "female", StringComparison.OrdinalIgnoreCase)
                DeathPlaceOfDeathTextBox.Text = .PlaceOfDeath : DeathCemeteryTextBox.Text = .Cemetery : DeathPlotTextBox.Text = .Plot : DeathInformantTextBox.Text = .Informant
                DeathBookTextBox.Text = txtBook.Text : DeathPageTextBox.Text = txtPage.Text : DeathVolCertTextBox.Text = VolCertTextBox.Text
                DeathNotesTextBox.Text = txtNotes.Text
                ' mReturnTo can change after loading, so tabDeath_VisibleChanged rebuilds this
                ' label each time the tab is shown.
                DeathReturnToLabel.Text = modMain.FormatAddress(mReturnTo)
            End If
        End With
        ' Clearing the list and the flag keeps the previous document's copies from staying on
        ' screen or being saved with this record.
        BirthCopiesListView.Items.Clear()
        _birthCopiesListed = False
        ' Copies are read now only if the Birth tab is on screen. Otherwise
        ' tabBirth_VisibleChanged reads them the first time it appears.
        If tabBirth.Visible Then _ListBirthCopies()
    End Sub

    ''' <summary>The Birth tab, when shown, lists the record's copies.</summary>
    Private Sub tabBirth_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles tabBirth.VisibleChanged
        ' _ListBirthCopies reads _birthDeath.BirthDeathID, so a missing record must be ruled out
        ' first. The flag prevents a second read, which would clear copies added since and not yet
        ' saved.
        If tabBirth.Visible AndAlso _birthDeath IsNot Nothing AndAlso Not _birthCopiesListed Then _ListBirthCopies()
    End Sub

    ''' <summary>The Death tab, when shown, shows the document's return-to as it stands.</summary>
    Private Sub tabDeath_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles tabDeath.VisibleChanged
        If tabDeath.Visible Then DeathReturnToLabel.Text = modMain.FormatAddress(mReturnTo)
    End Sub

    ''' <summary>Before the document is saved: the tab's book, page, volume and notes are the document's where the main tab is not shown.</summary>
    Private Sub _BirthDeathToDocument()
        ' When the main tab is showing, its own fields already hold book, page, volume and notes,
        ' so they are left alone.
        If _birthDeath Is Nothing OrElse tabMain.PageVisible Then Exit Sub
        Dim birth As Boolean = _birthDeath.Type = BirthDeathTypes.Birth
        ' The If picks the Birth or Death control first, then reads its Text.
        txtBook.Text = If(birth, BirthBookTextBox, DeathBookTextBox).Text
        txtPage.Text = If(birth, BirthPageTextBox, DeathPageTextBox).Text
        VolCertTextBox.Text = If(birth, BirthVolCertTextBox, DeathVolCertTextBox).Text
        txtNotes.Text = If(birth, BirthNotesTextBox, DeathNotesTextBox).Text
    End Sub

    ''' <summary>The record as its tab shows it, and a birth record's copies listed, saved with the document.</summary>
    Private Sub _SaveBirthDeath(ByVal con As OleDbConnection, ByVal txn As OleDbTransaction)
        If _birthDeath Is Nothing Then Exit Sub
        With _birthDeath
            If .Type = BirthDeathTypes.Birth Then
                ' Text fields are trimmed before saving. A birth record keeps whatever Ssn and
                ' death fields it was loaded with, and these are written back unchanged.
                .FirstName = BirthFirstNameTextBox.Text.Trim : .MiddleName = BirthMiddleNameTextBox.Text.Trim : .LastName = BirthLastNameTextBox.Text.Trim : .Suffix = TextBoxBirthSuffix.Text.Trim
                .BirthDate = BirthDatePicker.DateValue
                .CityBirth = BirthCityTextBox.Text.Trim : .CountyBirth = BirthCountyTextBox.Text.Trim
                .Mother = BirthMothersNameTextBox.Text.Trim : .Father = BirthFathersNameTextBox.Text.Trim
                .Gender = If(BirthMaleRadioButton.Checked, "male", If(BirthFemaleRadioButton.Checked, "female", ""))
            Else
                .FirstName = DeathFirstNameTextBox.Text.Trim : .MiddleName = DeathMiddleNameTextBox.Text.Trim : .LastName = DeathLastNameTextBox.Text.Trim : .Suffix = TextBoxDeathSuffix.Text.Trim
                .BirthDate = DeathBirthDatePicker.DateValue
                .DeathDate = DeathDeathDatePicker.DateValue
                ' Only digits are kept, so "123-45-6789" is stored as "123456789", and input with
                ' no digits becomes "".
                .Ssn = New String(DeathSSNTextBox.Text.Where(AddressOf Char.IsDigit).ToArray())
                .Mother = DeathMothersNameTextBox.Text.Trim : .Father = DeathFathersNameTextBox.Text.Trim
                .Gender = If(DeathMaleRadioButton.Checked, "male", If(DeathFemaleRadioButton.Checked, "female", ""))
                .PlaceOfDeath = DeathPlaceOfDeathTextBox.Text.Trim : .Cemetery = DeathCemeteryTextBox.Text.Trim : .Plot = DeathPlotTextBox.Text.Trim : .Informant = DeathInformantTextBox.Text.Trim
            End If
            ' DocID comes from lDocID at save time, not from the value set when the record was
            ' loaded.
            .DocID = CInt(lDocID)
            ' OleDb binds ? placeholders by position. The order of this array must match the
            ' column order of both the UPDATE and the INSERT below. An empty SSN is written as ""
            ' unencrypted, which is the case the load checks for.
            Dim values() As Object = {.DocID, .Type.ToString(), .FirstName, .MiddleName, .LastName, .Suffix, .Gender, .Mother, .Father,
                If(.Ssn & "" = "", "", New BrateNoSecUtil.Security().Encrypt(.Ssn, SSN_KEY)), .BirthDate, .DeathDate, .CityBirth, .CountyBirth,
                .PlaceOfDeath, .Cemetery, .Plot, .Informant}
            ' BirthDeathID is above 0 only after a stored row was loaded or an earlier save
            ' inserted one. A second save of the same record therefore updates it instead of
            ' inserting it again.
            If .BirthDeathID > 0 Then
                _Execute(con, txn, "UPDATE BirthAndDeath SET DocID = ?, RecordType = ?, FirstName = ?, MiddleName = ?, LastName = ?, Suffix = ?, Gender = ?, Mother = ?, " _
                         & "Father = ?, Ssn = ?, BirthDate = ?, DeathDate = ?, CityBirth = ?, CountyBirth = ?, PlaceOfDeath = ?, Cemetery = ?, Plot = ?, Informant = ? " _
                         & "WHERE BirthDeathID = " & .BirthDeathID, values)
            Else
                _Execute(con, txn, "INSERT INTO BirthAndDeath (DocID, RecordType, FirstName, MiddleName, LastName, Suffix, Gender, Mother, Father, Ssn, BirthDate, " _
                         & "DeathDate, CityBirth, CountyBirth, PlaceOfDeath, Cemetery, Plot, Informant) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)", values)
                ' The new key is read on the same connection and transaction as the INSERT. Copies
                ' inserted below use it as their ItemID.
                .BirthDeathID = _InsertedId(con, txn)
            End If
        End With
        ' Every listed copy is written. If the list was never filled, no copy rows are touched.
        For Each item As ListViewItem In BirthCopiesListView.Items
            ' Tag holds the copy object itself, so edits made through the Edit and Void buttons
            ' are what get saved here.
            Dim copy As SecurityPaperPrint = item.Tag
            ' A stored copy has only IssuedTo, Relationship, Void and VoidReason changed. Its
            ' serial number, workstation, issuer and print time stay as first stored.
            If copy.ID > 0 Then
                _Execute(con, txn, "UPDATE SecurityPaperPrints SET IssuedTo = ?, Relationship = ?, Void = ?, VoidReason = ? WHERE ID = ?",
                         copy.IssuedTo, copy.Relationship, copy.Void, copy.VoidReason, copy.ID)
            Else
                ' New copies hang off the record's BirthDeathID. For a new record that key exists
                ' only because the record was saved above, first.
                _Execute(con, txn, "INSERT INTO SecurityPaperPrints (ItemID, TypeID, IssuedByID, Workstation, SerialNumber, IssuedTo, Relationship, Void, VoidReason, PrintDateTime) " _
                         & "VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?)", _birthDeath.BirthDeathID, copy.TypeID, copy.IssuedByID, copy.Workstation, copy.SerialNumber,
                         copy.IssuedTo, copy.Relationship, copy.Void, copy.VoidReason, copy.PrintDateTime)
                ' Setting the ID makes a later save update this copy rather than insert it again.
                copy.ID = _InsertedId(con, txn)
            End If
        Next
    End Sub

#Region "Birth copies"

    ''' <summary>The stored copies of the birth record, oldest first.</summary>
    Private Sub _ListBirthCopies()
        ' The flag is set before reading, so the VisibleChanged handler does not start a second
        ' listing.
        _birthCopiesListed = True
        BirthCopiesListView.Items.Clear()
        ' The LEFT JOIN keeps copies whose issuer has no Users row; their FullName then shows
        ' empty. Equal print times fall back to ID order.
        Using cmd As New OleDbCommand("SELECT SecurityPaperPrints.*, Users.FullName FROM SecurityPaperPrints LEFT JOIN Users ON Users.UserID = SecurityPaperPrints.IssuedByID " _
                                      & "WHERE TypeID = ? AND ItemID = ? ORDER BY PrintDateTime, ID", SharedConnection)
            cmd.Parameters.AddWithValue("@TypeID", BIRTH_COPY_TYPE)
            ' A record not yet saved has BirthDeathID 0 and queries ItemID 0.
            cmd.Parameters.AddWithValue("@ItemID", _birthDeath.BirthDeathID)
            Using rs As OleDbDataReader = cmd.ExecuteReader
                While rs.Read
                    ' A null Void reads as not void, and a missing PrintDateTime as an empty
                    ' Date?.
                    _AddBirthCopy(New SecurityPaperPrint With {.ID = CInt(rs("ID")), .ItemID = CInt(rs("ItemID")), .TypeID = BIRTH_COPY_TYPE,
                        .IssuedByID = If(IsDBNull(rs("IssuedByID")), CType(Nothing, Integer?), CInt(rs("IssuedByID"))), .Workstation = rs("Workstation") & "",
                        .SerialNumber = rs("SerialNumber") & "", .IssuedTo = rs("IssuedTo") & "", .Relationship = rs("Relationship") & "",
                        .Void = Not IsDBNull(rs("Void")) AndAlso CBool(rs("Void")), .VoidReason = rs("VoidReason") & "",
                        .PrintDateTime = If(IsDate(rs("PrintDateTime")), CDate(rs("PrintDateTime")), CType(Nothing, Date?))}, rs("FullName") & "")
                End While
            End Using
        End Using
        ' The handler is called directly to set the Edit and Void buttons and the count label for
        ' the freshly filled list.
        BirthCopiesListView_SelectedIndexChanged(BirthCopiesListView, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Columns are: print time in the short "g" format, serial, three columns left blank for
    ''' _ShowBirthCopy to fill, workstation and issuer name. The item is returned so Add can select
    ''' it.
    ''' </summary>
    Private Function _AddBirthCopy(ByVal copy As SecurityPaperPrint, ByVal issuedBy As String) As ListViewItem
        Dim item As New ListViewItem({If(copy.PrintDateTime.HasValue, copy.PrintDateTime.Value.ToString("g"), ""), copy.SerialNumber, "", "", "", copy.Workstation, issuedBy}) With {.Tag = copy}
        BirthCopiesListView.Items.Add(item)
        _ShowBirthCopy(item)
        Return item
    End Function

    ''' <summary>
    ''' Refreshes the columns that Edit and Void can change. A void copy is shown in gray.
    ''' </summary>
    Private Sub _ShowBirthCopy(ByVal item As ListViewItem)
        Dim copy As SecurityPaperPrint = item.Tag
        item.SubItems(2).Text = copy.IssuedTo
        item.SubItems(3).Text = copy.Relationship
        item.SubItems(4).Text = copy.VoidReason
        ' The inner If treats an unset Void as not void.
        item.ForeColor = If(If(copy.Void, False), SystemColors.GrayText, SystemColors.WindowText)
    End Sub

    ''' <summary>Edit and Void act on one copy not voided; the label counts the copies.</summary>
    Private Sub BirthCopiesListView_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles BirthCopiesListView.SelectedIndexChanged
        ' When zero or several copies are selected, selected is Nothing and both buttons are
        ' disabled.
        Dim selected As SecurityPaperPrint = If(BirthCopiesListView.SelectedItems.Count = 1, BirthCopiesListView.SelectedItems(0).Tag, Nothing)
        ' Changing a copy needs an unlocked document and CanOverrideBirthCopies True, with Nothing
        ' counting as False. A voided copy can't be edited or voided again. The Add button is not
        ' governed here.
        Dim canChange As Boolean = IsUnlocked AndAlso If(CanOverrideBirthCopies, False) AndAlso selected IsNot Nothing AndAlso Not If(selected.Void, False)
        BirthCopyEditButton.Enabled = canChange
        BirthCopyVoidButton.Enabled = canChange
        BirthCopyDisplayLabel.Text = _CountText(BirthCopiesListView)
    End Sub

    ''' <summary>
    ''' Add...: a copy printed for the person named, on the next security paper number (the number
    ''' format with the next birth number; the next number moves on).
    ''' </summary>
    Private Sub BirthCopyAddButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BirthCopyAddButton.Click
        ' With no record there is nothing to attach a copy to.
        If _birthDeath Is Nothing Then Exit Sub
        Using printForm As New BirthPrintForm
            If printForm.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            ' The number is taken and the option advanced at once, not when the document is saved.
            ' For example, an option of "41" gives this copy 41 and leaves the option at "42"; a
            ' non-numeric option gives 0.
            Dim nextNumber As Integer = CInt(Val(AppOptions.GetOption(Tyler.BirthAndDeath.Options.Keys.NextBirthNumber)))
            AppOptions.SetOption(Tyler.BirthAndDeath.Options.Keys.NextBirthNumber, CStr(nextNumber + 1))
            ' The serial number is built by ReplaceTag from the number format option, its "[inc]"
            ' tag and the number taken. Selecting the new item raises SelectedIndexChanged, which
            ' resets the buttons.
            _AddBirthCopy(New SecurityPaperPrint With {.TypeID = BIRTH_COPY_TYPE, .IssuedByID = CurrentUser.UserID, .Workstation = GetMachineName(),
                .SerialNumber = ReplaceTag(AppOptions.GetOption(Tyler.BirthAndDeath.Options.Keys.SecurityPaperNumberFormat), "[inc]", CStr(nextNumber)),
                .IssuedTo = printForm.IssuedTo.Trim, .Relationship = printForm.Relationship.Trim, .Void = False, .PrintDateTime = Now}, CurrentUser.FullName).Selected = True
        End Using
        ' Marking the document changed makes sure the new copy is written by the next save.
        bDirty = True
        BirthCopyDisplayLabel.Text = _CountText(BirthCopiesListView)
    End Sub

    ''' <summary>Edit...: who the copy selected was issued to, and their relationship.</summary>
    Private Sub BirthCopyEditButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BirthCopyEditButton.Click
        ' Edit acts only on a single selected copy.
        If BirthCopiesListView.SelectedItems.Count <> 1 Then Exit Sub
        Dim item As ListViewItem = BirthCopiesListView.SelectedItems(0)
        Dim copy As SecurityPaperPrint = item.Tag
        Using printForm As New BirthPrintForm
            ' The dialog opens with the copy's current values.
            printForm.IssuedToTextBox.Text = copy.IssuedTo
            printForm.RelationshipTextBox.Text = copy.Relationship
            ' Cancelling leaves the copy unchanged and the document not marked changed.
            If printForm.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            copy.IssuedTo = printForm.IssuedTo.Trim
            copy.Relationship = printForm.Relationship.Trim
        End Using
        ' Only the list and the copy object change here. The stored row is updated when the
        ' document is saved.
        _ShowBirthCopy(item)
        bDirty = True
    End Sub

    ''' <summary>Void...: the copy selected is void, for the reason given.</summary>
    Private Sub BirthCopyVoidButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BirthCopyVoidButton.Click
        If BirthCopiesListView.SelectedItems.Count <> 1 Then Exit Sub
        Dim item As ListViewItem = BirthCopiesListView.SelectedItems(0)
        Dim copy As SecurityPaperPrint = item.Tag
        Using voidForm As New BirthPrintVoidForm
            If voidForm.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            ' A voided copy stays in the list and is saved with Void set. It is never deleted.
            copy.Void = True
            copy.VoidReason = voidForm.Reason.Trim
        End Using
        _ShowBirthCopy(item)
        ' Rerunning the handler disables Edit and Void now that the selected copy is void.
        BirthCopiesListView_SelectedIndexChanged(BirthCopiesListView, EventArgs.Empty)
        bDirty = True
    End Sub

#End Region

End Class
End Namespace
