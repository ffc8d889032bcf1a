Imports System.Data.OleDb
Imports BrateNo.Common.Reports.Criteria

Namespace BrateNo
''' <summary>
''' The document window's Document, View and Reports menus: change department, copy fields, the iDoc
''' removal flag, view details, show annotations, the direct indexing options (increment document
''' number, remember record date), the navigation type, the PT-55 report, the receipt link and the
''' hidden box that sends the tab key back into the index.
''' </summary>
Partial Public Class frmDocument

    ''' <summary>The record date a new document takes while Direct Indexing > Remember Record Date is on.</summary>
    Private _rememberedRecordDate As String

    Private Sub frmDocument_LoadToolbar(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        tbbShowAnnotations.Down = True
        Dim navType As String = AppOptions.GetOptionByUser("doc_nav_type", CurrentUser.UserID) & ""
        If navType <> "" Then cboNavType.EditValue = navType
    End Sub

    ''' <summary>The menu items that follow the document's state (UpdateTools).</summary>
    Private Sub _UpdateDocumentMenu()
        tbbChangeDepartment.Enabled = IsUnlocked
        tbbCopyFields.Enabled = IsUnlocked
        tbbViewDetails.Enabled = Not bIsNewDoc
        tbbPT55Report.Enabled = Not bIsNewDoc
        FlagForDeletionBarButton.Enabled = Not bIsNewDoc
        linkViewReceipt.Enabled = iReceiptID > 0 AndAlso CurrentUser.HasRights("rec_access")
        Dim flagged As Boolean = Not bIsNewDoc AndAlso HasIDocFlag()
        FlagForDeletionBarButton.Visibility = If(flagged, DevExpress.XtraBars.BarItemVisibility.Never, DevExpress.XtraBars.BarItemVisibility.Always)
        RestartIDocSyncBarButton.Visibility = If(flagged, DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)
    End Sub

#Region "Document menu"

    ''' <summary>
    ''' Change Department...: the document moves to one of the user's departments, keeping its
    ''' instrument where that department has it; it is stored there when saved.
    ''' </summary>
    Private Sub tbbChangeDepartment_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbChangeDepartment.ItemClick
        Using departmentForm As New frmChangeDepartment(iDeptID)
            If departmentForm.ShowDialog(Me) <> DialogResult.OK OrElse departmentForm.DepartmentID = iDeptID Then Exit Sub
            iDeptID = departmentForm.DepartmentID
        End Using
        Dim instrumentId As Object = cboInstrument.SelectedValue
        LoadInstrumentList()
        If instrumentId IsNot Nothing Then cboInstrument.SelectedValue = instrumentId
        If bIsNewDoc Then SetAutoDocMode(_NumbersItself())
        bDirty = True
    End Sub

    ''' <summary>
    ''' Copy Fields...: the grantors, grantees, legals and return-to ticked are copied from the
    ''' department's document of the number given into this one; entries it already holds are not
    ''' copied twice.
    ''' </summary>
    Private Sub tbbCopyFields_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbCopyFields.ItemClick
        Using copyForm As New frmCopyFields
            If copyForm.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            Dim sourceId As Integer
            Using cmd As New OleDbCommand("SELECT * FROM Documents WHERE DocNumber = ? AND DepartmentID = ?", SharedConnection)
                cmd.Parameters.AddWithValue("@DocNumber", copyForm.txtDocNumber.Text.Trim)
                cmd.Parameters.AddWithValue("@DeptID", iDeptID)
                Using rs As OleDbDataReader = cmd.ExecuteReader
                    If rs.Read Then
                        sourceId = CInt(rs("DocID"))
                        If copyForm.chkReturnTo.Checked Then _ReadReturnTo(rs)
                    End If
                End Using
            End Using
            If sourceId = 0 Then
                MessageBox.Show("Document " & copyForm.txtDocNumber.Text.Trim & " was not found in this department.", "Copy Fields", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            If copyForm.chkGrantors.Checked Then _CopyParties(sourceId, 1, pleGrantors)
            If copyForm.chkGrantees.Checked Then _CopyParties(sourceId, 2, pleGrantees)
            If copyForm.chkLegals.Checked Then
                bLegalAddMode = True
                For Each lg In _GetLegals(sourceId)
                    If Not LegalExists(lg) Then AddLegalToList(lg)
                Next
                bLegalAddMode = False
                UpdateLegalCount()
            End If
        End Using
        bDirty = True
        _BoldTabsWithData()
    End Sub

    ''' <summary>The source document's parties of the type, with their addresses, added after those listed (a name listed already is skipped).</summary>
    Private Sub _CopyParties(ByVal sourceId As Integer, ByVal partyType As Integer, ByVal ple As PartyListEdit)
        Dim dt As DataTable = ple.DataSource
        Dim listed = dt.Rows.Cast(Of DataRow).Where(Function(r) r.RowState <> DataRowState.Deleted).Select(Function(r) (r("PartyName") & "").Trim).ToList()
        Using cmd As New OleDbCommand("SELECT * FROM Parties LEFT JOIN PartyAddresses ON Parties.PartyID = PartyAddresses.PartyID WHERE PartyType = ? AND DocID = ? ORDER BY SortOrder", SharedConnection)
            cmd.Parameters.AddWithValue("@PartyType", partyType)
            cmd.Parameters.AddWithValue("@DocID", sourceId)
            Using rs As OleDbDataReader = cmd.ExecuteReader
                While rs.Read
                    If listed.Contains((rs("PartyName") & "").Trim) Then Continue While
                    Dim dr As DataRow = dt.NewRow
                    For Each column In {"PartyName", "Address1", "Address2", "City", "State", "Zip"}
                        dr(column) = rs(column)
                    Next
                    dt.Rows.Add(dr)
                End While
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Flag for iDoc Removal: the document is taken out of iDoc at the next sync; Flag to Restore to
    ''' iDoc: the removal flag is cleared and the document syncs again.
    ''' </summary>
    Private Sub IDocRemovalFlag_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles FlagForDeletionBarButton.ItemClick, RestartIDocSyncBarButton.ItemClick
        Dim documentService As New Services.DocumentService(SqlConnectionString)
        documentService.SetIDocRemovalFlag(e.Item Is FlagForDeletionBarButton, CInt(lDocID), CurrentUser.UserID, GetMachineName())
        UpdateTools()
    End Sub

    ''' <summary>View Details: the document's event log.</summary>
    Private Sub tbbViewDetails_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbViewDetails.ItemClick
        Using details As New frmDocInfo(EventLogItemType.Document, CInt(lDocID), Me)
            details.ShowDialog(Me)
        End Using
    End Sub

    ''' <summary>Show Annotations: the notes and redactions drawn over the pages are shown or hidden.</summary>
    Private Sub tbbShowAnnotations_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbShowAnnotations.ItemClick
        _ShowAnnotationLayers()
    End Sub

    Private Sub _ShowAnnotationLayers()
        For Each layer In ImageControl.imgMain.Annotations.Layers
            layer.Visible = tbbShowAnnotations.Down
        Next
        ImageControl.imgMain.Invalidate()
    End Sub

#End Region

#Region "Direct indexing"

    Private Sub tbbDIIncrementDocNum_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbDIIncrementDocNum.ItemClick
        bIncDocNum = tbbDIIncrementDocNum.Down
    End Sub

    Private Sub tbbDIRememberRecDate_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbDIRememberRecDate.ItemClick
        _rememberedRecordDate = If(tbbDIRememberRecDate.Down, RecordDatePicker.Text, Nothing)
    End Sub

    ''' <summary>
    ''' A new document (NewDoc) takes the record date remembered, and with Increment Document Number
    ''' the number after the last one typed (its last digits counted up, as wide as they were).
    ''' </summary>
    Private Sub _CarryDirectIndexingFields(ByVal lastNumber As String)
        If _rememberedRecordDate <> "" Then RecordDatePicker.Text = _rememberedRecordDate
        Dim digits = System.Text.RegularExpressions.Regex.Match(lastNumber & "", "\d+$")
        If bIncDocNum AndAlso txtDocID.Enabled AndAlso digits.Success Then
            txtDocID.Text = lastNumber.Substring(0, digits.Index) & (CDec(digits.Value) + 1).ToString().PadLeft(digits.Length, "0"c)
        End If
    End Sub

#End Region

#Region "Navigation, reports and receipt"

    ''' <summary>The navigation order picked is the user's next time too.</summary>
    Private Sub cboNavType_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboNavType.EditValueChanged
        ' The designer's own value, set before the window exists, is not the user's choice.
        If Not IsHandleCreated Then Exit Sub
        AppOptions.SetOptionByUser("doc_nav_type", CurrentUser.UserID, cboNavType.EditValue & "")
    End Sub

    ''' <summary>View Receipt...: the receipt the document was recorded on, in the receipt window.</summary>
    Private Sub linkViewReceipt_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles linkViewReceipt.LinkClicked
        OpenReceipt(iReceiptID)
    End Sub

    ''' <summary>The hidden box past the last field sends the tab key back to the first field of the tab shown.</summary>
    Private Sub FocusCatcherTextBox_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles FocusCatcherTextBox.GotFocus
        tabSections.SelectedTabPage.SelectNextControl(Nothing, True, True, True, True)
    End Sub

    ''' <summary>
    ''' PT-55 Report...: the document's real estate transfer form (its PT-55 sequence, parcels,
    ''' parties, legal and fee), followed by the certification of its sequence number for the month,
    ''' in the preview.
    ''' </summary>
    Private Sub tbbPT55Report_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbPT55Report.ItemClick
        Dim recorded As Date = CDate(RecordDatePicker.Text)
        Dim results = New Services.ReportsService(SqlConnectionString).GetPT55ReportData(New PT55ReportArgs With {
            .StartDate = recorded.Date, .EndDate = recorded.Date.AddDays(1).AddSeconds(-1), .PrintAdditionalLegalsPerInstrument = True})
        Dim transfers As New DataSet
        Dim table As DataTable = transfers.Tables.Add("PT55Docs")
        For Each column In {"SeqNumber", "ParcelNo", "RN", "Book", "Page", "Instrument", "Consideration", "ExemptionNo", "Memo", "Grantor", "Grantee",
                            "RecordDateTime", "DocumentDate", "GrantorInfo", "GranteeInfo", "LegalInfo", "OtherGrantor", "OtherGrantee", "OtherGrantorInfo",
                            "OtherGranteeInfo", "TransferFee", "Attachment", "DocNumber"}
            table.Columns.Add(column, GetType(Object))
        Next
        Dim attached As Boolean = False
        For Each r In results.LargeReportResults.Where(Function(result) result.DocumentId = lDocID)
            Dim attachment As String = String.Join(vbCrLf, r.AdditionalLegals.Select(Function(l) l.LegalDescription).Concat({r.AdditionalMemo}).Where(Function(t) t <> ""))
            attached = attached Or r.AdditionalLegals.Any()
            table.Rows.Add(r.SequenceNumber, r.ParcelNumber, r.RNNumber, r.Book, r.Page, r.InstrumentName, r.Consideration, r.ExemptionNumber, r.Memo,
                           r.GrantorName, r.GranteeName, r.RecordDateTime, r.DocumentDate, r.GrantorInfo, r.GranteeInfo, r.LegalInfo, r.OtherGrantorName,
                           r.OtherGranteeName, r.OtherGrantorInfo, r.OtherGranteeInfo, r.TransferFee, attachment, r.DocumentNumber)
        Next

        Me.Cursor = Cursors.WaitCursor
        Dim report As New rptPT55 With {.AttachedLegals = attached, .DataSource = transfers, .DataMember = "PT55Docs"}
        report.Run()
        Dim sequence As String = If(table.Rows.Count > 0, table.Rows(0)("SeqNumber") & "", "")
        Dim certification As New PT55Certification
        certification.DataSource = New List(Of PT55Certification.CertificationData) From {New PT55Certification.CertificationData With {
            .FirstPt55ForMonth = sequence, .LastPt55ForMonth = sequence, .ReportMonth = MonthName(recorded.Month), .ReportYear = CStr(recorded.Year),
            .Clerk = CurrentUser.FullName, .County = AppOptions.GetOption("county_name"), .CertificationDate = Today.ToShortDateString}}
        certification.Run()
        report.Document.Pages.AddRange(certification.Document.Pages)
        Dim preview As New frmPreview
        preview.arView.Document = report.Document
        preview.Text = "PT-55 " & DocNumber
        preview.MdiParent = Me.MdiParent
        preview.Show()
        Me.Cursor = Cursors.Default
    End Sub

#End Region

End Class
End Namespace
