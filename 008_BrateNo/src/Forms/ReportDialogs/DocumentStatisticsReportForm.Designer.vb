Namespace BrateNo.Forms.ReportDialogs

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DocumentStatisticsReportForm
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
        Me.DateFrom = New BrateNo.CustomDatePicker
        Me.DateTo = New BrateNo.CustomDatePicker
        Me.gbDocuments = New System.Windows.Forms.GroupBox
        Me.DocumentFrom = New System.Windows.Forms.TextBox
        Me.DocumentTo = New System.Windows.Forms.TextBox
        Me.gbOptions = New System.Windows.Forms.GroupBox
        Me.chkExcludeDocsWithoutImage = New System.Windows.Forms.CheckBox
        Me.chkExcludeRestricted = New System.Windows.Forms.CheckBox
        Me.btnPreview = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.gbDates.SuspendLayout()
        Me.gbDocuments.SuspendLayout()
        Me.gbOptions.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbDates
        '
        Me.gbDates.Controls.Add(Me.DateFrom)
        Me.gbDates.Controls.Add(Me.DateTo)
        Me.gbDates.Location = New System.Drawing.Point(12, 12)
        Me.gbDates.Name = "gbDates"
        Me.gbDates.Size = New System.Drawing.Size(340, 55)
        Me.gbDates.TabIndex = 0
        Me.gbDates.TabStop = False
        Me.gbDates.Text = "Record Dates (From - To)"
        '
        'DateFrom
        '
        Me.DateFrom.Location = New System.Drawing.Point(15, 22)
        Me.DateFrom.Name = "DateFrom"
        Me.DateFrom.Size = New System.Drawing.Size(151, 20)
        Me.DateFrom.TabIndex = 0
        '
        'DateTo
        '
        Me.DateTo.Location = New System.Drawing.Point(174, 22)
        Me.DateTo.Name = "DateTo"
        Me.DateTo.Size = New System.Drawing.Size(151, 20)
        Me.DateTo.TabIndex = 1
        '
        'gbDocuments
        '
        Me.gbDocuments.Controls.Add(Me.DocumentFrom)
        Me.gbDocuments.Controls.Add(Me.DocumentTo)
        Me.gbDocuments.Location = New System.Drawing.Point(12, 73)
        Me.gbDocuments.Name = "gbDocuments"
        Me.gbDocuments.Size = New System.Drawing.Size(340, 55)
        Me.gbDocuments.TabIndex = 1
        Me.gbDocuments.TabStop = False
        Me.gbDocuments.Text = "Document Numbers (From - To)"
        '
        'DocumentFrom
        '
        Me.DocumentFrom.Location = New System.Drawing.Point(15, 22)
        Me.DocumentFrom.Name = "DocumentFrom"
        Me.DocumentFrom.Size = New System.Drawing.Size(151, 20)
        Me.DocumentFrom.TabIndex = 0
        '
        'DocumentTo
        '
        Me.DocumentTo.Location = New System.Drawing.Point(174, 22)
        Me.DocumentTo.Name = "DocumentTo"
        Me.DocumentTo.Size = New System.Drawing.Size(151, 20)
        Me.DocumentTo.TabIndex = 1
        '
        'gbOptions
        '
        Me.gbOptions.Controls.Add(Me.chkExcludeDocsWithoutImage)
        Me.gbOptions.Controls.Add(Me.chkExcludeRestricted)
        Me.gbOptions.Location = New System.Drawing.Point(12, 134)
        Me.gbOptions.Name = "gbOptions"
        Me.gbOptions.Size = New System.Drawing.Size(340, 75)
        Me.gbOptions.TabIndex = 2
        Me.gbOptions.TabStop = False
        Me.gbOptions.Text = "Options"
        '
        'chkExcludeDocsWithoutImage
        '
        Me.chkExcludeDocsWithoutImage.Text = "Exclude documents without images"
        Me.chkExcludeDocsWithoutImage.Location = New System.Drawing.Point(15, 19)
        Me.chkExcludeDocsWithoutImage.Name = "chkExcludeDocsWithoutImage"
        Me.chkExcludeDocsWithoutImage.Size = New System.Drawing.Size(300, 20)
        Me.chkExcludeDocsWithoutImage.TabIndex = 0
        '
        'chkExcludeRestricted
        '
        Me.chkExcludeRestricted.Text = "Exclude restricted documents"
        Me.chkExcludeRestricted.Location = New System.Drawing.Point(15, 45)
        Me.chkExcludeRestricted.Name = "chkExcludeRestricted"
        Me.chkExcludeRestricted.Size = New System.Drawing.Size(300, 20)
        Me.chkExcludeRestricted.TabIndex = 1
        '
        'btnPreview
        '
        Me.btnPreview.Location = New System.Drawing.Point(196, 221)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(75, 23)
        Me.btnPreview.TabIndex = 3
        Me.btnPreview.Text = "Preview"
        Me.btnPreview.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(277, 221)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "Close"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'DocumentStatisticsReportForm
        '
        Me.AcceptButton = Me.btnPreview
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(364, 257)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnPreview)
        Me.Controls.Add(Me.gbOptions)
        Me.Controls.Add(Me.gbDocuments)
        Me.Controls.Add(Me.gbDates)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DocumentStatisticsReportForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Document Statistics Report"
        Me.gbDates.ResumeLayout(False)
        Me.gbDocuments.ResumeLayout(False)
        Me.gbOptions.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbDates As System.Windows.Forms.GroupBox
    Friend WithEvents DateFrom As BrateNo.CustomDatePicker
    Friend WithEvents DateTo As BrateNo.CustomDatePicker
    Friend WithEvents gbDocuments As System.Windows.Forms.GroupBox
    Friend WithEvents DocumentFrom As System.Windows.Forms.TextBox
    Friend WithEvents DocumentTo As System.Windows.Forms.TextBox
    Friend WithEvents gbOptions As System.Windows.Forms.GroupBox
    Friend WithEvents chkExcludeDocsWithoutImage As System.Windows.Forms.CheckBox
    Friend WithEvents chkExcludeRestricted As System.Windows.Forms.CheckBox
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
End Namespace
