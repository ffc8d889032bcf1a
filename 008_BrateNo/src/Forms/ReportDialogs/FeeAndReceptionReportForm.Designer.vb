Namespace BrateNo.Forms.ReportDialogs

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FeeAndReceptionReportForm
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
        Me.BeginDate = New BrateNo.CustomDatePicker
        Me.EndDate = New BrateNo.CustomDatePicker
        Me.gbDocuments = New System.Windows.Forms.GroupBox
        Me.BeginDocumentNumber = New System.Windows.Forms.TextBox
        Me.EndDocumentNumber = New System.Windows.Forms.TextBox
        Me.gbCustomer = New System.Windows.Forms.GroupBox
        Me.cboCustomer = New System.Windows.Forms.ComboBox
        Me.gbSort = New System.Windows.Forms.GroupBox
        Me.rbSortDocumentNumber = New System.Windows.Forms.RadioButton
        Me.rbSortRecordDate = New System.Windows.Forms.RadioButton
        Me.rbSortBookAndPage = New System.Windows.Forms.RadioButton
        Me.gbShow = New System.Windows.Forms.GroupBox
        Me.chkShowAllParties = New System.Windows.Forms.CheckBox
        Me.chkShowAddresses = New System.Windows.Forms.CheckBox
        Me.chkShowLegals = New System.Windows.Forms.CheckBox
        Me.chkShowRelatedDocuments = New System.Windows.Forms.CheckBox
        Me.chkShowAccountBreakdown = New System.Windows.Forms.CheckBox
        Me.btnPreview = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.gbDates.SuspendLayout()
        Me.gbDocuments.SuspendLayout()
        Me.gbCustomer.SuspendLayout()
        Me.gbSort.SuspendLayout()
        Me.gbShow.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbDates
        '
        Me.gbDates.Controls.Add(Me.BeginDate)
        Me.gbDates.Controls.Add(Me.EndDate)
        Me.gbDates.Location = New System.Drawing.Point(12, 12)
        Me.gbDates.Name = "gbDates"
        Me.gbDates.Size = New System.Drawing.Size(340, 55)
        Me.gbDates.TabIndex = 0
        Me.gbDates.TabStop = False
        Me.gbDates.Text = "Record Dates (From - To)"
        '
        'BeginDate
        '
        Me.BeginDate.DefaultDate = "T"
        Me.BeginDate.Location = New System.Drawing.Point(15, 22)
        Me.BeginDate.Name = "BeginDate"
        Me.BeginDate.Size = New System.Drawing.Size(151, 20)
        Me.BeginDate.TabIndex = 0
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
        Me.gbDocuments.Controls.Add(Me.BeginDocumentNumber)
        Me.gbDocuments.Controls.Add(Me.EndDocumentNumber)
        Me.gbDocuments.Location = New System.Drawing.Point(12, 73)
        Me.gbDocuments.Name = "gbDocuments"
        Me.gbDocuments.Size = New System.Drawing.Size(340, 55)
        Me.gbDocuments.TabIndex = 1
        Me.gbDocuments.TabStop = False
        Me.gbDocuments.Text = "Document Numbers (From - To)"
        '
        'BeginDocumentNumber
        '
        Me.BeginDocumentNumber.Location = New System.Drawing.Point(15, 22)
        Me.BeginDocumentNumber.Name = "BeginDocumentNumber"
        Me.BeginDocumentNumber.Size = New System.Drawing.Size(151, 20)
        Me.BeginDocumentNumber.TabIndex = 0
        '
        'EndDocumentNumber
        '
        Me.EndDocumentNumber.Location = New System.Drawing.Point(174, 22)
        Me.EndDocumentNumber.Name = "EndDocumentNumber"
        Me.EndDocumentNumber.Size = New System.Drawing.Size(151, 20)
        Me.EndDocumentNumber.TabIndex = 1
        '
        'gbCustomer
        '
        Me.gbCustomer.Controls.Add(Me.cboCustomer)
        Me.gbCustomer.Location = New System.Drawing.Point(12, 134)
        Me.gbCustomer.Name = "gbCustomer"
        Me.gbCustomer.Size = New System.Drawing.Size(340, 55)
        Me.gbCustomer.TabIndex = 2
        Me.gbCustomer.TabStop = False
        Me.gbCustomer.Text = "Customer"
        '
        'cboCustomer
        '
        Me.cboCustomer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCustomer.Location = New System.Drawing.Point(15, 22)
        Me.cboCustomer.Name = "cboCustomer"
        Me.cboCustomer.Size = New System.Drawing.Size(310, 21)
        Me.cboCustomer.TabIndex = 0
        '
        'gbSort
        '
        Me.gbSort.Controls.Add(Me.rbSortDocumentNumber)
        Me.gbSort.Controls.Add(Me.rbSortRecordDate)
        Me.gbSort.Controls.Add(Me.rbSortBookAndPage)
        Me.gbSort.Location = New System.Drawing.Point(12, 195)
        Me.gbSort.Name = "gbSort"
        Me.gbSort.Size = New System.Drawing.Size(340, 50)
        Me.gbSort.TabIndex = 3
        Me.gbSort.TabStop = False
        Me.gbSort.Text = "Sort By"
        '
        'rbSortDocumentNumber
        '
        Me.rbSortDocumentNumber.Text = "Document #"
        Me.rbSortDocumentNumber.Checked = True
        Me.rbSortDocumentNumber.TabStop = True
        Me.rbSortDocumentNumber.Location = New System.Drawing.Point(15, 19)
        Me.rbSortDocumentNumber.Name = "rbSortDocumentNumber"
        Me.rbSortDocumentNumber.Size = New System.Drawing.Size(100, 20)
        Me.rbSortDocumentNumber.TabIndex = 0
        '
        'rbSortRecordDate
        '
        Me.rbSortRecordDate.Text = "Record Date"
        Me.rbSortRecordDate.Location = New System.Drawing.Point(120, 19)
        Me.rbSortRecordDate.Name = "rbSortRecordDate"
        Me.rbSortRecordDate.Size = New System.Drawing.Size(100, 20)
        Me.rbSortRecordDate.TabIndex = 1
        '
        'rbSortBookAndPage
        '
        Me.rbSortBookAndPage.Text = "Book && Page"
        Me.rbSortBookAndPage.Location = New System.Drawing.Point(225, 19)
        Me.rbSortBookAndPage.Name = "rbSortBookAndPage"
        Me.rbSortBookAndPage.Size = New System.Drawing.Size(100, 20)
        Me.rbSortBookAndPage.TabIndex = 2
        '
        'gbShow
        '
        Me.gbShow.Controls.Add(Me.chkShowAllParties)
        Me.gbShow.Controls.Add(Me.chkShowAddresses)
        Me.gbShow.Controls.Add(Me.chkShowLegals)
        Me.gbShow.Controls.Add(Me.chkShowRelatedDocuments)
        Me.gbShow.Controls.Add(Me.chkShowAccountBreakdown)
        Me.gbShow.Location = New System.Drawing.Point(12, 251)
        Me.gbShow.Name = "gbShow"
        Me.gbShow.Size = New System.Drawing.Size(340, 100)
        Me.gbShow.TabIndex = 4
        Me.gbShow.TabStop = False
        Me.gbShow.Text = "Show"
        '
        'chkShowAllParties
        '
        Me.chkShowAllParties.Text = "All parties"
        Me.chkShowAllParties.Checked = True
        Me.chkShowAllParties.Location = New System.Drawing.Point(15, 19)
        Me.chkShowAllParties.Name = "chkShowAllParties"
        Me.chkShowAllParties.Size = New System.Drawing.Size(150, 20)
        Me.chkShowAllParties.TabIndex = 0
        '
        'chkShowAddresses
        '
        Me.chkShowAddresses.Text = "Party addresses"
        Me.chkShowAddresses.Location = New System.Drawing.Point(174, 19)
        Me.chkShowAddresses.Name = "chkShowAddresses"
        Me.chkShowAddresses.Size = New System.Drawing.Size(150, 20)
        Me.chkShowAddresses.TabIndex = 1
        '
        'chkShowLegals
        '
        Me.chkShowLegals.Text = "Legals"
        Me.chkShowLegals.Checked = True
        Me.chkShowLegals.Location = New System.Drawing.Point(15, 45)
        Me.chkShowLegals.Name = "chkShowLegals"
        Me.chkShowLegals.Size = New System.Drawing.Size(150, 20)
        Me.chkShowLegals.TabIndex = 2
        '
        'chkShowRelatedDocuments
        '
        Me.chkShowRelatedDocuments.Text = "Related documents"
        Me.chkShowRelatedDocuments.Location = New System.Drawing.Point(174, 45)
        Me.chkShowRelatedDocuments.Name = "chkShowRelatedDocuments"
        Me.chkShowRelatedDocuments.Size = New System.Drawing.Size(150, 20)
        Me.chkShowRelatedDocuments.TabIndex = 3
        '
        'chkShowAccountBreakdown
        '
        Me.chkShowAccountBreakdown.Text = "Fees by account"
        Me.chkShowAccountBreakdown.Location = New System.Drawing.Point(15, 71)
        Me.chkShowAccountBreakdown.Name = "chkShowAccountBreakdown"
        Me.chkShowAccountBreakdown.Size = New System.Drawing.Size(150, 20)
        Me.chkShowAccountBreakdown.TabIndex = 4
        '
        'btnPreview
        '
        Me.btnPreview.Location = New System.Drawing.Point(196, 363)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(75, 23)
        Me.btnPreview.TabIndex = 5
        Me.btnPreview.Text = "Preview"
        Me.btnPreview.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(277, 363)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "Close"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'FeeAndReceptionReportForm
        '
        Me.AcceptButton = Me.btnPreview
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(364, 399)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnPreview)
        Me.Controls.Add(Me.gbShow)
        Me.Controls.Add(Me.gbSort)
        Me.Controls.Add(Me.gbCustomer)
        Me.Controls.Add(Me.gbDocuments)
        Me.Controls.Add(Me.gbDates)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FeeAndReceptionReportForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Fee & Reception Report"
        Me.gbDates.ResumeLayout(False)
        Me.gbDocuments.ResumeLayout(False)
        Me.gbCustomer.ResumeLayout(False)
        Me.gbSort.ResumeLayout(False)
        Me.gbShow.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbDates As System.Windows.Forms.GroupBox
    Friend WithEvents BeginDate As BrateNo.CustomDatePicker
    Friend WithEvents EndDate As BrateNo.CustomDatePicker
    Friend WithEvents gbDocuments As System.Windows.Forms.GroupBox
    Friend WithEvents BeginDocumentNumber As System.Windows.Forms.TextBox
    Friend WithEvents EndDocumentNumber As System.Windows.Forms.TextBox
    Friend WithEvents gbCustomer As System.Windows.Forms.GroupBox
    Friend WithEvents cboCustomer As System.Windows.Forms.ComboBox
    Friend WithEvents gbSort As System.Windows.Forms.GroupBox
    Friend WithEvents rbSortDocumentNumber As System.Windows.Forms.RadioButton
    Friend WithEvents rbSortRecordDate As System.Windows.Forms.RadioButton
    Friend WithEvents rbSortBookAndPage As System.Windows.Forms.RadioButton
    Friend WithEvents gbShow As System.Windows.Forms.GroupBox
    Friend WithEvents chkShowAllParties As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowAddresses As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowLegals As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowRelatedDocuments As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowAccountBreakdown As System.Windows.Forms.CheckBox
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
End Namespace
