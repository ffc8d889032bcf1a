Imports System.Data.OleDb

Namespace BrateNo.Forms.Documents
Partial Class frmReturnDocuments

    ''' <summary>
    ''' Runs the chosen actions on every document in the number or record date range (of the
    ''' department chosen, or only those waiting in workflow): the return and validated dates (kept
    ''' where set unless overwriting), each logged on the document; the return labels of the
    ''' documents not returned before (or all of them with reprint), in the order chosen; and the
    ''' report of the documents. Returns False when no document fits.
    ''' </summary>
    Private Function _DoReturn() As Boolean
        Dim documents As DataTable = _GetDocumentsToReturn()
        If documents.Rows.Count = 0 Then
            MessageBox.Show("No documents were found for the range entered.", "Return Documents", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If

        Dim labelPath As String = Nothing
        For Each label As NameValuePair In _labels
            If label.Name = cboLabels.Text Then labelPath = label.Value
        Next
        Dim messageShown As Boolean = False
        Dim sortColumn As String = If(cboLabelSort.Text = "Return Name", "ReturnTo, DocNumber", "DocNumber")
        Dim current As Integer = 0

        For Each row As DataRow In documents.Select("", sortColumn)
            Dim documentId As Integer = CInt(row("DocID"))
            Dim returnedBefore As Boolean = Not IsDBNull(row("DateReturned"))
            current += 1
            _UpdateStatus(current, documents.Rows.Count, "Document " & row("DocNumber") & " (" & current & " of " & documents.Rows.Count & ")")

            If chkMarkAsReturned.Checked AndAlso (Not returnedBefore OrElse chkOverwriteReturned.Checked) Then
                _SetDate(documentId, "DateReturned", ReturnDatePicker.Date)
                row("DateReturned") = CDate(ReturnDatePicker.Date)
                _WriteEventLog(documentId, "Return date set to " & CDate(ReturnDatePicker.Date).ToShortDateString & ".", "Returned")
                If _workflowMode Then WorkflowTaskComplete(documentId, EnumsAndStructs.WorkflowTaskKeys.Returned)
            End If
            If chkMarkAsValidated.Checked AndAlso (IsDBNull(row("ValidatedDate")) OrElse chkOverwriteValidated.Checked) Then
                _SetDate(documentId, "ValidatedDate", ValidatedDatePicker.Date)
                row("ValidatedDate") = CDate(ValidatedDatePicker.Date)
                _WriteEventLog(documentId, "Validated date set to " & CDate(ValidatedDatePicker.Date).ToShortDateString & ".", "Validated")
            End If
            If chkPrintLabels.Checked AndAlso labelPath IsNot Nothing AndAlso (Not returnedBefore OrElse chkReprint.Checked) Then
                Dim returnLabel As New LabelDefinition
                returnLabel.Open(labelPath)
                returnLabel.PrintDocLabels(documentId, messageShown)
            End If
        Next

        If chkReport.Checked Then
            Dim report As New rptReturnDocs
            report.bGroup = chkGroup.Checked
            report.CriteriaString = If(txtDocStart.Text.Trim <> "", "Documents " & txtDocStart.Text.Trim & If(txtDocEnd.Text.Trim <> "", " to " & txtDocEnd.Text.Trim, ""),
                                       "Recorded " & StartDatePicker.Text & " " & txtStartTime.Text & " to " & If(EndDatePicker.Text = "", StartDatePicker.Text, EndDatePicker.Text) & " " & txtEndTime.Text)
            report.DataSource = documents.Select("", If(chkGroup.Checked, "ReturnTo, DocNumber", "DocNumber")).CopyToDataTable()
            report.Run()
            Dim preview As New frmPreview
            preview.arView.Document = report.Document
            preview.Text = "Returned Documents"
            preview.MdiParent = MainForm
            preview.Show()
        End If

        If _workflowMode AndAlso MainForm IsNot Nothing Then UpdateWorkflowGrid()
        Return True
    End Function

    Private Sub _SetDate(ByVal documentId As Integer, ByVal column As String, ByVal value As Object)
        Using cmd As New OleDbCommand("UPDATE Documents SET " & column & " = ? WHERE DocID = ?", SharedConnection)
            cmd.Parameters.AddWithValue("@Date", CDate(value))
            cmd.Parameters.AddWithValue("@DocID", documentId)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' The documents from the first number to the last (or the first alone), or recorded from the
    ''' start date and time to the end (the start day when no end is given), with their primary
    ''' instrument, book and page, return-to and dates.
    ''' </summary>
    Private Function _GetDocumentsToReturn() As DataTable
        Dim cmd As New OleDbCommand With {.Connection = SharedConnection}
        Dim sql As String = "SELECT Documents.DocID, Documents.DocNumber, Documents.RecordDateTime, Documents.ReturnTo, Documents.DateReturned, " _
            & "Documents.ValidatedDate, Instruments.Name AS Instrument, DocInstruments.Book, DocInstruments.Page FROM (Documents " _
            & "LEFT JOIN DocInstruments ON DocInstruments.DocID = Documents.DocID AND DocInstruments.IsPrimary = " & SQL_TRUE & ") " _
            & "LEFT JOIN Instruments ON Instruments.InstrumentID = DocInstruments.InstrumentID WHERE "

        If txtDocStart.Text.Trim <> "" Then
            If txtDocEnd.Text.Trim = "" Then
                sql &= "Documents.DocNumber = ?"
                cmd.Parameters.AddWithValue("@DocStart", txtDocStart.Text.Trim)
            Else
                sql &= "Documents.DocNumber >= ? AND Documents.DocNumber <= ?"
                cmd.Parameters.AddWithValue("@DocStart", txtDocStart.Text.Trim)
                cmd.Parameters.AddWithValue("@DocEnd", txtDocEnd.Text.Trim)
            End If
        Else
            Dim endDate As String = If(EndDatePicker.Text.Trim = "", StartDatePicker.Text, EndDatePicker.Text)
            sql &= "Documents.RecordDateTime >= ? AND Documents.RecordDateTime <= ?"
            cmd.Parameters.AddWithValue("@StartDate", CDate(StartDatePicker.Text & " " & txtStartTime.Text))
            cmd.Parameters.AddWithValue("@EndDate", CDate(endDate & " " & txtEndTime.Text))
        End If

        If Val(cboDepartments.SelectedValue & "") > 0 Then
            sql &= " AND Documents.DepartmentID = ?"
            cmd.Parameters.AddWithValue("@DeptID", CInt(cboDepartments.SelectedValue))
        End If
        If chkWorkflowOnly.Checked Then
            sql &= " AND Documents.DocID IN (SELECT ItemID FROM EventLog WHERE ItemType = " & CInt(BrateNo.Common.Enums.EventItemTypes.Document) _
                & " AND WorkflowTaskID > 0 AND EventDateTime IS NULL)"
        End If

        cmd.CommandText = sql
        Dim documents As New DataTable
        Using rs As OleDbDataReader = cmd.ExecuteReader
            documents.Load(rs)
        End Using
        ' The dates set here are written back into the rows the report shows.
        For Each column As DataColumn In documents.Columns
            column.ReadOnly = False
        Next
        cmd.Dispose()
        Return documents
    End Function

End Class
End Namespace
