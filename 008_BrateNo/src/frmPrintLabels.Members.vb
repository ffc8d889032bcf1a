Imports System.Data.OleDb

Namespace BrateNo
Partial Class frmPrintLabels

    ''' <summary>
    ''' Prints the labels of every document in the number range (or the record date and time
    ''' range), of the department chosen or of all the user's departments: each document's own
    ''' label, or the label chosen when it is overridden; all pages or the page range, on the
    ''' label printer shown. The status line counts the documents; Cancel stops after the current
    ''' one.
    ''' </summary>
    Public Sub PrintLabels()
        Dim docIds As List(Of Integer) = _GetDocumentsToPrint()
        Dim messageShown As Boolean = False
        Dim printer As PrinterDefinition = If(txtDocLabelPrinter.Text = "", Nothing, mDocLabelPrinterSecondary)

        bCancel = False
        progMain.Minimum = 0
        progMain.Maximum = Math.Max(docIds.Count, 1)
        progMain.Value = 0

        For Each docId As Integer In docIds
            If bCancel Then Exit For
            lblStatus.Text = "Printing " & (progMain.Value + 1) & " of " & docIds.Count
            Application.DoEvents()

            Dim label As New LabelDefinition
            Dim contract As LabelContract = getInstrumentLabel(docId)
            If contract IsNot Nothing Then
                label.Open(contract)
            ElseIf chkOverrideLabel.Checked AndAlso cboLabels.SelectedValue IsNot Nothing Then
                label.Open(CStr(cboLabels.SelectedValue))
            Else
                progMain.Value += 1
                Continue For
            End If

            If radPageRange.Checked Then
                label.PrintDocLabelsByRange(docId, CInt(Val(txtPageFrom.Text)), CInt(Val(txtPageTo.Text)), messageShown, printer)
            Else
                label.PrintDocLabels(docId, messageShown, False, False, printer)
            End If
            progMain.Value += 1
        Next

        lblStatus.Text = If(bCancel, "Cancelled", progMain.Value & " document(s) printed")
    End Sub

    ''' <summary>
    ''' The documents to print, in document number order: from the first number to the last (or
    ''' the first alone), or recorded in the date and time range.
    ''' </summary>
    Private Function _GetDocumentsToPrint() As List(Of Integer)
        Dim docIds As New List(Of Integer)
        Dim cmd As New OleDbCommand With {.Connection = SharedConnection}
        Dim sql As String = "SELECT DocID FROM Documents WHERE "

        If txtDocFrom.Text.Trim <> "" Then
            If txtDocTo.Text.Trim = "" Then
                sql &= "DocNumber = ?"
                cmd.Parameters.AddWithValue("@DocFrom", txtDocFrom.Text.Trim)
            Else
                sql &= "DocNumber >= ? AND DocNumber <= ?"
                cmd.Parameters.AddWithValue("@DocFrom", txtDocFrom.Text.Trim)
                cmd.Parameters.AddWithValue("@DocTo", txtDocTo.Text.Trim)
            End If
        Else
            Dim startDate As Date = CDate(DateAndTimeControl1.StartDatePicker.Text & " " & DateAndTimeControl1.StartTimeTextBox.Text)
            Dim endText As String = If(DateAndTimeControl1.EndDatePicker.Text.Trim = "", DateAndTimeControl1.StartDatePicker.Text, DateAndTimeControl1.EndDatePicker.Text)
            Dim endDate As Date = If(DateAndTimeControl1.EndTimeTextBox.Text.Trim = "", CDate(endText).AddDays(1).AddSeconds(-1), CDate(endText & " " & DateAndTimeControl1.EndTimeTextBox.Text))
            sql &= "RecordDateTime >= ? AND RecordDateTime <= ?"
            cmd.Parameters.AddWithValue("@StartDate", startDate)
            cmd.Parameters.AddWithValue("@EndDate", endDate)
        End If

        If Val(DepartmentComboBox.SelectedValue & "") > 0 Then
            sql &= " AND DepartmentID = ?"
            cmd.Parameters.AddWithValue("@DeptID", CInt(DepartmentComboBox.SelectedValue))
        Else
            sql &= " AND DepartmentID IN (SELECT DeptID FROM UserDept WHERE UserID = ?)"
            cmd.Parameters.AddWithValue("@UserID", CurrentUser.UserID)
        End If

        cmd.CommandText = sql & " ORDER BY DocNumber"
        Using rs As OleDbDataReader = cmd.ExecuteReader
            Do While rs.Read
                docIds.Add(CInt(rs("DocID")))
            Loop
        End Using
        cmd.Dispose()
        Return docIds
    End Function

End Class
End Namespace
