Namespace BrateNo.Forms.ReportDialogs

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IndexReportForm
    Inherits BratenoFormTemplate

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.gbDates = New System.Windows.Forms.GroupBox
        Me.StartDate = New BrateNo.CustomDatePicker
        Me.EndDate = New BrateNo.CustomDatePicker
        Me.gbDocuments = New System.Windows.Forms.GroupBox
        Me.DocumentNumberStart = New System.Windows.Forms.TextBox
        Me.DocumentNumberEnd = New System.Windows.Forms.TextBox
        Me.gbReport = New System.Windows.Forms.GroupBox
        Me.rbGranteeIndex = New System.Windows.Forms.RadioButton
        Me.rbGranteeIndexLegalSize = New System.Windows.Forms.RadioButton
        Me.rbTractIndex = New System.Windows.Forms.RadioButton
        Me.chkShowLegals = New System.Windows.Forms.CheckBox
        Me.rbDocumentReport = New System.Windows.Forms.RadioButton
        Me.btnPreview = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.gbDates.SuspendLayout()
        Me.gbDocuments.SuspendLayout()
        Me.gbReport.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbDates
        '
        Me.gbDates.Controls.Add(Me.StartDate)
        Me.gbDates.Controls.Add(Me.EndDate)
        Me.gbDates.Location = New System.Drawing.Point(12, 12)
        Me.gbDates.Name = "gbDates"
        Me.gbDates.Size = New System.Drawing.Size(340, 55)
        Me.gbDates.TabIndex = 0
        Me.gbDates.TabStop = False
        Me.gbDates.Text = "Record Dates (From - To)"
        '
        'StartDate
        '
        Me.StartDate.DefaultDate = "T"
        Me.StartDate.Location = New System.Drawing.Point(15, 22)
        Me.StartDate.Name = "StartDate"
        Me.StartDate.Size = New System.Drawing.Size(151, 20)
        Me.StartDate.TabIndex = 0
        '
        'EndDate
        '
        Me.EndDate.DefaultDate = "T"
        Me.EndDate.Location = New System.Drawing.Point(174, 22)
        Me.EndDate.Name = "EndDate"
        Me.EndDate.Size = New System.Drawing.Size(151, 20)
        Me.EndDate.TabIndex = 1
        '
        'gbDocuments
        '
        Me.gbDocuments.Controls.Add(Me.DocumentNumberStart)
        Me.gbDocuments.Controls.Add(Me.DocumentNumberEnd)
        Me.gbDocuments.Location = New System.Drawing.Point(12, 73)
        Me.gbDocuments.Name = "gbDocuments"
        Me.gbDocuments.Size = New System.Drawing.Size(340, 55)
        Me.gbDocuments.TabIndex = 1
        Me.gbDocuments.TabStop = False
        Me.gbDocuments.Text = "Document Numbers (From - To)"
        '
        'DocumentNumberStart
        '
        Me.DocumentNumberStart.Location = New System.Drawing.Point(15, 22)
        Me.DocumentNumberStart.Name = "DocumentNumberStart"
        Me.DocumentNumberStart.Size = New System.Drawing.Size(151, 20)
        Me.DocumentNumberStart.TabIndex = 0
        '
        'DocumentNumberEnd
        '
        Me.DocumentNumberEnd.Location = New System.Drawing.Point(174, 22)
        Me.DocumentNumberEnd.Name = "DocumentNumberEnd"
        Me.DocumentNumberEnd.Size = New System.Drawing.Size(151, 20)
        Me.DocumentNumberEnd.TabIndex = 1
        '
        'gbReport
        '
        Me.gbReport.Controls.Add(Me.rbGranteeIndex)
        Me.gbReport.Controls.Add(Me.rbGranteeIndexLegalSize)
        Me.gbReport.Controls.Add(Me.rbTractIndex)
        Me.gbReport.Controls.Add(Me.chkShowLegals)
        Me.gbReport.Controls.Add(Me.rbDocumentReport)
        Me.gbReport.Location = New System.Drawing.Point(12, 134)
        Me.gbReport.Name = "gbReport"
        Me.gbReport.Size = New System.Drawing.Size(340, 126)
        Me.gbReport.TabIndex = 2
        Me.gbReport.TabStop = False
        Me.gbReport.Text = "Report"
        '
        'rbGranteeIndex
        '
        Me.rbGranteeIndex.Text = "Grantee Index"
        Me.rbGranteeIndex.Checked = True
        Me.rbGranteeIndex.TabStop = True
        Me.rbGranteeIndex.Location = New System.Drawing.Point(15, 19)
        Me.rbGranteeIndex.Name = "rbGranteeIndex"
        Me.rbGranteeIndex.Size = New System.Drawing.Size(300, 20)
        Me.rbGranteeIndex.TabIndex = 0
        '
        'rbGranteeIndexLegalSize
        '
        Me.rbGranteeIndexLegalSize.Text = "Grantee Index (legal size)"
        Me.rbGranteeIndexLegalSize.Location = New System.Drawing.Point(15, 45)
        Me.rbGranteeIndexLegalSize.Name = "rbGranteeIndexLegalSize"
        Me.rbGranteeIndexLegalSize.Size = New System.Drawing.Size(300, 20)
        Me.rbGranteeIndexLegalSize.TabIndex = 1
        '
        'rbTractIndex
        '
        Me.rbTractIndex.Text = "Tract Index (legal size)"
        Me.rbTractIndex.Location = New System.Drawing.Point(15, 71)
        Me.rbTractIndex.Name = "rbTractIndex"
        Me.rbTractIndex.Size = New System.Drawing.Size(200, 20)
        Me.rbTractIndex.TabIndex = 2
        '
        'chkShowLegals
        '
        Me.chkShowLegals.Text = "Show legals"
        Me.chkShowLegals.Checked = True
        Me.chkShowLegals.Location = New System.Drawing.Point(220, 71)
        Me.chkShowLegals.Name = "chkShowLegals"
        Me.chkShowLegals.Size = New System.Drawing.Size(100, 20)
        Me.chkShowLegals.TabIndex = 3
        '
        'rbDocumentReport
        '
        Me.rbDocumentReport.Text = "Document Report (each document in full)"
        Me.rbDocumentReport.Location = New System.Drawing.Point(15, 97)
        Me.rbDocumentReport.Name = "rbDocumentReport"
        Me.rbDocumentReport.Size = New System.Drawing.Size(300, 20)
        Me.rbDocumentReport.TabIndex = 4
        '
        'btnPreview
        '
        Me.btnPreview.Location = New System.Drawing.Point(196, 272)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(75, 23)
        Me.btnPreview.TabIndex = 3
        Me.btnPreview.Text = "Preview"
        Me.btnPreview.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(277, 272)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "Close"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'IndexReportForm
        '
        Me.AcceptButton = Me.btnPreview
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(364, 308)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnPreview)
        Me.Controls.Add(Me.gbReport)
        Me.Controls.Add(Me.gbDocuments)
        Me.Controls.Add(Me.gbDates)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "IndexReportForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Index Report"
        Me.gbDates.ResumeLayout(False)
        Me.gbDocuments.ResumeLayout(False)
        Me.gbReport.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbDates As System.Windows.Forms.GroupBox
    Friend WithEvents StartDate As BrateNo.CustomDatePicker
    Friend WithEvents EndDate As BrateNo.CustomDatePicker
    Friend WithEvents gbDocuments As System.Windows.Forms.GroupBox
    Friend WithEvents DocumentNumberStart As System.Windows.Forms.TextBox
    Friend WithEvents DocumentNumberEnd As System.Windows.Forms.TextBox
    Friend WithEvents gbReport As System.Windows.Forms.GroupBox
    Friend WithEvents rbGranteeIndex As System.Windows.Forms.RadioButton
    Friend WithEvents rbGranteeIndexLegalSize As System.Windows.Forms.RadioButton
    Friend WithEvents rbTractIndex As System.Windows.Forms.RadioButton
    Friend WithEvents chkShowLegals As System.Windows.Forms.CheckBox
    Friend WithEvents rbDocumentReport As System.Windows.Forms.RadioButton
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
End Namespace
