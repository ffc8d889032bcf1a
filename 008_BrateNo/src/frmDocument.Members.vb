Imports System.IO
Imports System.Data.OleDb
Imports BrateNo.EnumsAndStructs

Namespace BrateNo
Partial Public Class frmDocument
    Inherits BratenoFormTemplate

#Region "State"

    ''' <summary>
    ''' True while the document's fields are open for editing (SetControlLockState(False)).
    ''' </summary>
    Private ReadOnly Property IsUnlocked() As Boolean
        Get
            Return Not mLocked
        End Get
    End Property

    ''' <summary>
    ''' The header of each section tab that holds entries is shown in bold.
    ''' </summary>
    Private Sub _BoldTabsWithData()
        _BoldTab(tabLegal, lvwLegals.Items.Count > 0)
        _BoldTab(tabRelating, lvwRelateTo.Items.Count > 0 Or lvwRelateFrom.Items.Count > 0)
        _BoldTab(tabAssessors, lvwAssessors.Items.Count > 0)
        _BoldTab(tabCollateral, lvwCollateral.Items.Count > 0)
        _BoldTab(tabFees, lvwFees.Items.Count > 0)
    End Sub

    Private Sub _BoldTab(ByVal page As DevExpress.XtraTab.XtraTabPage, ByVal hasData As Boolean)
        page.Appearance.Header.Font = New Font(tabSections.Font, If(hasData, FontStyle.Bold, FontStyle.Regular))
    End Sub

    ''' <summary>
    ''' Enables the toolbar for the document's state: saving and cancelling while unlocked,
    ''' unlocking, printing and deleting for a stored document that is locked.
    ''' </summary>
    Private Sub UpdateTools()
        tbbSave.Enabled = IsUnlocked
        tbbSaveAndNew.Enabled = IsUnlocked
        tbbSaveAndNext.Enabled = IsUnlocked
        tbbCancel.Enabled = IsUnlocked
        tbbUnlock.Enabled = mLocked And Not bIsNewDoc
        tbbPrint.Enabled = Not bIsNewDoc
        tbbLabels.Enabled = Not bIsNewDoc
        tbbEmail.Enabled = Not bIsNewDoc
        tbbDeleteDoc.Enabled = Not bIsNewDoc And mLocked And CurrentUser.HasRights("doc_edit")
        tbbScan.Enabled = IsUnlocked
        tbbScanMenu.Enabled = IsUnlocked
        _UpdateDocumentMenu()
    End Sub

    ''' <summary>
    ''' Applies the department's field options (FieldOptions of the form "frmDocument"): a field
    ''' with TabStop off is skipped by the tab key, and the fields take the tab order stored.
    ''' </summary>
    Private Sub _SetFieldOptions()
        Dim cmd As New OleDbCommand
        Dim rs As OleDbDataReader
        cmd.Connection = SharedConnection
        cmd.CommandText = "SELECT FieldOptions.FieldName, FieldOptions.TabStop, FieldOptions.SortOrder FROM FieldOptions " _
            & "INNER JOIN FormOptions ON FormOptions.FormID = FieldOptions.FormID WHERE FormOptions.FormName = ?"
        cmd.Parameters.AddWithValue("@FormName", Me.Name)
        rs = cmd.ExecuteReader
        Do While rs.Read
            Dim found() As Control = Me.Controls.Find(rs("FieldName") & "", True)
            If found.Length > 0 Then
                found(0).TabStop = (rs("TabStop") & "" = SQL_TRUE Or rs("TabStop") & "" = "True")
                found(0).TabIndex = Val(rs("SortOrder") & "")
            End If
        Loop
        rs.Close()
        cmd.Dispose()
    End Sub

    ''' <summary>
    ''' A new document starts in the document number, a stored one in the instrument.
    ''' </summary>
    Private Sub _SetStartFocus()
        If bIsNewDoc And txtDocID.Enabled Then
            txtDocID.Focus()
        ElseIf cboInstrument.Enabled Then
            cboInstrument.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The list view last clicked is the control the image's selected text goes to.
    ''' </summary>
    Private Sub SetListViewSelection(ByVal sender As Object)
        _LastSelectedControl = CType(sender, Control)
    End Sub

    ''' <summary>
    ''' Remembers which list and item was chosen, and shows the page where the auto-indexer found
    ''' that item.
    ''' </summary>
    Private Sub AutoIndex_Selected(ByVal viewName As String, ByVal itemTag As Object)
        handledView = viewName
        handledItem = Val(itemTag & "")
        If _autoIndexing Is Nothing Then Exit Sub
        For Each aio As AutoIndexObject In _autoIndexing
            If aio.ControlName = viewName AndAlso aio.AutoIndexFieldEntry IsNot Nothing AndAlso aio.AutoIndexFieldEntry.ItemID.GetValueOrDefault() = handledItem Then
                Dim location As AutoIndexEntryLocation = aio.AutoIndexFieldEntry.AutoIndexEntryLocations.FirstOrDefault()
                If location IsNot Nothing AndAlso location.FoundPage.GetValueOrDefault() > 0 AndAlso location.FoundPage <= iTotalImages Then
                    iCurrentImage = location.FoundPage
                    LoadImage(iCurrentImage, True, True, False)
                    UpdateCurrentImage()
                End If
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' In the validation queue, the party list shows the required colour until every row has
    ''' been confirmed (RekeyValid "1").
    ''' </summary>
    Private Sub ApplyGridStyle(ByVal ple As PartyListEdit)
        Dim allValid As Boolean = True
        For i As Integer = 0 To ple.GridView1.RowCount - 1
            If ple.GridView1.GetRowCellValue(i, ple.gcRekeyValid) & "" <> "1" Then allValid = False
        Next
        If allValid Then ple.BackColor = SystemColors.Window
    End Sub

#End Region

#Region "Images"

    ''' <summary>
    ''' Shows page <paramref name="page"/> (1-based) of dtImages in the viewer, with its
    ''' annotations when asked; <paramref name="showPage"/> makes it the current page.
    ''' </summary>
    Private Sub LoadImage(ByVal page As Integer, ByVal keepZoom As Boolean, ByVal loadAnnotations As Boolean, ByVal showPage As Boolean)
        If page < 1 Or page > dtImages.Rows.Count Then Exit Sub
        Dim dr As DataRow = dtImages.Rows(page - 1)
        Dim sFilename As String = Path.Combine(dr!Path & "", dr!Filename & "")
        If Not File.Exists(sFilename) Then Exit Sub
        ImageControl.imgMain.Open(sFilename, 0, loadAnnotations)
        _ShowAnnotationLayers()
        If Not keepZoom Then ImageControl.ZoomImage()
        If showPage Then iCurrentImage = page
    End Sub

    ''' <summary>Shows "page of pages" in the viewer's page box.</summary>
    Private Sub UpdateCurrentImage()
        If iTotalImages > 0 Then
            ImageControl.tstCurrentImage.Text = iCurrentImage & " of " & iTotalImages
        Else
            ImageControl.tstCurrentImage.Text = ""
        End If
    End Sub

    ''' <summary>One thumbnail for each page of dtImages.</summary>
    Private Sub LoadThumbs()
        tvThumbs.Items.Clear()
        For Each dr As DataRow In dtImages.Rows
            Dim sFilename As String = Path.Combine(dr!Path & "", dr!Filename & "")
            If File.Exists(sFilename) Then tvThumbs.Items.Add(sFilename, 0, dr!Page & "")
        Next
        bThumbsLoaded = True
    End Sub

    ''' <summary>
    ''' Deletes the image files written for pages scanned, inserted or turned since the document was
    ''' opened (dtImages rows marked New, or holding their stored file in OldFilename) that were never saved.
    ''' </summary>
    Private Sub DeleteTempImages()
        For Each dr As DataRow In dtImages.Rows
            If (dr!New IsNot DBNull.Value AndAlso CBool(dr!New)) OrElse dr!OldFilename & "" <> "" Then
                Dim sFilename As String = Path.Combine(dr!Path & "", dr!Filename & "")
                Try
                    If File.Exists(sFilename) Then File.Delete(sFilename)
                Catch ex As IOException
                End Try
            End If
        Next
    End Sub

    Private Sub HideDetachedViewer()
        If _viewerForm IsNot Nothing AndAlso Not _viewerForm.IsDisposed Then _viewerForm.Hide()
    End Sub

#End Region

#Region "Classes"

    ''' <summary>The document's classes (colClasses), one after another in txtClasses.</summary>
    Private Sub DisplayClassList()
        Dim names As New List(Of String)
        If colClasses IsNot Nothing Then
            For Each ci As ClassInfo In colClasses
                names.Add(ci.ClassName)
            Next
        End If
        txtClasses.Text = String.Join(", ", names)
    End Sub

#End Region

#Region "Related"

    Private Function _CountText(ByVal lvw As ListView) As String
        Dim SelCount As Integer = lvw.SelectedItems.Count
        Dim ListCount As Integer = lvw.Items.Count
        If SelCount = 0 Then
            Return CStr(ListCount) & " entries"
        ElseIf SelCount = 1 Then
            Return CStr(lvw.SelectedItems(0).Index + 1) & "/" & CStr(ListCount)
        Else
            Return CStr(SelCount) & " selected" & " (" & CStr(ListCount) & " total)"
        End If
    End Function

    Private Sub ShowRelatedToCount()
        lblRelatedToCount.Text = _CountText(lvwRelateTo)
    End Sub

    Private Sub ShowRelatedFromCount()
        lblRelatedFromCount.Text = _CountText(lvwRelateFrom)
    End Sub

    ''' <summary>
    ''' The related buttons follow edit mode: adding needs the document unlocked, editing and
    ''' moving need one selected relation, deleting at least one.
    ''' </summary>
    Private Sub UpdateRelatedEditStatus()
        Dim selCount As Integer = lvwRelateTo.SelectedItems.Count
        btnRelatedNew.Enabled = IsUnlocked
        btnRelatedEdit.Enabled = IsUnlocked And selCount = 1
        btnRelatedDelete.Enabled = IsUnlocked And selCount > 0
        btnRelatedMoveUp.Enabled = IsUnlocked And selCount = 1
        btnRelatedMoveDown.Enabled = IsUnlocked And selCount = 1
    End Sub

    ''' <summary>
    ''' Swaps the selected relation with its neighbour, and their sort numbers with them.
    ''' </summary>
    Private Sub MoveRelated(ByVal direction As MoveDirection)
        If lvwRelateTo.SelectedItems.Count <> 1 Or Not IsUnlocked Then Exit Sub
        Dim item As ListViewItem = lvwRelateTo.SelectedItems(0)
        Dim index As Integer = item.Index
        Dim newIndex As Integer = If(direction = MoveDirection.MoveUp, index - 1, index + 1)
        If newIndex < 0 Or newIndex >= lvwRelateTo.Items.Count Then Exit Sub

        Dim other As ListViewItem = lvwRelateTo.Items(newIndex)
        Dim riItem As RelatedDocInfo = item.Tag
        Dim riOther As RelatedDocInfo = other.Tag
        Dim sort As Long = riItem.Sort
        riItem.Sort = riOther.Sort
        riOther.Sort = sort
        item.Tag = riItem
        other.Tag = riOther
        item.SubItems(5).Text = riItem.Sort
        other.SubItems(5).Text = riOther.Sort

        lvwRelateTo.BeginUpdate()
        lvwRelateTo.Items.RemoveAt(index)
        lvwRelateTo.Items.Insert(newIndex, item)
        lvwRelateTo.EndUpdate()
        item.Selected = True
        item.EnsureVisible()
        bDirty = True
    End Sub

    ''' <summary>
    ''' True when the relation names a document already in the related list: the same document,
    ''' or the same number, book, page and volume.
    ''' </summary>
    Private Function IsDuplicateRelated(ByVal ri As RelatedDocInfo) As Boolean
        For Each item As ListViewItem In lvwRelateTo.Items
            Dim existing As RelatedDocInfo = item.Tag
            If ri.DocID > 0 And existing.DocID = ri.DocID Then Return True
            If (existing.DocNumber & "") = (ri.DocNumber & "") And (existing.Book & "") = (ri.Book & "") _
                And (existing.Page & "") = (ri.Page & "") And (existing.VolCert & "") = (ri.VolCert & "") Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Asks whether this document releases the related one. Only a user with the release right
    ''' is asked; with <paramref name="ask"/> False the answer is yes without a question.
    ''' </summary>
    Private Function PromptToRelease(ByVal ri As RelatedDocInfo, ByVal ask As Boolean) As Boolean
        If Not bCanRelease Then Return False
        If Not ask Then Return True
        Return MessageBox.Show("Does this document release document " & ri.DocNumber & "?", "Release",
                               MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes
    End Function

    ''' <summary>
    ''' Keeps the related documents with a stored document behind them for the document
    ''' navigation (_cachedDocs).
    ''' </summary>
    Private Sub _CacheDocs()
        _cachedDocs = New List(Of DocInfo)
        For Each item As ListViewItem In lvwRelateTo.Items
            Dim ri As RelatedDocInfo = item.Tag
            If ri.DocID > 0 Then
                _cachedDocs.Add(New DocInfo With {.DocID = ri.DocID, .DocNumber = ri.DocNumber, .Book = ri.Book,
                                                   .Page = ri.Page, .VolCert = ri.VolCert, .InstrumentName = ri.InstrumentType})
            End If
        Next
    End Sub

#End Region

#Region "Legals"

    ''' <summary>
    ''' Adds the legal as the last row of lvwLegals, in the order of its columns, and returns
    ''' the row; in insert mode it goes at the place chosen and the legals are numbered again.
    ''' </summary>
    Private Function AddLegalToList(ByVal li As LegalInfo) As ListViewItem
        Dim lvwItem As New ListViewItem(li.City & "")
        For i As Integer = 1 To 14
            lvwItem.SubItems.Add("")
        Next
        UpdateLegal(li, lvwItem, False)
        If legalInsertMode Then
            lvwLegals.ListViewItemSorter = Nothing
            lvwLegals.Items.Insert(_legalInsertIndex, lvwItem)
            _legalInsertIndex += 1
            _SetLegalSort()
        Else
            lvwLegals.Items.Add(lvwItem)
        End If
        Return lvwItem
    End Function

    ''' <summary>
    ''' Writes the legal into the row's columns and Tag; <paramref name="markDirty"/> marks the
    ''' document changed.
    ''' </summary>
    Private Sub UpdateLegal(ByVal li As LegalInfo, ByVal lvwItem As ListViewItem, ByVal markDirty As Boolean)
        lvwItem.SubItems(0).Text = li.City & ""
        lvwItem.SubItems(1).Text = li.Subdivision & ""
        lvwItem.SubItems(2).Text = li.Lot & ""
        lvwItem.SubItems(3).Text = li.Block & ""
        lvwItem.SubItems(4).Text = li.Twp & ""
        lvwItem.SubItems(5).Text = li.Rge & ""
        lvwItem.SubItems(6).Text = li.Sec & ""
        lvwItem.SubItems(7).Text = li.Abstract & ""
        lvwItem.SubItems(8).Text = li.Survey & ""
        lvwItem.SubItems(9).Text = li.Legal & ""
        lvwItem.SubItems(10).Text = li.Custom1 & ""
        lvwItem.SubItems(11).Text = li.Custom2 & ""
        lvwItem.SubItems(12).Text = li.Custom3 & ""
        lvwItem.SubItems(13).Text = li.Notes & ""
        lvwItem.SubItems(14).Text = li.Sort & ""
        lvwItem.Tag = li
        If markDirty Then bDirty = True
    End Sub

    ''' <summary>Shows the legals' count and selection in txtSelectedLegal.</summary>
    Private Sub UpdateLegalCount()
        txtSelectedLegal.Text = _CountText(lvwLegals)
        _BoldTabsWithData()
    End Sub

    ''' <summary>
    ''' True when another row already holds the same legal (the row being edited is not counted).
    ''' </summary>
    Private Function LegalExists(ByVal li As LegalInfo) As Boolean
        For Each item As ListViewItem In lvwLegals.Items
            If bLegalEditMode And item.Selected Then Continue For
            Dim lg As LegalInfo = item.Tag
            If lg.CityID = li.CityID And lg.SubdivisionID = li.SubdivisionID _
                And (lg.Lot & "") = (li.Lot & "") And (lg.Block & "") = (li.Block & "") _
                And (lg.Twp & "") = (li.Twp & "") And (lg.Rge & "") = (li.Rge & "") And (lg.Sec & "") = (li.Sec & "") _
                And (lg.Abstract & "") = (li.Abstract & "") And (lg.Survey & "") = (li.Survey & "") _
                And (lg.Legal & "") = (li.Legal & "") Then Return True
        Next
        Return False
    End Function

    ''' <summary>True when the subdivision's units hold this block and lot.</summary>
    Private Function SubBlockLotExists(ByVal subdivisionId As Integer, ByVal block As String, ByVal lot As String) As Boolean
        Return _CountUnits(subdivisionId, block, lot, False) > 0
    End Function

    ''' <summary>True when the subdivision's unit for this block and lot is marked Active.</summary>
    Private Function _SubBlockLotActive(ByVal subdivisionId As Integer, ByVal block As String, ByVal lot As String) As Boolean
        Return _CountUnits(subdivisionId, block, lot, True) > 0
    End Function

    Private Function _CountUnits(ByVal subdivisionId As Integer, ByVal block As String, ByVal lot As String, ByVal activeOnly As Boolean) As Integer
        Dim cmd As New OleDbCommand
        cmd.Connection = SharedConnection
        cmd.CommandText = "SELECT COUNT(*) FROM SubdivisionUnits WHERE SubdivisionID = ? AND Block = ? AND Lot = ?" _
            & If(activeOnly, " AND Status = " & SQL_TRUE, "")
        cmd.Parameters.AddWithValue("@SubdivisionID", subdivisionId)
        cmd.Parameters.AddWithValue("@Block", block & "")
        cmd.Parameters.AddWithValue("@Lot", lot & "")
        _CountUnits = Val(cmd.ExecuteScalar & "")
        cmd.Dispose()
    End Function

    ''' <summary>True when the TRS lookup table holds this township, range and section.</summary>
    Private Function TRSExists(ByVal twp As String, ByVal rge As String, ByVal sec As String) As Boolean
        Dim cmd As New OleDbCommand
        cmd.Connection = SharedConnection
        cmd.CommandText = "SELECT COUNT(*) FROM TRS WHERE Township = ? AND Range = ? AND Section = ?"
        cmd.Parameters.AddWithValue("@Township", twp & "")
        cmd.Parameters.AddWithValue("@Range", rge & "")
        cmd.Parameters.AddWithValue("@Section", FormatSection(sec))
        TRSExists = Val(cmd.ExecuteScalar & "") > 0
        cmd.Dispose()
    End Function

    Private Sub AddTRSToLookup(ByVal twp As String, ByVal rge As String, ByVal sec As String)
        Dim cmd As New OleDbCommand
        cmd.Connection = SharedConnection
        cmd.CommandText = "INSERT INTO TRS (Township, TwpDir, TwpFrac, Range, RgeDir, RgeFrac, Section) VALUES (?, '', '', ?, '', '', ?)"
        cmd.Parameters.AddWithValue("@Township", twp & "")
        cmd.Parameters.AddWithValue("@Range", rge & "")
        cmd.Parameters.AddWithValue("@Section", FormatSection(sec))
        cmd.ExecuteNonQuery()
        cmd.Dispose()
    End Sub

    ''' <summary>A numeric section is kept without leading zeros ("07" is "7"), as the TRS table holds it.</summary>
    Private Function FormatSection(ByVal sec As String) As String
        sec = (sec & "").Trim
        If IsNumeric(sec) Then Return CStr(CInt(sec))
        Return sec
    End Function

    ''' <summary>
    ''' The legal buttons follow the legal modes: while a legal is added or edited only saving
    ''' and cancelling it are offered.
    ''' </summary>
    Private Sub UpdateLegalEditStatus()
        Dim entering As Boolean = bLegalAddMode Or bLegalEditMode
        Dim selCount As Integer = lvwLegals.SelectedItems.Count
        btnLegalNew.Enabled = IsUnlocked And Not entering
        btnLegalAdd.Enabled = IsUnlocked And entering
        btnLegalCancel.Enabled = IsUnlocked And entering
        btnLegalEdit.Enabled = IsUnlocked And Not entering And selCount = 1
        btnLegalDelete.Enabled = IsUnlocked And Not entering And selCount > 0
        btnLegalMoveUp.Enabled = IsUnlocked And Not entering And selCount = 1
        btnLegalMoveDown.Enabled = IsUnlocked And Not entering And selCount = 1
        lvwLegals.Enabled = Not entering
    End Sub

    ''' <summary>Empties the legal entry fields.</summary>
    Private Sub ClearLegal()
        cboCity.SelectedIndex = -1
        cboCity.Text = ""
        cboSubdiv.SelectedIndex = -1
        cboSubdiv.Text = ""
        txtLot.Text = ""
        txtLotEnd.Text = ""
        txtBlock.Text = ""
        txtTwp.Text = ""
        txtRge.Text = ""
        txtSec.Text = ""
        SectionEndTextBox.Text = ""
        AbstractNumberTextBox.Text = ""
        SurveyNameComboBox.Text = ""
        txtLegal.Text = ""
        txtCustom1.Text = ""
        txtCustom2.Text = ""
        txtCustom3.Text = ""
        txtLegalNotes.Text = ""
    End Sub

    ''' <summary>Leaves add or edit mode without keeping the entry, and shows the selected legal again.</summary>
    Private Sub CancelCurrentLegal()
        bLegalAddMode = False
        bLegalEditMode = False
        legalInsertMode = False
        ClearLegal()
        UpdateLegalEditStatus()
        DisplaySelectedLegal(True)
    End Sub

    ''' <summary>
    ''' Shows the selected legal in the entry fields (or empties them when none is selected);
    ''' <paramref name="updateCount"/> refreshes the count as well.
    ''' </summary>
    Private Sub DisplaySelectedLegal(ByVal updateCount As Boolean)
        If lvwLegals.SelectedItems.Count <> 1 Then
            ClearLegal()
        Else
            Dim li As LegalInfo = lvwLegals.SelectedItems(0).Tag
            cboCity.Text = li.City & ""
            cboSubdiv.Text = li.Subdivision & ""
            txtLot.Text = li.Lot & ""
            txtLotEnd.Text = ""
            txtBlock.Text = li.Block & ""
            txtTwp.Text = li.Twp & ""
            txtRge.Text = li.Rge & ""
            txtSec.Text = li.Sec & ""
            SectionEndTextBox.Text = ""
            AbstractNumberTextBox.Text = li.Abstract & ""
            SurveyNameComboBox.Text = li.Survey & ""
            txtLegal.Text = li.Legal & ""
            txtCustom1.Text = li.Custom1 & ""
            txtCustom2.Text = li.Custom2 & ""
            txtCustom3.Text = li.Custom3 & ""
            txtLegalNotes.Text = li.Notes & ""
        End If
        If updateCount Then UpdateLegalCount()
    End Sub

#End Region

#Region "Document numbers and books"

    ''' <summary>True when the department numbers its documents itself (Departments.UseAutoNumber).</summary>
    Private Function UseAutoDoc() As Boolean
        Dim cmd As New OleDbCommand
        cmd.Connection = SharedConnection
        cmd.CommandText = "SELECT UseAutoNumber FROM Departments WHERE DeptID = ?"
        cmd.Parameters.AddWithValue("@DeptID", If(iDeptID > 0, iDeptID, CurrentUser.CurrentDeptID))
        Dim value As Object = cmd.ExecuteScalar
        cmd.Dispose()
        Return value IsNot Nothing AndAlso value IsNot DBNull.Value AndAlso CBool(value)
    End Function

#End Region

#Region "Open"

    ''' <summary>
    ''' Loads a stored document into the form: its number, department, primary instrument with
    ''' book and page, dates, return-to, notes, then its parties, legals, related documents,
    ''' classes, assessor numbers, collateral, extended fields and images. The form opens locked.
    ''' </summary>
    Public Sub OpenDoc(ByVal docId As Long)
        Dim cmd As New OleDbCommand
        Dim rs As OleDbDataReader

        lDocID = docId
        bIsNewDoc = False
        If dtImages Is Nothing Then InitTables()
        _ResetRemovedLists()

        cmd.Connection = SharedConnection
        cmd.CommandText = "SELECT * FROM Documents WHERE DocID = ?"
        cmd.Parameters.AddWithValue("@DocID", docId)
        rs = cmd.ExecuteReader
        If rs.Read Then
            DocNumber = rs("DocNumber") & ""
            txtDocID.Text = DocNumber
            iDeptID = Val(rs("DepartmentID") & "")
            iOriginalDeptID = iDeptID
            iReceiptID = Val(rs("ReceiptID") & "")
            txtPages.Text = rs("Pages") & ""
            RecordDatePicker.Text = If(IsDate(rs("RecordDateTime")), CDate(rs("RecordDateTime")).ToShortDateString, "")
            txtRecordTime.Text = If(IsDate(rs("RecordDateTime")), CDate(rs("RecordDateTime")).ToLongTimeString, "")
            DocumentDatePicker.Text = If(IsDate(rs("DocumentDate")), CDate(rs("DocumentDate")).ToShortDateString, "")
            ExpiratationDatePicker.Text = If(IsDate(rs("ExpirationDate")), CDate(rs("ExpirationDate")).ToShortDateString, "")
            txtConsideration.Text = _AmountText(rs("Consideration"))
            MortgageAmountTextBox.Text = _AmountText(rs("MortgageAmount"))
            txtDescription.Text = rs("UCCDesc") & ""
            txtFileNumber.Text = rs("FileNumber") & ""
            txtReceivedFrom.Text = rs("ReceivedFrom") & ""
            sReturnedDate = rs("DateReturned") & ""
            ReturnedDatePicker.Text = sReturnedDate
            sValidatedDate = rs("ValidatedDate") & ""
            ValidatedDatePicker.Text = sValidatedDate
            txtNotes.Text = rs("Notes") & ""
            TextBoxInternalNotes.Text = rs("InternalNotes") & ""
            eRecorded = (rs("eRecorded") & "" = SQL_TRUE Or rs("eRecorded") & "" = "True")
            _ReadReturnTo(rs)
        End If
        rs.Close()

        ' The instruments: the primary one fills the form, every one goes into colInstruments.
        colInstruments = New Collection
        cmd.Parameters.Clear()
        cmd.CommandText = "SELECT DocInstruments.*, Instruments.Name FROM DocInstruments LEFT JOIN Instruments ON " _
            & "Instruments.InstrumentID = DocInstruments.InstrumentID WHERE DocInstruments.DocID = ?"
        cmd.Parameters.AddWithValue("@DocID", docId)
        rs = cmd.ExecuteReader
        Do While rs.Read
            Dim ii As New InstrumentInfo
            ii.Instrument = rs("Name") & ""
            ii.InstrumentID = Val(rs("InstrumentID") & "")
            ii.Book = rs("Book") & ""
            ii.Page = rs("Page") & ""
            ii.VolCert = rs("VolCert") & ""
            ii.Primary = (rs("IsPrimary") & "" = SQL_TRUE Or rs("IsPrimary") & "" = "True")
            colInstruments.Add(ii)
            If ii.Primary Then
                iiPrimary = ii
                sMainInstrument = ii.Instrument
                _originalInstrumentID = ii.InstrumentID
                cboInstrument.SelectedValue = CInt(ii.InstrumentID)
                txtBook.Text = ii.Book
                txtPage.Text = ii.Page
                VolCertTextBox.Text = ii.VolCert
            End If
        Loop
        rs.Close()

        lvwAssessors.Items.Clear()
        cmd.Parameters.Clear()
        cmd.CommandText = "SELECT * FROM AssessorNumbers WHERE DocID = ? ORDER BY Sort"
        cmd.Parameters.AddWithValue("@DocID", docId)
        rs = cmd.ExecuteReader
        Do While rs.Read
            Dim itm As New ListViewItem(CStr(rs("AssessorNumber") & ""))
            itm.Tag = CInt(rs("AssessorID"))
            lvwAssessors.Items.Add(itm)
        Loop
        rs.Close()

        lvwCollateral.Items.Clear()
        cmd.Parameters.Clear()
        cmd.CommandText = "SELECT * FROM Collateral WHERE DocID = ?"
        cmd.Parameters.AddWithValue("@DocID", docId)
        rs = cmd.ExecuteReader
        Do While rs.Read
            Dim itm As New ListViewItem(CStr(rs("Year") & ""))
            itm.SubItems.Add(rs("Make") & "")
            itm.SubItems.Add(rs("VIN") & "")
            itm.SubItems.Add(rs("Notes") & "")
            itm.Tag = CInt(rs("CollateralID"))
            lvwCollateral.Items.Add(itm)
        Loop
        rs.Close()
        cmd.Dispose()

        LoadParties(PartyType.GrantorType)
        LoadParties(PartyType.GranteeType)
        LoadLegals()
        ' Mono's list raises no SelectedIndexChanged when its selected row is cleared away, so the boxes are set here.
        DisplaySelectedLegal(False)
        LoadRelated()
        LoadDocClasses()
        LoadCustomFields()
        LoadCustomFieldValues()
        _LoadImages()
        If bThumbsLoaded Then LoadThumbs()

        _LoadFees(docId)
        ShowAssessorCount()
        _ShowBirthDeath()
        _documentOpened = Now
        bDirty = False
        SetControlLockState(True)
        UpdateTools()
        _BoldTabsWithData()
    End Sub

    ''' <summary>
    ''' The Fees tab: the document's charges (stored negative, PaymentType 'Charge') by fee item, their total, what
    ''' its payments paid, voided ones and those of voided receipts left out, and the customer of its receipt.
    ''' </summary>
    Private Sub _LoadFees(ByVal docId As Long)
        Dim total As Decimal = 0, paid As Decimal = 0
        Dim customer As New EnumsAndStructs.CustomerInfo
        lvwFees.Items.Clear()
        Using cmd As New OleDbCommand("SELECT Transactions.PaymentType, Transactions.Amount, FeeItems.Name FROM Transactions LEFT JOIN FeeItems ON " _
                                      & "FeeItems.FeeItemID = Transactions.FeeItemID WHERE Transactions.DocumentID = ? AND COALESCE(Transactions.Void, 0) = 0 " _
                                      & "AND COALESCE(Transactions.ReceiptVoid, 0) = 0 ORDER BY Transactions.TransactionID", SharedConnection)
            cmd.Parameters.AddWithValue("@DocID", docId)
            Using rs As OleDbDataReader = cmd.ExecuteReader
                Do While rs.Read
                    If rs("PaymentType") & "" = "Charge" Then
                        lvwFees.Items.Add(rs("Name") & "").SubItems.Add(Format(-Val(rs("Amount") & ""), "Currency"))
                        total -= Val(rs("Amount") & "")
                    Else
                        paid += Val(rs("Amount") & "")
                    End If
                Loop
            End Using
            cmd.CommandText = "SELECT CustomerName, CustomerAdd1, CustomerAdd2, CustomerCity, CustomerState, CustomerZip FROM Receipts WHERE ReceiptID = ?"
            cmd.Parameters(0).Value = iReceiptID
            Using rs As OleDbDataReader = cmd.ExecuteReader
                If rs.Read Then customer = New EnumsAndStructs.CustomerInfo With {.Name = rs("CustomerName") & "", .Address1 = rs("CustomerAdd1") & "",
                    .Address2 = rs("CustomerAdd2") & "", .City = rs("CustomerCity") & "", .State = rs("CustomerState") & "", .Zip = rs("CustomerZip") & ""}
            End Using
        End Using
        lblTotalFees.Text = Format(total, "Currency")
        lblAmountPaid.Text = Format(paid, "Currency")
        lblCustomer.Text = modMain.FormatAddress(customer)
    End Sub

    ''' <summary>The return-to of the Documents row read (its customer, name and address), shown under the return-to.</summary>
    Private Sub _ReadReturnTo(ByVal rs As OleDbDataReader)
        mReturnTo.CustomerID = rs("CustomerID") & ""
        mReturnTo.Name = rs("ReturnTo") & ""
        mReturnTo.Address1 = rs("ReturnAdd1") & ""
        mReturnTo.Address2 = rs("ReturnAdd2") & ""
        mReturnTo.City = rs("ReturnCity") & ""
        mReturnTo.State = rs("ReturnState") & ""
        mReturnTo.Zip = rs("ReturnZip") & ""
        lblReturnTo.Text = modMain.FormatAddress(mReturnTo)
    End Sub

#End Region

End Class
End Namespace
