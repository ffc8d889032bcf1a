' Manages the document form's related-document lists, its duplicate document-number check, the tab
' and caption setup that follows the chosen instrument, the auto book/page and auto
' document-number displays, and image zoom. Related documents are added or edited through a modal
' frmRelatedDoc dialog. Each one is kept as a RelatedDocInfo in its ListViewItem's Tag, and its
' legals can optionally be copied into this document. Opening a related document first reuses any
' MDI sibling already showing that number; otherwise it queries for a DocID the user's departments
' may see and opens a new form. These routines share form state such as bIsNewDoc, BackIndexMode,
' iiPrimary, bLegalAddMode and the DocID/Book/Page text boxes.
Imports System.Data.OleDb
Imports BrateNo.Common
Imports BrateNo.Common.POCO.InitializationInfo

Namespace BrateNo
Partial Public Class frmDocument
    Inherits BratenoFormTemplate

    ''' <summary>
    ''' Works out the number this document would be saved under and reports whether another document
    ''' in the same department already uses it. Example: while editing document 42 numbered
    ''' "2020-1", a query result of 42 gives False (it is the document's own row) and a result of 57
    ''' gives True.
    ''' </summary>
    Public Function DocNumberTaken() As Boolean
        Dim tranCon As New OleDbConnection
        Dim tranCmm As New OleDbCommand
        ' The default is "not taken". It stays that way when no row matches, because ExecuteScalar
        ' then returns Nothing and Val turns that into 0.
        DocNumberTaken = False
        tranCon.ConnectionString = DBConStr
        tranCon.Open()
        Dim Dept As Integer = CurrentUser.CurrentDeptID
        ' Birth and death records are checked against the department held in the birth or death
        ' department option rather than the user's current department.
        If _birthDeath IsNot Nothing Then
            Dept = Val(AppOptions.GetOption(If(_birthDeath.Type = Tyler.BirthAndDeath.Enums.Types.Birth, Tyler.BirthAndDeath.Options.Keys.BirthDepartment, Tyler.BirthAndDeath.Options.Keys.DeathDepartment)))
        End If
        Dim nextDocNumber As String = String.Empty
        Dim tranTxn As OleDbTransaction = Nothing
        ' The transaction is opened before numbering so that GetNextDocNumber and the duplicate
        ' query below run on the same connection and transaction.
        tranTxn = tranCon.BeginTransaction
        Dim departmentService As New Services.DepartmentService(SqlConnectionString)
        Dim departmentInitinfo As EditDepartmentInitializationInfo = departmentService.GetEditDepartmentInitializationInfo(Dept)
        ' A number is generated only for new documents that use auto numbering: in normal mode
        ' when UseAutoDoc is on, or in back-index mode when the department enables auto numbering
        ' for direct indexing. Every other case checks the number typed in txtDocID.
        If bIsNewDoc AndAlso ((UseAutoDoc() AndAlso BackIndexMode = False) OrElse (BackIndexMode = True AndAlso departmentInitinfo.Department.UseAutoNumberingForDirectIndexing = True)) Then
            ' Appending "" before Val makes an empty instrument ID become 0 instead of failing.
            nextDocNumber = SQLSafe(GetNextDocNumber(tranCon, tranTxn, Dept, Val(iiPrimary.InstrumentID & ""), 0, Nothing, False, 0), False)
        Else
            nextDocNumber = SQLSafe(txtDocID.Text.Trim, False)
        End If

        Dim duplicateDocQuery As String
        Dim duplicateDocID As Integer

        duplicateDocQuery = "SELECT DocID FROM Documents " &
                            "WHERE DocNumber = '" & nextDocNumber & "' AND " &
                            "DepartmentID = " & Dept
        tranCmm.Transaction = tranTxn
        tranCmm.Connection = tranCon
        tranCmm.CommandText = duplicateDocQuery
        duplicateDocID = Val(tranCmm.ExecuteScalar)

        ' Excluding lDocID keeps an existing document from clashing with its own stored number.
        If duplicateDocID > 0 And duplicateDocID <> lDocID Then
            DocNumberTaken = True
        End If
        tranCmm.Dispose()
        tranCon.Close()
        tranCon.Dispose()

    End Function

    ''' <summary>
    ''' On layout, a form opened from workflow is left alone. For any other form, the condition
    ''' below reduces to bIsNewDoc: new documents go straight to the start focus, while existing
    ''' ones first focus the main tab if it is visible.
    ''' </summary>
    Private Sub frmDocument_Layout(sender As Object, e As LayoutEventArgs) Handles Me.Layout
        If FromWorkflow Then Exit Sub
        If Not (FromWorkflow OrElse Not bIsNewDoc) Then
            _SetStartFocus()
            Exit Sub
        End If
        If tabMain.PageVisible Then tabMain.Focus()
        _SetStartFocus()
        Exit Sub
    End Sub

    ''' <summary>
    ''' The class dialog is owned by this form, and the class list is redrawn after it closes so
    ''' that any changes made there show up.
    ''' </summary>
    Private Sub btnMoreClasses_Click(sender As Object, e As EventArgs) Handles btnMoreClasses.Click
        Dim frm As New frmDocClasses
        frm.Owner = Me
        frm.ShowDialog()
        DisplayClassList()
    End Sub

    Private Sub btnMoreInstruments_Click(sender As Object, e As EventArgs) Handles btnMoreInstruments.Click
        Dim frm As New frmMoreInstruments
        frm.Owner = Me
        frm.ShowDialog()
    End Sub

    Private Sub btnRelated_Click(sender As Object, e As EventArgs) Handles btnRelatedNew.Click, miRelatedNew.Click
        AddRelated()
    End Sub

    ''' <summary>
    ''' Shows the related-document dialog in a loop. A Retry result keeps the loop going so several
    ''' documents can be related in one pass, Cancel adds nothing for that pass, and any other
    ''' result ends the loop after processing.
    ''' </summary>
    Public Sub AddRelated()
        Dim frm As New frmRelatedDoc

        Try

            Dim bAllowMultiple As Boolean = True
            Dim bWarnForDuplicates As Boolean = True
            Dim lRelateToLegal As Integer
            lRelateToLegal = Val(lblRelatedToCount.Text & "")

            frm.SourceDocNumber = txtDocID.Text & ""
            frm.SourceDocBook = txtBook.Text & ""
            frm.SourceDocPage = txtPage.Text & ""
            frm.VolCertDisplay = VolCertLabel

            ' Only the exact option value "no" turns the duplicate warning off; any other value
            ' keeps it on.
            If AppOptions.GetOption("warn_duprelating") = "no" Then bWarnForDuplicates = False

            Do While bAllowMultiple
                ' The dialog is reused, so its fields are cleared on each pass so the previous
                ' entry does not carry over. The sort order defaults to the next position, for
                ' example 4 when three documents are already listed.
                frm.DocumentNumber = ""
                frm.DocumentBook = ""
                frm.DocumentPage = ""
                frm.DocumentVolCert = ""
                frm.iSort = lvwRelateTo.Items.Count + 1

                frm.ShowDialog(Me)

                If frm.DialogResult <> System.Windows.Forms.DialogResult.Cancel Then
                    Dim lvwItem As New ListViewItem
                    Dim drDocSave As New RelatedDocInfo

                    drDocSave.DocNumber = frm.DocumentNumber
                    drDocSave.VolCert = frm.DocumentVolCert
                    drDocSave.Book = frm.DocumentBook
                    drDocSave.Page = frm.DocumentPage
                    drDocSave.DocID = frm.DocID
                    drDocSave.InstrumentType = frm.InstrumentName
                    drDocSave.Sort = frm.iSort
                    drDocSave.PrimaryID = -1 'We don't want to save anything to the DB here since we aren't in edit mode yet.

                    ' A duplicate is skipped with a toast, but the legal-copy step further down
                    ' still runs for it.
                    If bWarnForDuplicates And IsDuplicateRelated(drDocSave) Then
                        ShowToast("That document has already been related to this one.", 4000)
                    Else
                        'Responsible for the color coding of documents that can be released.
                        If frm.MatchingDocs.Count > 0 Then 'Has Matching Liens.

                            ' The release prompt is offered only when the dialog found matching
                            ' documents. Accepting it marks a full release, which gets image 0 in
                            ' the list.
                            If PromptToRelease(drDocSave, True) Then _
                               drDocSave.Released = True : drDocSave.FullRelease = True

                        End If

                        ' The sub-item order is number, vol/cert, book, page, instrument, sort.
                        ' EditSelectedRelated and OpenSelectedRelateTo read the columns back by
                        ' these indexes.
                        lvwItem = New ListViewItem
                        lvwItem.Text = drDocSave.DocNumber
                        lvwItem.SubItems.Add(drDocSave.VolCert & "")
                        lvwItem.SubItems.Add(drDocSave.Book & "")
                        lvwItem.SubItems.Add(drDocSave.Page & "")
                        lvwItem.SubItems.Add(drDocSave.InstrumentType & "")
                        lvwItem.SubItems.Add(drDocSave.Sort & "")
                        lvwItem.Tag = drDocSave
                        If drDocSave.FullRelease Then lvwItem.ImageIndex = 0
                        lvwRelateTo.Items.Add(lvwItem)
                        lvwRelateTo.EnsureVisible(lvwRelateTo.Items.Count - 1)

                        lRelateToLegal += 1

                    End If
                    ' bLegalAddMode is raised only while the copied legals are added. LegalExists
                    ' skips legals that are already present, so copying twice does not duplicate
                    ' them.
                    If frm.CopyLegalsCheckBox.Checked = True Then
                        bLegalAddMode = True
                        For Each lg In _GetLegals(drDocSave.DocID)
                            If Not LegalExists(lg) Then
                                AddLegalToList(lg)
                            End If
                        Next
                        UpdateLegalCount()
                        bLegalAddMode = False
                    End If
                End If

                If frm.DialogResult <> System.Windows.Forms.DialogResult.Retry Then bAllowMultiple = False
            Loop
        Finally
            ' The single dialog instance used by every loop pass is disposed here, even if an
            ' exception occurs.
            If frm IsNot Nothing Then
                frm.Dispose()
            End If
        End Try
        ' The count label and the bold tab state are refreshed once, after all additions.
        ShowRelatedToCount()
        _BoldTabsWithData()
    End Sub

    ''' <summary>
    ''' Edits the one selected related document and does nothing for zero or multiple selections.
    ''' The item's Tag prefills the dialog, and on any non-Cancel result both the Tag and the row
    ''' text are replaced.
    ''' </summary>
    Private Sub EditSelectedRelated()
        If lvwRelateTo.SelectedItems.Count <> 1 Then Exit Sub 'must be one item selected

        Dim lvwItem As ListViewItem = lvwRelateTo.SelectedItems(0)
        Dim drDoc As RelatedDocInfo = lvwItem.Tag

        Using frm As New frmRelatedDoc
            frm.bEditMode = True
            frm.SourceDocNumber = txtDocID.Text & ""
            frm.SourceDocBook = txtBook.Text & ""
            frm.SourceDocPage = txtPage.Text & ""

            frm.DocumentNumber = drDoc.DocNumber
            frm.SourceDocVolCert = drDoc.VolCert
            frm.DocumentBook = drDoc.Book
            frm.DocumentPage = drDoc.Page
            frm.iSort = drDoc.Sort
            frm.VolCertDisplay = VolCertLabel

            frm.ShowDialog(Me)

            ' PrimaryID is captured before drDoc is replaced below, so the edited entry keeps its
            ' database identity.
            Dim lvId As Integer = drDoc.PrimaryID

            If frm.DialogResult <> System.Windows.Forms.DialogResult.Cancel Then

                ' Released and FullRelease start fresh on the new object, so they end up set only
                ' if the release prompt is accepted again.
                drDoc = New RelatedDocInfo
                drDoc.DocNumber = frm.DocumentNumber
                drDoc.Book = frm.DocumentBook
                drDoc.Page = frm.DocumentPage
                drDoc.VolCert = frm.DocumentVolCert
                drDoc.DocID = frm.DocID
                drDoc.InstrumentType = frm.InstrumentName
                drDoc.Sort = frm.iSort
                drDoc.PrimaryID = lvId
                'Not to look like every document can be released.
                If PromptToRelease(drDoc, True) Then drDoc.Released = True : drDoc.FullRelease = True


                lvwItem.Text = frm.DocumentNumber
                lvwItem.SubItems(1).Text = frm.DocumentVolCert
                lvwItem.SubItems(2).Text = frm.DocumentBook
                lvwItem.SubItems(3).Text = frm.DocumentPage
                lvwItem.SubItems(4).Text = frm.InstrumentName
                lvwItem.SubItems(5).Text = frm.iSort
                lvwItem.Tag = drDoc
                ' Setting ImageIndex to -1 clears a release icon left over from an earlier full
                ' release.
                If drDoc.FullRelease Then lvwItem.ImageIndex = 0 Else lvwItem.ImageIndex = -1

                If frm.CopyLegalsCheckBox.Checked = True Then
                    bLegalAddMode = True
                    For Each lg In _GetLegals(drDoc.DocID)
                        If Not LegalExists(lg) Then
                            AddLegalToList(lg)
                        End If
                    Next
                    UpdateLegalCount()
                    bLegalAddMode = False
                End If
                ' _CacheDocs runs only after a confirmed edit; a cancelled dialog changes nothing.
                _CacheDocs()
            End If
        End Using

    End Sub

    Private Sub lvwRelateTo_MouseClick(sender As Object, e As MouseEventArgs) Handles lvwRelateTo.MouseClick
        SetListViewSelection(sender)
    End Sub

    Private Sub lvwRelateTo_MouseUp(sender As Object, e As MouseEventArgs) Handles lvwRelateTo.MouseUp
        ' The context menu appears only on right-click while the form is in edit mode or
        ' back-index mode.
        If e.Button = Windows.Forms.MouseButtons.Right And (bEditMode Or BackIndexMode) Then
            Dim lvwItem As ListViewItem
            Dim drSelection As New RelatedDocInfo

            ' With exactly one item selected, the release check marks mirror that item's Tag and
            ' every action is enabled. Any other selection count clears the checks and disables
            ' the actions.
            If lvwRelateTo.SelectedItems.Count = 1 Then
                lvwItem = lvwRelateTo.SelectedItems(0)
                drSelection = lvwItem.Tag

                miRelatedPartialRelease.Checked = drSelection.PartialRelease
                miRelatedFullRelease.Checked = drSelection.FullRelease

                miRelatedDelete.Enabled = True
                miRelatedOpen.Enabled = True
                miRelatedPartialRelease.Enabled = True
                miRelatedFullRelease.Enabled = True

            Else
                miRelatedPartialRelease.Checked = False
                miRelatedFullRelease.Checked = False

                miRelatedDelete.Enabled = False
                miRelatedOpen.Enabled = False
                miRelatedPartialRelease.Enabled = False
                miRelatedFullRelease.Enabled = False

            End If
            ' The menu opens at the mouse point, given relative to the list view.
            cmRelatedDocs.Show(lvwRelateTo, New Point(e.X, e.Y))
        End If
    End Sub

    ''' <summary>
    ''' This menu item can serve either related list; SourceControl decides which list's selection
    ''' is opened, and any other source does nothing.
    ''' </summary>
    Private Sub miRelatedOpen_Click(sender As Object, e As EventArgs) Handles miRelatedOpen.Click

        If cmRelatedDocs.SourceControl Is lvwRelateTo Then
            OpenSelectedRelateTo()
        ElseIf cmRelatedDocs.SourceControl Is lvwRelateFrom Then
            OpenSelectedRelateFrom()
        End If

    End Sub

    ''' <summary>
    ''' Opens the first selected related document. An MDI sibling whose document number text matches
    ''' exactly is activated instead of opening a second copy. Otherwise the row's number, book,
    ''' page, vol/cert and instrument name become query filters, and the first DocID returned is
    ''' opened in a new MDI child. A result of 0 opens nothing.
    ''' </summary>
    Public Sub OpenSelectedRelateTo()
        Dim myComm As New OleDbCommand
        Dim myDoc As frmDocument
        Dim myForm As Form
        Dim sqlComm As String
        Dim lDocID As Long
        Dim sDoc, sBook, sPage, sVolCert, sInstrument As String
        sDoc = ""
        sInstrument = ""
        sBook = ""
        sPage = ""
        sVolCert = ""
        Dim sExcludeOldType As String = String.Empty
        Dim sJoinOldType As String = String.Empty

        If lvwRelateTo.SelectedItems.Count > 0 Then
            sDoc = lvwRelateTo.SelectedItems(0).Text
            sVolCert = lvwRelateTo.SelectedItems(0).SubItems(1).Text
            sBook = lvwRelateTo.SelectedItems(0).SubItems(2).Text
            sPage = lvwRelateTo.SelectedItems(0).SubItems(3).Text
            sInstrument = lvwRelateTo.SelectedItems(0).SubItems(4).Text
            For Each myForm In Me.MdiParent.MdiChildren
                If myForm.GetType.ToString = "BrateNo.frmDocument" Then
                    myDoc = myForm
                    If myDoc.txtDocID.Text = sDoc Then
                        myDoc.Activate()
                        Exit Sub
                    End If
                End If
            Next
            ' Users without the view_res right cannot reach documents whose instrument is
            ' restricted.
            If Not CurrentUser.HasRights("view_res") Then
                sExcludeOldType = "AND (Instruments.Restricted = 0) "
            Else
                sExcludeOldType = ""
            End If
            ' Book and page are filtered together when either one is non-empty. For example, book
            ' "12" with an empty page also requires Page = ''.
            If Not (String.IsNullOrEmpty(sBook) And String.IsNullOrEmpty(sPage)) Then
                sJoinOldType &= "AND DocInstruments.Book = '" & SQLSafe(sBook, False) & "' AND DocInstruments.Page = '" & SQLSafe(sPage, False) & "' "
            End If

            If Not String.IsNullOrEmpty(sVolCert) Then _
                sJoinOldType &= "AND DocInstruments.VolCert = '" & SQLSafe(sVolCert, False) & "' "

            If Not String.IsNullOrEmpty(sInstrument) Then _
                sJoinOldType &= " AND DocInstruments.InstrumentID = (SELECT InstrumentID FROM Instruments WHERE [Name] = '" & SQLSafe(sInstrument, False) & "') "

            ' The left joins combined with "IsPrimary true or NULL" keep documents that have no
            ' instrument rows while limiting the others to their primary instrument. The result is
            ' limited to departments linked to the current user.
            sqlComm = "SELECT Documents.DocID FROM Documents LEFT JOIN DocInstruments ON DocInstruments.DocID = Documents.DocID " &
                    "LEFT JOIN Instruments ON Instruments.InstrumentID = DocInstruments.InstrumentID " &
                    "WHERE DocNumber = '" & SQLSafe(sDoc, False) & "' AND (DocInstruments.IsPrimary = " & SQL_TRUE & " OR DocInstruments.IsPrimary IS NULL) " & sExcludeOldType & sJoinOldType &
                    "AND Documents.DepartmentID IN(SELECT DeptID FROM UserDept WHERE UserID = " & CurrentUser.UserID & ")"

            ' The query runs on SharedConnection, which must already be open for ExecuteScalar to
            ' succeed.
            myComm.Connection = SharedConnection
            myComm.CommandText = sqlComm

            lDocID = Val(myComm.ExecuteScalar)

            If lDocID > 0 Then
                myDoc = New frmDocument
                myDoc.MdiParent = Me.MdiParent
                myDoc.OpenDoc(lDocID)
                myDoc.Show()
            End If

        End If


    End Sub


    ''' <summary>
    ''' Works like OpenSelectedRelateTo but reads from lvwRelateFrom. The vol/cert column is read
    ''' but not added to the filter, so matching relies on number, book, page and instrument.
    ''' </summary>
    Public Sub OpenSelectedRelateFrom()
        Dim myComm As New OleDbCommand
        Dim myDoc As frmDocument
        Dim myForm As Form
        Dim sqlComm As String
        Dim lDocID As Long
        Dim sDoc, sBook, sPage, sVolCert, sInstrument As String
        sDoc = ""
        sInstrument = ""
        sBook = ""
        sPage = ""
        sVolCert = ""
        Dim sExcludeOldType As String = String.Empty
        Dim sJoinOldType As String = String.Empty

        If lvwRelateFrom.SelectedItems.Count > 0 Then

            sDoc = lvwRelateFrom.SelectedItems(0).Text
            sVolCert = lvwRelateFrom.SelectedItems(0).SubItems(1).Text
            sInstrument = lvwRelateFrom.SelectedItems(0).SubItems(4).Text
            sBook = lvwRelateFrom.SelectedItems(0).SubItems(2).Text
            sPage = lvwRelateFrom.SelectedItems(0).SubItems(3).Text
            For Each myForm In Me.MdiParent.MdiChildren
                If myForm.GetType.ToString = "BrateNo.frmDocument" Then
                    myDoc = myForm
                    If myDoc.txtDocID.Text = sDoc Then
                        myDoc.Activate()
                        Exit Sub
                    End If
                End If
            Next
            If Not CurrentUser.HasRights("view_res") Then
                sExcludeOldType = "AND (Instruments.Restricted = 0) "
            Else
                sExcludeOldType = ""
            End If
            If Not (String.IsNullOrEmpty(sBook) And String.IsNullOrEmpty(sPage)) Then
                sJoinOldType &= "AND DocInstruments.Book = '" & SQLSafe(sBook, False) & "' AND DocInstruments.Page = '" & SQLSafe(sPage, False) & "' "
            End If

            If Not String.IsNullOrEmpty(sInstrument) Then _
                sJoinOldType &= " AND DocInstruments.InstrumentID = (SELECT InstrumentID FROM Instruments WHERE [Name] = '" & SQLSafe(sInstrument, False) & "') "

            sqlComm = "SELECT Documents.DocID FROM Documents LEFT JOIN DocInstruments ON DocInstruments.DocID = Documents.DocID " &
                   "LEFT JOIN Instruments ON Instruments.InstrumentID = DocInstruments.InstrumentID " &
                   "WHERE DocNumber = '" & SQLSafe(sDoc, False) & "' AND (DocInstruments.IsPrimary = " & SQL_TRUE & " OR DocInstruments.IsPrimary IS NULL) " & sExcludeOldType & sJoinOldType &
                   "AND Documents.DepartmentID IN(SELECT DeptID FROM UserDept WHERE UserID = " & CurrentUser.UserID & ")"

            myComm.Connection = SharedConnection
            myComm.CommandText = sqlComm

            lDocID = Val(myComm.ExecuteScalar)

            If lDocID > 0 Then
                myDoc = New frmDocument
                myDoc.MdiParent = Me.MdiParent
                myDoc.OpenDoc(lDocID)
                myDoc.Show()
            End If

        End If


    End Sub

    Private Sub lvwRelateTo_DoubleClick(sender As Object, e As EventArgs) Handles lvwRelateTo.DoubleClick
        OpenSelectedRelateTo()
    End Sub

    Private Sub lvwRelateFrom_MouseUp(sender As Object, e As MouseEventArgs) Handles lvwRelateFrom.MouseUp
    End Sub

    Private Sub lvwRelateFrom_DoubleClick(sender As Object, e As EventArgs) Handles lvwRelateFrom.DoubleClick
        OpenSelectedRelateFrom()
    End Sub

    ''' <summary>
    ''' Ctrl plus the mouse wheel zooms the image: a positive delta zooms in, a negative one zooms
    ''' out, and zero does nothing.
    ''' </summary>
    Private Sub frmDocument_MouseWheel(sender As Object, e As MouseEventArgs) Handles Me.MouseWheel
        If (ModifierKeys And System.Windows.Forms.Keys.Control) = System.Windows.Forms.Keys.Control Then
            If e.Delta > 0 Then
                ZoomIn()
            ElseIf e.Delta < 0 Then
                ZoomOut()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each call scales the zoom by a fixed 10% step. ZoomOut uses 0.9, so 100 becomes 110 after
    ''' zooming in and then 99 after zooming out, not back to 100.
    ''' </summary>
    Public Sub ZoomIn(Optional ByVal lAmount As Long = 1)
        ImageControl.imgMain.Zoom = ImageControl.imgMain.Zoom * 1.1
    End Sub

    Public Sub ZoomOut(Optional ByVal lAmount As Long = 1)
        ImageControl.imgMain.Zoom = ImageControl.imgMain.Zoom * 0.9
    End Sub

    Private Sub cboInstrument_DropDown(sender As Object, e As EventArgs) Handles cboInstrument.DropDown
        cboInstrument.AutoCompleteMode = AutoCompleteMode.None
    End Sub

    Private Sub cboInstrument_SelectionChanged(sender As Object, e As EventArgs) Handles cboInstrument.SelectedValueChanged
        'LoadInstrumentOptions kills things. Need it to clear out tabs when instrument is Other and should NOT set indexnumberrequired to false. Otherwise
        ' you can save things without an indexnumber.
        LoadInstrumentOptions()
    End Sub

    ''' <summary>
    ''' Applies the selected instrument's settings to the form. It exits when nothing is selected.
    ''' If no instrument row is found, the form is left unchanged; otherwise the row fills iiPrimary
    ''' and bCanRelease, sets which tabs are visible, renames the party panels and reloads the
    ''' custom fields.
    ''' </summary>
    Public Sub LoadInstrumentOptions()
        Dim tempCon As New OleDbConnection
        Dim tempComm As New OleDbCommand
        Dim tempRead As OleDbDataReader

        Dim lInstID As Integer
        Dim sInstrumentName As String

        If cboInstrument.SelectedIndex <= -1 Then
            Exit Sub
        Else
            lInstID = Val(cboInstrument.SelectedValue.ToString)
        End If

        tempCon.ConnectionString = DBConStr
        tempCon.Open()
        tempComm.Connection = tempCon
        Dim sSQL As String = "SELECT * FROM Instruments WHERE InstrumentID = " & lInstID
        tempComm.CommandText = sSQL
        tempRead = tempComm.ExecuteReader

        If tempRead.Read Then
            iiPrimary.InstrumentID = lInstID
            iiPrimary.Instrument = tempRead("Name") & ""
            iiPrimary.Primary = True
            iiPrimary.CanRelease = IIf(tempRead("CanRelease") = SQL_TRUE, True, False)
            bCanRelease = iiPrimary.CanRelease

            ' The older tab flags are compared with SQL_TRUE. The newer birth, death, licence and
            ' registration flags are checked for DBNull first, so a NULL column hides its tab
            ' instead of failing.
            tabMain.PageVisible = tempRead("ShowMainTab") = SQL_TRUE
            tabFees.PageVisible = tempRead("ShowFeeTab") = SQL_TRUE
            tabRelating.PageVisible = tempRead("ShowRelatingTab") = SQL_TRUE
            tabLegal.PageVisible = tempRead("ShowLegalsTab") = SQL_TRUE
            tabExtended.PageVisible = tempRead("ShowExtendedTab") = SQL_TRUE
            tabAssessors.PageVisible = tempRead("ShowAssessorTab") = SQL_TRUE
            tabCollateral.PageVisible = tempRead("ShowCollateralTab") = SQL_TRUE
            tabBirth.PageVisible = If(Not IsDBNull(tempRead("ShowBirthTab")) AndAlso tempRead("ShowBirthTab"), True, False)
            tabDeath.PageVisible = If(Not IsDBNull(tempRead("ShowDeathTab")) AndAlso tempRead("ShowDeathTab"), True, False)
            tabConcealedLicense.PageVisible = If(Not IsDBNull(tempRead("ShowCplTab")) AndAlso tempRead("ShowCplTab"), True, False)
            tabBusinessRegistration.PageVisible = If(Not IsDBNull(tempRead("ShowBusinessRegistrationTab")) AndAlso tempRead("ShowBusinessRegistrationTab"), True, False)
            ' _ShowBirthDeath is called after the birth and death tab flags have been set above.
            _ShowBirthDeath()


            sInstrumentName = tempRead("Party1") & ""
            ' When an instrument leaves its party names blank, the panels fall back to "Grantor"
            ' and "Grantee".
            If sInstrumentName = "" Then sInstrumentName = "Grantor"
            pleGrantors.Caption = sInstrumentName

            sInstrumentName = tempRead("Party2") & ""
            If sInstrumentName = "" Then sInstrumentName = "Grantee"
            pleGrantees.Caption = sInstrumentName

            ' The custom field definitions are loaded before their values so the values have
            ' fields to fill.
            LoadCustomFields() 'update custom fields for the new instrument
            LoadCustomFieldValues()
        End If

        tempRead.Close()
        tempComm.Dispose()

        tempCon.Close()
        tempCon.Dispose()
    End Sub

    ''' <summary>
    ''' Switches the book/page/vol-cert boxes on the main, birth and death tabs between auto and
    ''' manual entry for the selected instrument. Nothing happens when no instrument is selected or
    ''' the form was opened from the validation queue.
    ''' </summary>
    Public Sub UpdateAutoBook()
        If cboInstrument.SelectedIndex = -1 Or OpenedFrom = EnumsAndStructs.DocOpenSource.ValidationQueue Then Exit Sub

        Dim lInstrumentID As Long = Val(cboInstrument.SelectedValue.ToString)

        ' In auto mode the book comes from GetBookType, the pages show the "<- auto ->"
        ' placeholder, and every box is locked.
        If UseAutoBook(lInstrumentID) Then
            txtBook.Text = GetBookType(lInstrumentID)
            txtBook.Enabled = False
            BirthBookTextBox.Text = txtBook.Text
            BirthBookTextBox.Enabled = False
            DeathBookTextBox.Text = txtBook.Text
            DeathBookTextBox.Enabled = False
            txtPage.Enabled = False
            txtPage.Text = "<- auto ->"
            BirthPageTextBox.Enabled = False
            BirthPageTextBox.Text = "<- auto ->"
            DeathPageTextBox.Enabled = False
            DeathPageTextBox.Text = "<- auto ->"
            VolCertTextBox.Enabled = False
            BirthVolCertTextBox.Enabled = False
            DeathVolCertTextBox.Enabled = False
        Else
            txtBook.Enabled = True
            txtPage.Enabled = True
            VolCertTextBox.Enabled = True
            BirthBookTextBox.Enabled = True
            BirthPageTextBox.Enabled = True
            BirthVolCertTextBox.Enabled = True
            DeathBookTextBox.Enabled = True
            DeathPageTextBox.Enabled = True
            DeathVolCertTextBox.Enabled = True

            ' The boxes are cleared only when the page still holds the auto placeholder, so values
            ' the user typed survive a switch between manual instruments.
            If txtPage.Text = "<- auto ->" Then
                txtBook.Text = ""
                BirthBookTextBox.Text = ""
                DeathBookTextBox.Text = ""
                txtPage.Text = ""
                BirthPageTextBox.Text = ""
                DeathPageTextBox.Text = ""
                VolCertTextBox.Text = ""
                BirthVolCertTextBox.Text = ""
                DeathVolCertTextBox.Text = ""
            End If
        End If

    End Sub

    ''' <summary>
    ''' Enabling auto mode locks the number box behind the placeholder. Disabling it unlocks the box
    ''' and clears it, which also discards any number typed before.
    ''' </summary>
    Public Sub SetAutoDocMode(ByVal bEnabled As Boolean)
        If bEnabled Then
            txtDocID.Enabled = False
            txtDocID.Text = "<- auto ->"
        Else
            txtDocID.Enabled = True
            txtDocID.Text = ""
        End If
    End Sub

End Class
End Namespace
