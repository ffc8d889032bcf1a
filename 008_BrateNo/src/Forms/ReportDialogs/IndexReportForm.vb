Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Reports.Criteria

Namespace BrateNo.Forms.ReportDialogs
''' <summary>
''' The criteria of the reports over a range of documents: the record dates and document numbers.
''' The index reports (ReportsService.GetIndexReportData) take both: the grantee index lists each
''' document under each of its grantees (by initial), the tract index each document under each of
''' its legals. The document report (GetDocumentIdsForDocumentReport) takes the dates, or without
''' them the numbers, and shows each document in full (rptDocument). The report shows in a preview
''' of the main window that owns this dialog.
''' </summary>
Public Class IndexReportForm

    ''' <summary>Opens on the document report (the Document Report entry) rather than the index.</summary>
    Public Sub New(ByVal documentReport As Boolean)
        InitializeComponent()
        rbDocumentReport.Checked = documentReport
        If documentReport Then Text = "Document Report"
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnPreview_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPreview.Click
        If rbDocumentReport.Checked Then
            _DocumentReport()
            Exit Sub
        End If
        If Not StartDate.HasDate OrElse Not EndDate.HasDate Then
            MessageBox.Show("Please enter both dates.", "Index Report", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        Dim criteria As New IndexReportCriteria With {.StartDate = StartDate.DateOnly, .EndDate = EndDate.DateOnly.Value.AddDays(1).AddSeconds(-1),
                                                      .DocumentNumberStart = DocumentNumberStart.Text.Trim(), .DocumentNumberEnd = DocumentNumberEnd.Text.Trim(),
                                                      .GranteeReport = Not rbTractIndex.Checked, .CanViewProtectedFields = CurrentUser.HasRights("view_res")}
        Dim service As New Services.ReportsService(SqlConnectionString)
        Dim data = service.GetIndexReportData(criteria)
        Dim criteriaText = "Recorded " & StartDate.DateOnly.Value.ToShortDateString() & " - " & EndDate.DateOnly.Value.ToShortDateString()
        Dim documents As New DataTable("Documents")
        Dim report As GrapeCity.ActiveReports.SectionReport
        If rbTractIndex.Checked Then
            For Each column In {"DocNumber", "Instrument", "Book", "Page", "VolCert", "Grantor", "Grantee", "Lot", "Block", "Sec", "Twp", "Rge", "CityName", "SubdivisionName", "Legal", "LegalNotes", "Custom1", "Custom2", "Custom3"}
                documents.Columns.Add(column)
            Next
            documents.Columns.Add("DocID", GetType(Integer))
            documents.Columns.Add("RecordDateTime", GetType(Date))
            ' Each legal of a document is a row, the tracts in order.
            For Each legal In data.Legals.OrderBy(Function(l) l.SubdivisionName).ThenBy(Function(l) l.Block).ThenBy(Function(l) l.Lot).ThenBy(Function(l) l.Section)
                Dim document = data.Documents.FirstOrDefault(Function(d) d.DocumentID = legal.DocumentId)
                If document Is Nothing Then Continue For
                documents.Rows.Add(document.DocumentNumber, document.InstrumentName, document.Book, document.Page, document.VolCert,
                                   data.Grantors.Where(Function(p) p.DocID = document.DocumentID).Select(Function(p) p.PartyName).FirstOrDefault(),
                                   data.Grantees.Where(Function(p) p.DocID = document.DocumentID).Select(Function(p) p.PartyName).FirstOrDefault(),
                                   legal.Lot, legal.Block, legal.Section, legal.Township, legal.Range, legal.CityName, legal.SubdivisionName, legal.Legal, legal.Notes,
                                   legal.Custom1, legal.Custom2, legal.Custom3, document.DocumentID, document.RecordDate)
            Next
            report = New rptTractIndexLglSize(service.GetTractIndexReportInitializationInfo()) With {.CriteriaString = criteriaText, .ShowRelated = True}
        Else
            For Each column In {"Grantee", "GranteeInitial", "DocNumber", "Type", "Book", "Page", "VolCert", "Collateral", "ConsiderationMortgage", "FileNumber", "UCCDesc", "ReleasedBy"}
                documents.Columns.Add(column)
            Next
            documents.Columns.Add("DocID", GetType(Integer))
            documents.Columns.Add("PartyID", GetType(Integer))
            documents.Columns.Add("RecordDateTime", GetType(Date))
            documents.Columns.Add("DocumentDate", GetType(Date))
            ' Each grantee of a document is a row, by name.
            For Each item In data.Documents.Where(Function(d) d.PartyID > 0).OrderBy(Function(d) d.PartyName).ThenBy(Function(d) d.RecordDate)
                documents.Rows.Add(item.PartyName, item.PartyInitial, item.DocumentNumber, item.InstrumentName, item.Book, item.Page, item.VolCert, item.Collateral,
                                   item.ConsiderationMortgage, item.FileNumber, item.UCCDescription, item.ReleasedBy, item.DocumentID, item.PartyID,
                                   If(item.RecordDate, CObj(DBNull.Value)), If(item.DocumentDate, CObj(DBNull.Value)))
            Next
            If rbGranteeIndexLegalSize.Checked Then
                report = New rptIndexByGranteeLglSize With {.CriteriaString = criteriaText, .ShowLegals = chkShowLegals.Checked}
            Else
                report = New rptIndexByGrantee With {.CriteriaString = criteriaText, .ShowLegals = chkShowLegals.Checked}
            End If
        End If
        Dim dataSet As New DataSet
        dataSet.Tables.Add(documents)
        report.DataSource = dataSet
        report.DataMember = "Documents"
        frmPreview.ShowReport(Me, "Index Report", report)
    End Sub

    ''' <summary>Each document of the dates (or, with no dates, of the numbers) in full, one after another.</summary>
    Private Sub _DocumentReport()
        Dim criteria As New GetDocumentsByDateOrNumberRangeCriteria
        If StartDate.HasDate AndAlso EndDate.HasDate Then
            criteria.BeginDate = StartDate.DateOnly
            criteria.EndDate = EndDate.DateOnly.Value.AddDays(1).AddSeconds(-1)
        ElseIf DocumentNumberStart.Text.Trim() <> "" AndAlso DocumentNumberEnd.Text.Trim() <> "" Then
            criteria.BeginDocumentNumber = DocumentNumberStart.Text.Trim()
            criteria.EndDocumentNumber = DocumentNumberEnd.Text.Trim()
        Else
            MessageBox.Show("Please enter both dates or both document numbers.", "Document Report", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        frmPreview.ShowReports(Me, "Document Report", New Services.ReportsService(SqlConnectionString).GetDocumentIdsForDocumentReport(criteria).Select(
            Function(documentId)
                Dim report As New rptDocument
                report.PrepareReport(documentId)
                Return report
            End Function))
    End Sub

End Class
End Namespace
