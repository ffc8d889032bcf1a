Imports System.ComponentModel
Imports System.Data.OleDb
Imports BrateNo.EnumsAndStructs

Namespace BrateNo
Partial Public Class frmDocument
    Inherits BratenoFormTemplate

#Region "Start"

    ''' <summary>
    ''' The form starts as a new document of the user's department; OpenDoc turns it into a stored
    ''' one before it is shown.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        _loadSurveyNamesWorker = New BackgroundWorker
        ' InitTables must run before the form loads, because the Load handler calls NewDoc for a
        ' new form, and NewDoc clears the rows of dtImages.
        InitTables()
        ' colInstruments and colClasses start as empty collections, so code that reads them before
        ' a document is opened finds collections instead of Nothing.
        colInstruments = New Collection
        colClasses = New Collection
        ' The removed-id lists must exist before any delete button adds to them, and the _Save
        ' helpers read them when the document is saved.
        _ResetRemovedLists()
        ' LoadInstrumentList below filters by iDeptID, so the department must be set first.
        ' iOriginalDeptID keeps the department the form started with.
        iDeptID = CurrentUser.CurrentDeptID
        iOriginalDeptID = iDeptID
        ' bIsNewDoc stays True unless OpenDoc changes it. If it is still True when the form loads,
        ' the Load handler calls NewDoc to empty the form.
        bIsNewDoc = True
        LoadInstrumentList()
        _LoadCities()
    End Sub

    ''' <summary>The entries removed since the document was opened, deleted when it is saved: none.</summary>
    Private Sub _ResetRemovedLists()
        colImagesToDelete = New Collection
        _removedLegals = New List(Of Integer)
        _removedRelated = New List(Of Integer)
        _removedAssessors = New List(Of Integer)
        _removedParties = New List(Of Integer)
    End Sub

    ''' <summary>The active instruments of the document's department, by name, in cboInstrument.</summary>
    Public Sub LoadInstrumentList()
        Dim dt As New DataTable
        ' The instrument ids are Integer, as the form's instrument values are.
        dt.Columns.Add("InstrumentID", GetType(Integer))
        ' The department id is bound to the positional ? parameter, and SQL_TRUE is built into the
        ' text. Rows are ordered by name, so the combo lists instruments alphabetically.
        Using cmd As New OleDbCommand("SELECT Instruments.InstrumentID, Instruments.Name FROM Instruments INNER JOIN DeptInstruments ON " _
                                      & "DeptInstruments.InstrumentID = Instruments.InstrumentID WHERE DeptInstruments.DeptID = ? " _
                                      & "AND Instruments.Active = " & SQL_TRUE & " ORDER BY Instruments.Name", SharedConnection)
            cmd.Parameters.AddWithValue("@DeptID", iDeptID)
            Using rs As OleDbDataReader = cmd.ExecuteReader
                ' DataTable.Load matches the reader's InstrumentID to the column declared above by
                ' name, and it adds the Name column from the reader.
                dt.Load(rs)
            End Using
        End Using
        ' ValueMember makes SelectedValue return the InstrumentID, which SaveDoc converts with
        ' CInt.
        cboInstrument.DisplayMember = "Name"
        cboInstrument.ValueMember = "InstrumentID"
        cboInstrument.DataSource = dt
        ' No instrument is preselected, and _DocumentIsValid refuses a save while SelectedIndex is
        ' below zero.
        cboInstrument.SelectedIndex = -1
    End Sub

    Private Sub frmDocument_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Image types are loaded before NewDoc. A form already opened on a stored document has
        ' bIsNewDoc False here, so its contents are kept.
        LoadImageTypes()
        If bIsNewDoc Then NewDoc()
        ' The toolbar, bold tabs and focus are set only after the form holds its final document
        ' state.
        UpdateTools()
        _BoldTabsWithData()
        _SetStartFocus()
    End Sub

    ''' <summary>
    ''' Empties the form for a new document of the department: today's record date, the
    ''' department's auto number shown when it numbers documents itself, and the fields unlocked.
    ''' </summary>
    Public Sub NewDoc()
        ' The number shown before clearing is kept and passed to _CarryDirectIndexingFields near
        ' the end.
        Dim lastNumber As String = txtDocID.Text
        ' An lDocID of 0 means there is no stored row yet. On save, _SaveHeader inserts a
        ' Documents row and sets lDocID to its new identity.
        lDocID = 0
        DocNumber = ""
        bIsNewDoc = True
        bEditMode = False
        iReceiptID = 0
        _ResetRemovedLists()
        mReturnTo = Nothing
        lblReturnTo.Text = ""
        lvwFees.Items.Clear()
        lblTotalFees.Text = ""
        lblAmountPaid.Text = ""
        lblCustomer.Text = ""
        colInstruments = New Collection
        colClasses = New Collection
        DisplayClassList()
        txtBook.Text = ""
        txtPage.Text = ""
        VolCertTextBox.Text = ""
        txtPages.Text = ""
        txtNotes.Text = ""
        TextBoxInternalNotes.Text = ""
        txtConsideration.Text = ""
        MortgageAmountTextBox.Text = ""
        txtDescription.Text = ""
        ExpiratationDatePicker.Text = ""
        txtFileNumber.Text = ""
        txtReceivedFrom.Text = ""
        RecordDatePicker.Text = Now.ToShortDateString
        txtRecordTime.Text = Now.ToShortTimeString
        ReturnedDatePicker.Text = ""
        ValidatedDatePicker.Text = ""
        DocumentDatePicker.Text = ""
        ' The tables bound to the two party lists are emptied in place rather than replaced,
        ' because LoadParties refills whichever table is bound. A table must already be bound
        ' here.
        CType(pleGrantors.DataSource, DataTable).Rows.Clear()
        CType(pleGrantees.DataSource, DataTable).Rows.Clear()
        lvwLegals.Items.Clear()
        ClearLegal()
        lvwRelateTo.Items.Clear()
        lvwRelateFrom.Items.Clear()
        lvwAssessors.Items.Clear()
        lvwCollateral.Items.Clear()
        ' The viewer, thumbnails and page box let go of the document shown before.
        dtImages.Rows.Clear()
        ImageControl.imgMain.Images.Clear()
        tvThumbs.Items.Clear()
        iCurrentImage = 0
        iTotalImages = 0
        UpdateCurrentImage()
        ' SetAutoDocMode is told whether the document number will come from the department's
        ' sequence at save time.
        SetAutoDocMode(_NumbersItself())
        _CarryDirectIndexingFields(lastNumber)
        ' The birth or death tab still shown takes the new document's empty record; no instrument, no record.
        _ShowBirthDeath()
        cboInstrument.SelectedIndex = -1
        ' Mono's bound combo moves its list's position to the first row on -1 and so chooses the first
        ' instrument when another was chosen; the second -1 leaves it at none.
        cboInstrument.SelectedIndex = -1
        _birthDeath = Nothing
        ' bDirty is cleared only after every field above has been reset.
        bDirty = False
        ' A new document is editable at once, with no call to UnlockDoc needed.
        SetControlLockState(False)
        UpdateLegalCount()
        ShowRelatedToCount()
        ShowRelatedFromCount()
        ShowAssessorCount()
        UpdateTools()
    End Sub

    ''' <summary>
    ''' True when a new document takes the department's next number: the department numbers its
    ''' documents, or in direct indexing (BackIndexMode) numbers those too.
    ''' </summary>
    Private Function _NumbersItself() As Boolean
        ' Example: UseAutoDoc True with BackIndexMode False gives True. BackIndexMode True with
        ' UseAutoDocNumber False gives False, whatever UseAutoDoc returns.
        Return (UseAutoDoc() AndAlso Not BackIndexMode) OrElse (BackIndexMode AndAlso UseAutoDocNumber())
    End Function

#End Region

#Region "Check-out and check-in"

    ''' <summary>
    ''' Opens the stored document for editing: refused while another user or workstation holds it
    ''' checked out, otherwise it is checked out to this user until the checkout expires.
    ''' </summary>
    Public Sub UnlockDoc()
        ' A new document needs no checkout. Neither does one that is already unlocked, because
        ' mLocked False means this form already holds it checked out.
        If bIsNewDoc Or Not mLocked Then Exit Sub
        If Not CurrentUser.HasRights("doc_edit") Then
            InsRightsMessage()
            Exit Sub
        End If

        Dim documentService As New Services.DocumentService(SqlConnectionString)
        Dim held = documentService.IsDocumentCheckedOut(New BrateNo.Common.Criteria.DocumentCheckoutCriteria With {
            .DocumentId = CInt(lDocID), .IgnoreSelfCheckout = True, .UserId = CurrentUser.UserID,
            .ApplicationId = ApplicationId, .MachineName = GetMachineName()})
        If held.IsCheckedOut Then
            MessageBox.Show("This document is checked out by " & held.UserFullName & " on " & held.Workstation & ".",
                            "Document Checked Out", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' A checkout lasts the office's checkout time (wf_checkouttime, in hours; 2 when unset).
        Dim checkOutTime As String = AppOptions.GetOption("wf_checkouttime")
        ' Example: a wf_checkouttime of "8" makes the checkout expire eight hours from now. A
        ' blank or non-numeric value such as "abc" falls back to 2 hours.
        documentService.CheckoutDocument(New BrateNo.Common.Entities.DocumentCheckoutEntity With {
            .DocumentID = CInt(lDocID), .UserID = CurrentUser.UserID, .ExpiresOn = Now.AddHours(If(IsNumeric(checkOutTime), Val(checkOutTime), 2)),
            .CheckedIn = False, .ApplicationId = ApplicationId, .Workstation = GetMachineName()})

        ' bEditMode True tells SaveDoc to check the document back in once it has saved.
        bEditMode = True
        SetControlLockState(False)
        UpdateTools()
    End Sub

    Private Sub frmDocument_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Only a stored document that this form holds checked out (mLocked False) is checked in
        ' when the form closes.
        If Not bIsNewDoc AndAlso Not mLocked Then CheckInDoc(CInt(lDocID), -1)
        _CleanupBusinessNameMessageBox()
    End Sub

#End Region

#Region "Save"

    ''' <summary>
    ''' Checks the entry: an instrument, and a document number that no other document of the
    ''' department holds unless the department numbers documents itself.
    ''' </summary>
    Private Function _DocumentIsValid() As Boolean
        Dim warnList As New frmWarnList
        Dim valid As Boolean = True
        If cboInstrument.SelectedIndex < 0 Then
            warnList.AddWarning("Select an instrument.", True, -1)
            valid = False
        End If
        If txtDocID.Text.Trim = "" Then
            warnList.AddWarning("Enter a document number.", True, -1)
            valid = False
        ElseIf Not (bIsNewDoc And _NumbersItself()) AndAlso DocNumberTaken() Then
            warnList.AddWarning("Document number " & txtDocID.Text.Trim & " is already used in this department.", True, -1)
            valid = False
        End If
        ' Every failed check is collected first, and all of them are shown together in one dialog.
        If Not valid Then warnList.ShowDialog(Me)
        Return valid
    End Function

    ''' <summary>
    ''' Saves the document in one transaction: its header, primary instrument, parties with their
    ''' addresses, legals, related documents, assessor numbers, collateral, classes and extended
    ''' fields. A new document takes the department's next number. The document is then checked in,
    ''' read back and locked. Returns False when nothing was saved.
    ''' </summary>
    Public Function SaveDoc() As Boolean
        ' _isSaving stops a second save from starting while one is running, and the Finally below
        ' always clears it.
        If _isSaving Then Return False
        ' A legal still open in the editor is committed to the list first, so it is saved with the
        ' rest. If committing it fails, nothing is saved.
        If bLegalAddMode Or bLegalEditMode Then
            If Not _SaveCurrentLegal() Then Return False
        End If
        If Not _DocumentIsValid() Then Return False
        If Not bIsNewDoc AndAlso Not CanSaveDoc(CInt(lDocID)) Then
            MessageBox.Show("Document could not be saved because one or more images are in use.", "Save Document", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        _isSaving = True
        Try
            ' SelectedValue is the InstrumentID, set as ValueMember in LoadInstrumentList.
            Dim instrumentId As Integer = CInt(cboInstrument.SelectedValue)
            If bIsNewDoc And _NumbersItself() Then
                ' The next number is drawn only after every check above has passed.
                DocNumber = GetNextDocNumber(Nothing, Nothing, iDeptID, instrumentId, CInt(Val(txtPages.Text)), Nothing, True, 0)
            Else
                DocNumber = txtDocID.Text.Trim
            End If

            ' All database writes share one connection and one transaction. Any exception rolls
            ' them all back and is rethrown, so a failed write reaches the caller as an exception
            ' rather than as False.
            Using con As New OleDbConnection(DBConStr)
                con.Open()
                Dim txn As OleDbTransaction = con.BeginTransaction
                Try
                    _BirthDeathToDocument()
                    ' _SaveHeader must run first, because for a new document it inserts the
                    ' Documents row and sets lDocID. Every later step writes lDocID as the DocID.
                    _SaveHeader(con, txn, instrumentId)
                    _SaveBirthDeath(con, txn)
                    _SaveParties(con, txn, pleGrantors, 1)
                    _SaveParties(con, txn, pleGrantees, 2)
                    _SaveLegals(con, txn)
                    _SaveRelated(con, txn)
                    _SaveAssessors(con, txn)
                    _SaveCollateral(con, txn)
                    _SaveClasses(con, txn)
                    ' The extended fields are deleted and rewritten inside this same transaction.
                    SaveCustomFieldValues(con, txn)
                    ' A new document starts its instrument's workflow as created (direct indexing).
                    If bIsNewDoc Then WorkflowTaskComplete(CInt(lDocID), EnumsAndStructs.WorkflowTaskKeys.Created, con, txn)
                    txn.Commit()
                Catch
                    txn.Rollback()
                    Throw
                End Try
            End Using
            ' Image changes run after the commit and outside the transaction.
            _SaveImageChanges()
        Finally
            _isSaving = False
        End Try

        ' Only a document checked out through UnlockDoc is checked in. NewDoc leaves bEditMode
        ' False, so a new document skips this step.
        If bEditMode Then CheckInDoc(CInt(lDocID), -1)
        bEditMode = False
        ' Reopening reloads everything from the database. The form then shows the stored values
        ' and the ids the save created, such as new PartyID and LegalID values.
        OpenDoc(lDocID)
        Return True
    End Function

    Private Function _NewCommand(ByVal con As OleDbConnection, ByVal txn As OleDbTransaction, ByVal sql As String, ByVal ParamArray values() As Object) As OleDbCommand
        Dim cmd As New OleDbCommand(sql, con, txn)
        For i As Integer = 0 To values.Length - 1
            cmd.Parameters.AddWithValue("@p" & i, If(values(i), DBNull.Value))
        Next
        Return cmd
    End Function

    Private Function _DateOrNull(ByVal text As String) As Object
        ' Example: a blank box, or text such as "soon", returns DBNull, so the column is stored as
        ' NULL.
        If IsDate(text) Then Return CDate(text)
        Return DBNull.Value
    End Function

    ''' <summary>An amount as typed or shown ("150,000.00"); none when the box holds no amount.</summary>
    Private Function _AmountOrNull(ByVal text As String) As Object
        ' CDec accepts group separators, so "150,000.00" becomes 150000.00 where the current
        ' culture uses commas for thousands.
        If IsNumeric(text) Then Return CDec(text)
        Return DBNull.Value
    End Function

    Private Sub _Execute(ByVal con As OleDbConnection, ByVal txn As OleDbTransaction, ByVal sql As String, ByVal ParamArray values() As Object)
        ' When a caller passes one Object array, as _SaveHeader does, that array becomes the
        ' ParamArray itself rather than a single element.
        Using cmd As OleDbCommand = _NewCommand(con, txn, sql, values)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Private Function _InsertedId(ByVal con As OleDbConnection, ByVal txn As OleDbTransaction) As Integer
        ' @@IDENTITY returns the last identity created on this connection. It must therefore run
        ' on the same connection, directly after the INSERT whose id is wanted.
        Using cmd As New OleDbCommand("SELECT @@IDENTITY", con, txn)
            Return CInt(cmd.ExecuteScalar)
        End Using
    End Function

    Private Sub _SaveHeader(ByVal con As OleDbConnection, ByVal txn As OleDbTransaction, ByVal instrumentId As Integer)
        ' The record date and time are tried together first. If that text is not a date, for
        ' example because the time is malformed, the date alone is tried, and failing that the
        ' column is NULL.
        Dim recorded As Object = _DateOrNull(RecordDatePicker.Text & " " & txtRecordTime.Text)
        If recorded Is DBNull.Value Then recorded = _DateOrNull(RecordDatePicker.Text)
        ' The order of this array must match the ? placeholders in columns, one for one.
        ' DocNumberPadded adds zeros on the left up to 20 characters, so "1234" gets sixteen
        ' leading zeros and text order follows number order.
        Dim values() As Object = {DocNumber, iDeptID, _DateOrNull(DocumentDatePicker.Text), recorded, txtReceivedFrom.Text,
            mReturnTo.Name, mReturnTo.Address1, mReturnTo.Address2, mReturnTo.City, mReturnTo.State, mReturnTo.Zip,
            _DateOrNull(ReturnedDatePicker.Text), CInt(Val(txtPages.Text)), txtNotes.Text, TextBoxInternalNotes.Text,
            _AmountOrNull(txtConsideration.Text), _AmountOrNull(MortgageAmountTextBox.Text), txtFileNumber.Text, txtDescription.Text,
            _DateOrNull(ValidatedDatePicker.Text), _DateOrNull(ExpiratationDatePicker.Text), Now, CurrentUser.UserID, DocNumber.PadLeft(20, "0"c)}
        Const columns As String = "DocNumber = ?, DepartmentID = ?, DocumentDate = ?, RecordDateTime = ?, ReceivedFrom = ?, ReturnTo = ?, " _
            & "ReturnAdd1 = ?, ReturnAdd2 = ?, ReturnCity = ?, ReturnState = ?, ReturnZip = ?, DateReturned = ?, Pages = ?, Notes = ?, " _
            & "InternalNotes = ?, Consideration = ?, MortgageAmount = ?, FileNumber = ?, UCCDesc = ?, ValidatedDate = ?, ExpirationDate = ?, " _
            & "LastModDateTime = ?, LastModID = ?, DocNumberPadded = ?"

        ' A new document first gets a bare row holding its creation fields, then its primary
        ' DocInstruments row. The shared UPDATE below then fills in the rest, so new and stored
        ' documents take the same path.
        If bIsNewDoc Then
            _Execute(con, txn, "INSERT INTO Documents (CreateDateTime, CreatorID, eRecorded) VALUES (?, ?, " & SQL_FALSE & ")", Now, CurrentUser.UserID)
            lDocID = _InsertedId(con, txn)
            _Execute(con, txn, "INSERT INTO DocInstruments (DocID, InstrumentID, IsPrimary) VALUES (?, ?, " & SQL_TRUE & ")", CInt(lDocID), instrumentId)
        End If
        _Execute(con, txn, "UPDATE Documents SET " & columns & " WHERE DocID = " & CInt(lDocID), values)
        ' Book, Page and VolCert are kept on the primary DocInstruments row, not on Documents, and
        ' only that row is updated.
        _Execute(con, txn, "UPDATE DocInstruments SET InstrumentID = ?, Book = ?, Page = ?, VolCert = ? WHERE DocID = ? AND IsPrimary = " & SQL_TRUE,
                 instrumentId, txtBook.Text, txtPage.Text, VolCertTextBox.Text, CInt(lDocID))
    End Sub

    ''' <summary>
    ''' The list's parties in their order: stored ones updated, new ones added, with their address;
    ''' those taken out of the list are deleted.
    ''' </summary>
    Private Sub _SaveParties(ByVal con As OleDbConnection, ByVal txn As OleDbTransaction, ByVal ple As PartyListEdit, ByVal partyType As Integer)
        ' Each removed party's address rows are deleted before the party row itself.
        For Each partyId As Integer In _removedParties
            _Execute(con, txn, "DELETE FROM PartyAddresses WHERE PartyID = ?", partyId)
            _Execute(con, txn, "DELETE FROM Parties WHERE PartyID = ? AND DocID = ?", partyId, CInt(lDocID))
        Next
        Dim sort As Integer = 0
        For Each row As DataRow In ple.DataSource.Rows
            ' Deleted rows and rows with a blank name are skipped and take no sort number, so sort
            ' orders stay consecutive. Example: names A, blank, B are saved with SortOrder 1 and
            ' 2.
            If row.RowState = DataRowState.Deleted OrElse (row("PartyName") & "").Trim = "" Then Continue For
            sort += 1
            ' Val of an empty PartyID gives 0, which marks a row typed in the form as a new party
            ' to insert.
            Dim partyId As Integer = CInt(Val(row("PartyID") & ""))
            If partyId > 0 Then
                _Execute(con, txn, "UPDATE Parties SET PartyName = ?, SortOrder = ? WHERE PartyID = ?", (row("PartyName") & "").Trim, sort, partyId)
                ' A stored party's address rows are deleted here and reinserted below rather than
                ' updated.
                _Execute(con, txn, "DELETE FROM PartyAddresses WHERE PartyID = ?", partyId)
            Else
                _Execute(con, txn, "INSERT INTO Parties (DocID, PartyName, PartyType, SortOrder) VALUES (?, ?, ?, ?)", CInt(lDocID), (row("PartyName") & "").Trim, partyType, sort)
                ' The new PartyID is needed as the key of the party's address row.
                partyId = _InsertedId(con, txn)
            End If
            ' An address row is written only when at least one of its five parts has text. A party
            ' with none keeps no address row.
            If (row("Address1") & row("Address2") & row("City") & row("State") & row("Zip") & "") <> "" Then
                _Execute(con, txn, "INSERT INTO PartyAddresses (PartyID, Address1, Address2, City, State, Zip) VALUES (?, ?, ?, ?, ?, ?)",
                         partyId, row("Address1") & "", row("Address2") & "", row("City") & "", row("State") & "", row("Zip") & "")
            End If
        Next
    End Sub

    Private Sub _SaveLegals(ByVal con As OleDbConnection, ByVal txn As OleDbTransaction)
        For Each legalId As Integer In _removedLegals
            _Execute(con, txn, "DELETE FROM Legals WHERE LegalID = ?", legalId)
        Next
        Dim sort As Integer = 0
        ' Legals are saved in the list's current order, so a row moved with _MoveLegal gets a new
        ' Sort.
        For Each item As ListViewItem In lvwLegals.Items
            Dim li As LegalInfo = item.Tag
            sort += 1
            ' This array order matches the placeholders of both the UPDATE and the INSERT below;
            ' DocID is built into the INSERT text after them. Val turns an Abstract of "12A" into
            ' 12 and blank text into 0.
            Dim values() As Object = {li.CityID, li.SubdivisionID, li.Block & "", li.Lot & "", li.Twp & "", li.Rge & "", li.Sec & "",
                li.Legal & "", li.LegalCompare, li.Notes & "", li.Custom1 & "", li.Custom2 & "", li.Custom3 & "", li.Page, sort,
                CInt(Val(li.Abstract & "")), li.Survey & ""}
            If li.LegalID > 0 Then
                _Execute(con, txn, "UPDATE Legals SET CityID = ?, SubdivisionID = ?, Block = ?, Lot = ?, Twp = ?, Rge = ?, Sec = ?, Legal = ?, " _
                         & "LegalCompare = ?, Notes = ?, Custom1 = ?, Custom2 = ?, Custom3 = ?, Page = ?, Sort = ?, AbstractNumber = ?, SurveyName = ? " _
                         & "WHERE LegalID = " & li.LegalID, values)
            Else
                _Execute(con, txn, "INSERT INTO Legals (CityID, SubdivisionID, Block, Lot, Twp, Rge, Sec, Legal, LegalCompare, Notes, Custom1, Custom2, " _
                         & "Custom3, Page, Sort, AbstractNumber, SurveyName, DocID) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, " & CInt(lDocID) & ")", values)
            End If
        Next
    End Sub

    ''' <summary>
    ''' The related documents in their order; a relation to a stored document keeps its id, one to
    ''' a document not in the system its number, book, page and volume.
    ''' </summary>
    Private Sub _SaveRelated(ByVal con As OleDbConnection, ByVal txn As OleDbTransaction)
        For Each primaryId As Integer In _removedRelated
            _Execute(con, txn, "DELETE FROM RelatedDocs WHERE PrimaryID = ?", primaryId)
        Next
        ' Only the Relate-To list is saved here. Each entry's sort comes from its own Sort value,
        ' not from its position in the list.
        For Each item As ListViewItem In lvwRelateTo.Items
            Dim ri As RelatedDocInfo = item.Tag
            Dim values() As Object = {CInt(ri.DocID), ri.DocNumber & "", ri.Book & "", ri.Page & "", ri.VolCert & "",
                ri.PartialRelease, ri.FullRelease, ri.Released, CInt(ri.Sort)}
            ' A PrimaryID above zero marks a stored relation row, which is updated. Any other
            ' entry is inserted as a new row for this document.
            If ri.PrimaryID > 0 Then
                _Execute(con, txn, "UPDATE RelatedDocs SET RelatedDocID = ?, RelatedDocNumber = ?, RelatedBook = ?, RelatedPage = ?, RelatedVolCert = ?, " _
                         & "PartialRelease = ?, FullRelease = ?, Released = ?, SortOrder = ? WHERE PrimaryID = " & ri.PrimaryID, values)
            Else
                _Execute(con, txn, "INSERT INTO RelatedDocs (RelatedDocID, RelatedDocNumber, RelatedBook, RelatedPage, RelatedVolCert, PartialRelease, " _
                         & "FullRelease, Released, SortOrder, DocID) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, " & CInt(lDocID) & ")", values)
            End If
        Next
    End Sub

    Private Sub _SaveAssessors(ByVal con As OleDbConnection, ByVal txn As OleDbTransaction)
        For Each assessorId As Integer In _removedAssessors
            _Execute(con, txn, "DELETE FROM AssessorNumbers WHERE AssessorID = ?", assessorId)
        Next
        Dim sort As Integer = 0
        For Each item As ListViewItem In lvwAssessors.Items
            sort += 1
            ' The Tag holds the stored AssessorID, or 0 for a number added by
            ' btnAddAssessor_Click, and this decides between update and insert.
            Dim assessorId As Integer = CInt(Val(item.Tag & ""))
            If assessorId > 0 Then
                _Execute(con, txn, "UPDATE AssessorNumbers SET AssessorNumber = ?, Sort = ? WHERE AssessorID = ?", item.Text, sort, assessorId)
            Else
                _Execute(con, txn, "INSERT INTO AssessorNumbers (DocID, AssessorNumber, Sort) VALUES (?, ?, ?)", CInt(lDocID), item.Text, sort)
            End If
        Next
    End Sub

    Private Sub _SaveCollateral(ByVal con As OleDbConnection, ByVal txn As OleDbTransaction)
        ' The form keeps no ids for collateral rows, so all of the document's rows are deleted and
        ' the list is rewritten. Year comes from the item text, and Make, VIN and Notes from the
        ' next three subitems.
        _Execute(con, txn, "DELETE FROM Collateral WHERE DocID = ?", CInt(lDocID))
        For Each item As ListViewItem In lvwCollateral.Items
            _Execute(con, txn, "INSERT INTO Collateral (DocID, Year, Make, VIN, Notes) VALUES (?, ?, ?, ?, ?)", CInt(lDocID),
                     item.Text, item.SubItems(1).Text, item.SubItems(2).Text, item.SubItems(3).Text)
        Next
    End Sub

    Private Sub _SaveClasses(ByVal con As OleDbConnection, ByVal txn As OleDbTransaction)
        ' Classes are rewritten the same way, from colClasses as it stands.
        _Execute(con, txn, "DELETE FROM DocClasses WHERE DocID = ?", CInt(lDocID))
        For Each ci As ClassInfo In colClasses
            _Execute(con, txn, "INSERT INTO DocClasses (DocID, ClassID) VALUES (?, ?)", CInt(lDocID), ci.ClassID)
        Next
    End Sub

#End Region

#Region "Delete"

    ''' <summary>
    ''' Deletes the stored document with everything indexed on it, after the user confirms, and
    ''' closes the form.
    ''' </summary>
    Public Sub DeleteDoc()
        ' A document that was never saved has nothing stored to delete.
        If bIsNewDoc Then Exit Sub
        If MessageBox.Show("Delete document " & DocNumber & "?", "Delete Document", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then Exit Sub

        Using con As New OleDbConnection(DBConStr)
            con.Open()
            Dim txn As OleDbTransaction = con.BeginTransaction
            Try
                ' PartyAddresses rows are found through their parties because that table is keyed
                ' by PartyID, not DocID. They must go before the Parties rows.
                _Execute(con, txn, "DELETE FROM PartyAddresses WHERE PartyID IN (SELECT PartyID FROM Parties WHERE DocID = ?)", CInt(lDocID))
                ' A birth record's printed copies stay on record, voided.
                _Execute(con, txn, "UPDATE SecurityPaperPrints SET Void = 1, VoidReason = 'Document Deleted From System' WHERE TypeID = 1 AND ItemID IN (SELECT BirthDeathID FROM BirthAndDeath WHERE DocID = ?)", CInt(lDocID))
                ' Documents is last in this list, after every table that refers to it.
                For Each table As String In {"BirthAndDeath", "Parties", "Legals", "RelatedDocs", "AssessorNumbers", "Collateral", "DocClasses", "CustomFieldValues", "Images", "DocInstruments", "DocumentCheckout", "Documents"}
                    _Execute(con, txn, "DELETE FROM " & table & " WHERE DocID = ?", CInt(lDocID))
                Next
                ' Other documents that pointed to this one keep their relation rows, with
                ' RelatedDocID set to 0.
                _Execute(con, txn, "UPDATE RelatedDocs SET RelatedDocID = 0 WHERE RelatedDocID = ?", CInt(lDocID))
                txn.Commit()
            Catch
                txn.Rollback()
                Throw
            End Try
        End Using

        ' With bIsNewDoc and mLocked both True, FormClosing skips the check-in, since the checkout
        ' row was deleted along with the document.
        bIsNewDoc = True
        mLocked = True
        Me.Close()
    End Sub

#End Region

#Region "Toolbar and buttons"

    Private Sub tbbSave_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbSave.ItemClick
        SaveDoc()
    End Sub

    Private Sub tbbSaveAndNew_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbSaveAndNew.ItemClick
        ' The form is emptied for a new document only after a save that returned True.
        If SaveDoc() Then NewDoc()
    End Sub

    Private Sub tbbSaveAndNext_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbSaveAndNext.ItemClick
        If SaveDoc() Then _Navigate(DocNavigationDirection.Next)
    End Sub

    Private Sub tbbNav_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbNavFirst.ItemClick, tbbNavPrev.ItemClick, tbbNavNext.ItemClick, tbbNavLast.ItemClick
        ' One handler serves all four buttons, and any sender other than First, Previous or Next
        ' goes to Last.
        If sender Is tbbNavFirst Then
            _Navigate(DocNavigationDirection.First)
        ElseIf sender Is tbbNavPrev Then
            _Navigate(DocNavigationDirection.Previous)
        ElseIf sender Is tbbNavNext Then
            _Navigate(DocNavigationDirection.Next)
        Else
            _Navigate(DocNavigationDirection.Last)
        End If
    End Sub

    ''' <summary>
    ''' Shows the department's first, previous, next or last document in the order the navigation
    ''' box names (record date, document number, book and page), or of the results of the search
    ''' window that opened it; a document being edited is checked in first.
    ''' </summary>
    Private Sub _Navigate(ByVal direction As DocNavigationDirection)
        If bIsNewDoc Then Exit Sub
        Dim sort As DocNavigationSort
        ' Example: "By Book/Page" uses BookPage order. Any other text, including an empty box,
        ' falls back to record-date order.
        Select Case cboNavType.EditValue & ""
            Case "By Doc #" : sort = DocNavigationSort.DocNumber
            Case "By Book/Page" : sort = DocNavigationSort.BookPage
            Case "Search Results" : sort = DocNavigationSort.SearchGrid
            Case Else : sort = DocNavigationSort.RecordDate
        End Select
        ' OpeningOwner is used only when it is a search window.
        Dim search As frmDocSearch = TryCast(OpeningOwner, frmDocSearch)
        Dim docId As Integer
        ' With "Search Results" chosen but no search window as owner, docId stays 0 and the check
        ' below exits.
        If sort <> DocNavigationSort.SearchGrid Then
            docId = New DocNavigator().GetDocID(CInt(lDocID), direction, sort)
        ElseIf search IsNot Nothing Then
            docId = New DocNavigator().GetDocID(CInt(lDocID), direction, search.DocumentSearch1.Results.Select(Function(r) r.DocID).ToList())
        End If
        ' A result of 0 or less means there is no document in that direction, and the same id
        ' means the form is already at the end.
        If docId <= 0 OrElse docId = lDocID Then Exit Sub
        ' A checkout this form holds is released before the next document opens.
        If Not mLocked Then CheckInDoc(CInt(lDocID), -1)
        bEditMode = False
        OpenDoc(docId)
    End Sub

    Private Sub tbbCancel_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbCancel.ItemClick
        CancelDoc()
    End Sub

    Private Sub tbbUnlock_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbUnlock.ItemClick
        UnlockDoc()
    End Sub

    Private Sub tbbDeleteDoc_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbDeleteDoc.ItemClick
        DeleteDoc()
    End Sub

    Private Sub tbbLabels_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbLabels.ItemClick, blLabels.ItemClick
        Dim messageShown As Boolean = False
        PrintDocLabels(CInt(lDocID), messageShown)
    End Sub

    Private Sub btnLegalNew_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnLegalNew.Click, LegalAddNewMenuItem.Click
        ' Add mode makes lvwLegals_SelectedIndexChanged ignore the clearing below, and it makes
        ' SaveDoc commit the legal before saving.
        bLegalAddMode = True
        lvwLegals.SelectedItems.Clear()
        ClearLegal()
        UpdateLegalEditStatus()
        cboCity.Focus()
    End Sub

    Private Sub btnLegalAdd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnLegalAdd.Click
        If _SaveCurrentLegal() Then
            UpdateLegalEditStatus()
            UpdateLegalCount()
        End If
    End Sub

    Private Sub btnLegalCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnLegalCancel.Click
        CancelCurrentLegal()
    End Sub

    Private Sub btnLegalEdit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnLegalEdit.Click, LegalEditMenuItem.Click
        ' Editing needs exactly one selected legal, because only one can be shown in the editor.
        If lvwLegals.SelectedItems.Count <> 1 Then Exit Sub
        bLegalEditMode = True
        DisplaySelectedLegal(False)
        UpdateLegalEditStatus()
    End Sub

    Private Sub btnLegalDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnLegalDelete.Click, LegalDeleteMenuItem.Click
        ' While this flag is set, the SelectedIndexChanged handler does not redisplay legals as
        ' items are removed.
        _deletingLegals = True
        For Each item As ListViewItem In lvwLegals.SelectedItems
            Dim li As LegalInfo = item.Tag
            ' Only stored legals (LegalID above zero) are queued for deletion at save. Unsaved
            ' ones simply leave the list.
            If li.LegalID > 0 Then _removedLegals.Add(li.LegalID)
            lvwLegals.Items.Remove(item)
        Next
        _deletingLegals = False
        bDirty = True
        DisplaySelectedLegal(True)
        UpdateLegalEditStatus()
    End Sub

    Private Sub lvwLegals_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lvwLegals.SelectedIndexChanged
        ' While a legal is being added or edited, changing the selection does not replace the
        ' editor's contents.
        If _deletingLegals Or bLegalAddMode Or bLegalEditMode Then Exit Sub
        DisplaySelectedLegal(True)
        UpdateLegalEditStatus()
    End Sub

    Private Sub btnLegalMoveUp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnLegalMoveUp.Click
        _MoveLegal(-1)
    End Sub

    Private Sub btnLegalMoveDown_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnLegalMoveDown.Click
        _MoveLegal(1)
    End Sub

    ''' <summary>Moves the selected legal one row up or down; the rows are saved in list order.</summary>
    Private Sub _MoveLegal(ByVal offset As Integer)
        If lvwLegals.SelectedItems.Count <> 1 Then Exit Sub
        Dim item As ListViewItem = lvwLegals.SelectedItems(0)
        Dim newIndex As Integer = item.Index + offset
        ' Example: the first row moved with offset -1 gives -1, and the last row moved with +1
        ' gives Count, so both cases stop here.
        If newIndex < 0 Or newIndex >= lvwLegals.Items.Count Then Exit Sub
        ' The sorter is removed so the list cannot re-sort itself and undo the manual order.
        lvwLegals.ListViewItemSorter = Nothing
        lvwLegals.Items.RemoveAt(item.Index)
        lvwLegals.Items.Insert(newIndex, item)
        item.Selected = True
        bDirty = True
    End Sub

    Private Sub btnRelatedEdit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRelatedEdit.Click
        EditSelectedRelated()
    End Sub

    Private Sub btnRelatedDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRelatedDelete.Click, miRelatedDelete.Click
        For Each item As ListViewItem In lvwRelateTo.SelectedItems
            Dim ri As RelatedDocInfo = item.Tag
            ' Only relation rows already stored (PrimaryID above zero) are queued for deletion at
            ' save.
            If ri.PrimaryID > 0 Then _removedRelated.Add(ri.PrimaryID)
            lvwRelateTo.Items.Remove(item)
        Next
        bDirty = True
        ShowRelatedToCount()
        UpdateRelatedEditStatus()
        _BoldTabsWithData()
    End Sub

    Private Sub lvwRelateTo_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lvwRelateTo.SelectedIndexChanged
        ShowRelatedToCount()
        UpdateRelatedEditStatus()
    End Sub

    ''' <summary>The assessor number typed is added to the list, once (or replaces the one being edited).</summary>
    Private Sub btnAddAssessor_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAddAssessor.Click
        ' Appending "" turns a Nothing text into an empty string before Trim is called.
        Dim number As String = (txtAssessorFrom.Text & "").Trim
        If number = "" Then Exit Sub
        For Each item As ListViewItem In lvwAssessors.Items
            ' A number already in the list is ignored, even when it equals the item being edited.
            If item.Text = number Then Exit Sub
        Next
        If bEditingAssessorNumber Then
            ' Editing replaces the selected item's text but keeps its Tag id, so the save updates
            ' the stored row. The Edit button's handler is then run again.
            lvwAssessors.SelectedItems(0).Text = number
            btnEditAssessor_Click(btnEditAssessor, EventArgs.Empty)
        Else
            ' A Tag of 0 marks a number not yet stored, which _SaveAssessors inserts.
            lvwAssessors.Items.Add(New ListViewItem(number) With {.Tag = 0})
        End If
        txtAssessorFrom.Text = ""
        bDirty = True
        ShowAssessorCount()
        _BoldTabsWithData()
    End Sub

    ''' <summary>The return-to's Edit... (fees and death tabs): its name and address, edited in frmReturnTo, shown on both tabs.</summary>
    Private Sub btnEditReturnTo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnEditReturnTo.Click, DeathReturnEditButton.Click
        Using returnToForm As New frmReturnTo(mReturnTo)
            ' If the dialog is cancelled, mReturnTo and both labels stay unchanged.
            If returnToForm.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            mReturnTo = returnToForm.ReturnTo
        End Using
        lblReturnTo.Text = modMain.FormatAddress(mReturnTo)
        ' The death tab's label repeats the formatted address shown on the fees tab.
        DeathReturnToLabel.Text = lblReturnTo.Text
        bDirty = True
    End Sub

#End Region

End Class
End Namespace
