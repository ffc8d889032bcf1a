' Lets the user pick one of four instrument listings and opens it in a preview window. The preview
' button checks the radio buttons in order and calls the matching routine. Each routine builds its
' report from the include-inactive and recorded-only check boxes, runs it, and hands the resulting
' document to a new preview form. That form becomes an MDI child of this form's owner, so the
' owner must be the MDI parent. This selection form closes once the preview is shown.
Imports CountyReports
Imports DataModule
Namespace BrateNo
Public Class frmInstrumentList

    Public Sub DoInstrumentReport(ByVal Preview As Boolean)
        ' Pumps pending messages so the form can repaint before the report runs on this thread.
        Application.DoEvents()
        Me.Cursor = Cursors.WaitCursor
        Dim frmNew As New frmPreview
        Dim rptMe As New rptTableInstrument(chkIncludeInactive.Checked, eRecordedOnlyCheckBox.Checked)
        rptMe.Run()
        frmNew.arView.Document = rptMe.Document
        frmNew.Text = "Instrument List"
        frmNew.MdiParent = Me.Owner
        frmNew.Show()
        Me.Close()
        Me.Cursor = Cursors.Default
    End Sub

    Public Sub DoInstrumentReportByDept(ByVal Preview As Boolean)
        Application.DoEvents()
        Me.Cursor = Cursors.WaitCursor
        Dim frmNew As New frmPreview
        ' This constructor takes the recorded-only flag first and include-inactive second, the
        ' reverse of the other report constructors here.
        Dim rptMe As New rptTableDepartmentList(eRecordedOnlyCheckBox.Checked, chkIncludeInactive.Checked)
        rptMe.Run()
        frmNew.arView.Document = rptMe.Document
        frmNew.Text = "Department/Instrument List"
        frmNew.MdiParent = Me.Owner
        frmNew.Show()
        Me.Close()
        Me.Cursor = Cursors.Default
    End Sub

    Public Sub DoInstrumentReportByGroup(ByVal Preview As Boolean)
        Application.DoEvents()
        Me.Cursor = Cursors.WaitCursor
        Dim frmNew As New frmPreview
        Dim rptMe As New InstrumentsByGroupReport(chkIncludeInactive.Checked, eRecordedOnlyCheckBox.Checked)
        rptMe.Run()
        frmNew.arView.Document = rptMe.Document
        frmNew.Text = "Instruments By Group List"
        frmNew.MdiParent = Me.Owner
        frmNew.Show()
        Me.Close()
        Me.Cursor = Cursors.Default
    End Sub

    Public Sub DoInstrumentNameReport(ByVal Preview As Boolean)
        Application.DoEvents()
        Me.Cursor = Cursors.WaitCursor
        Dim frmNew As New frmPreview
        ' This report takes its options through fields and needs PrepareReport before Run, rather
        ' than constructor arguments.
        Dim rptMe As New rptTableInstNames
        rptMe.bIncludeInactive = chkIncludeInactive.Checked
        rptMe.eRecordedOnly = eRecordedOnlyCheckBox.Checked
        rptMe.PrepareReport()
        rptMe.Run()
        frmNew.arView.Document = rptMe.Document
        frmNew.Text = "Instrument Name List"
        frmNew.MdiParent = Me.Owner
        frmNew.Show()
        Me.Close()
        Me.Cursor = Cursors.Default
    End Sub


    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        'send for processing
        If radTypes.Checked Then
            DoInstrumentReport(True)
        ElseIf radDept.Checked Then
            DoInstrumentReportByDept(True)
        ElseIf radNames.Checked Then
            DoInstrumentNameReport(True)
        ElseIf radByGroup.Checked Then
            ' When no option is checked, no branch runs, nothing is shown and the form stays open.
            DoInstrumentReportByGroup(True)
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Closes without building any report.
        Me.Close()
    End Sub

End Class
End Namespace
