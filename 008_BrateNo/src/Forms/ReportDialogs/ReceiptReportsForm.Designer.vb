Namespace BrateNo.Forms.ReportDialogs

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReceiptReportsForm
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
        Me.gbReceipts = New System.Windows.Forms.GroupBox
        Me.BeginReceiptNumber = New System.Windows.Forms.TextBox
        Me.EndReceiptNumber = New System.Windows.Forms.TextBox
        Me.gbBasis = New System.Windows.Forms.GroupBox
        Me.rbAllReceipts = New System.Windows.Forms.RadioButton
        Me.rbCashBasis = New System.Windows.Forms.RadioButton
        Me.rbAccrual = New System.Windows.Forms.RadioButton
        Me.gbReport = New System.Windows.Forms.GroupBox
        Me.rbByReceipt = New System.Windows.Forms.RadioButton
        Me.rbByDay = New System.Windows.Forms.RadioButton
        Me.rbByMonth = New System.Windows.Forms.RadioButton
        Me.rbAdjustments = New System.Windows.Forms.RadioButton
        Me.btnPreview = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.gbDates.SuspendLayout()
        Me.gbReceipts.SuspendLayout()
        Me.gbBasis.SuspendLayout()
        Me.gbReport.SuspendLayout()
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
        Me.gbDates.Text = "Receipt Dates (From - To)"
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
        'gbReceipts
        '
        Me.gbReceipts.Controls.Add(Me.BeginReceiptNumber)
        Me.gbReceipts.Controls.Add(Me.EndReceiptNumber)
        Me.gbReceipts.Location = New System.Drawing.Point(12, 73)
        Me.gbReceipts.Name = "gbReceipts"
        Me.gbReceipts.Size = New System.Drawing.Size(340, 55)
        Me.gbReceipts.TabIndex = 1
        Me.gbReceipts.TabStop = False
        Me.gbReceipts.Text = "Receipt Numbers (From - To)"
        '
        'BeginReceiptNumber
        '
        Me.BeginReceiptNumber.Location = New System.Drawing.Point(15, 22)
        Me.BeginReceiptNumber.Name = "BeginReceiptNumber"
        Me.BeginReceiptNumber.Size = New System.Drawing.Size(151, 20)
        Me.BeginReceiptNumber.TabIndex = 0
        '
        'EndReceiptNumber
        '
        Me.EndReceiptNumber.Location = New System.Drawing.Point(174, 22)
        Me.EndReceiptNumber.Name = "EndReceiptNumber"
        Me.EndReceiptNumber.Size = New System.Drawing.Size(151, 20)
        Me.EndReceiptNumber.TabIndex = 1
        '
        'gbBasis
        '
        Me.gbBasis.Controls.Add(Me.rbAllReceipts)
        Me.gbBasis.Controls.Add(Me.rbCashBasis)
        Me.gbBasis.Controls.Add(Me.rbAccrual)
        Me.gbBasis.Location = New System.Drawing.Point(12, 134)
        Me.gbBasis.Name = "gbBasis"
        Me.gbBasis.Size = New System.Drawing.Size(340, 50)
        Me.gbBasis.TabIndex = 2
        Me.gbBasis.TabStop = False
        Me.gbBasis.Text = "Receipts"
        '
        'rbAllReceipts
        '
        Me.rbAllReceipts.Text = "All"
        Me.rbAllReceipts.Checked = True
        Me.rbAllReceipts.TabStop = True
        Me.rbAllReceipts.Location = New System.Drawing.Point(15, 19)
        Me.rbAllReceipts.Name = "rbAllReceipts"
        Me.rbAllReceipts.Size = New System.Drawing.Size(90, 20)
        Me.rbAllReceipts.TabIndex = 0
        '
        'rbCashBasis
        '
        Me.rbCashBasis.Text = "Cash basis"
        Me.rbCashBasis.Location = New System.Drawing.Point(110, 19)
        Me.rbCashBasis.Name = "rbCashBasis"
        Me.rbCashBasis.Size = New System.Drawing.Size(100, 20)
        Me.rbCashBasis.TabIndex = 1
        '
        'rbAccrual
        '
        Me.rbAccrual.Text = "Accrual"
        Me.rbAccrual.Location = New System.Drawing.Point(220, 19)
        Me.rbAccrual.Name = "rbAccrual"
        Me.rbAccrual.Size = New System.Drawing.Size(100, 20)
        Me.rbAccrual.TabIndex = 2
        '
        'gbReport
        '
        Me.gbReport.Controls.Add(Me.rbByReceipt)
        Me.gbReport.Controls.Add(Me.rbByDay)
        Me.gbReport.Controls.Add(Me.rbByMonth)
        Me.gbReport.Controls.Add(Me.rbAdjustments)
        Me.gbReport.Location = New System.Drawing.Point(12, 190)
        Me.gbReport.Name = "gbReport"
        Me.gbReport.Size = New System.Drawing.Size(340, 75)
        Me.gbReport.TabIndex = 3
        Me.gbReport.TabStop = False
        Me.gbReport.Text = "Report"
        '
        'rbByReceipt
        '
        Me.rbByReceipt.Text = "Revenue Summary by Receipt"
        Me.rbByReceipt.Location = New System.Drawing.Point(15, 19)
        Me.rbByReceipt.Name = "rbByReceipt"
        Me.rbByReceipt.Size = New System.Drawing.Size(160, 20)
        Me.rbByReceipt.TabIndex = 0
        '
        'rbByDay
        '
        Me.rbByDay.Text = "Revenue Summary by Day"
        Me.rbByDay.Checked = True
        Me.rbByDay.TabStop = True
        Me.rbByDay.Location = New System.Drawing.Point(174, 19)
        Me.rbByDay.Name = "rbByDay"
        Me.rbByDay.Size = New System.Drawing.Size(160, 20)
        Me.rbByDay.TabIndex = 1
        '
        'rbByMonth
        '
        Me.rbByMonth.Text = "Revenue Summary by Month"
        Me.rbByMonth.Location = New System.Drawing.Point(15, 45)
        Me.rbByMonth.Name = "rbByMonth"
        Me.rbByMonth.Size = New System.Drawing.Size(160, 20)
        Me.rbByMonth.TabIndex = 2
        '
        'rbAdjustments
        '
        Me.rbAdjustments.Text = "Receipt Adjustments"
        Me.rbAdjustments.Location = New System.Drawing.Point(174, 45)
        Me.rbAdjustments.Name = "rbAdjustments"
        Me.rbAdjustments.Size = New System.Drawing.Size(160, 20)
        Me.rbAdjustments.TabIndex = 3
        '
        'btnPreview
        '
        Me.btnPreview.Location = New System.Drawing.Point(196, 277)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(75, 23)
        Me.btnPreview.TabIndex = 4
        Me.btnPreview.Text = "Preview"
        Me.btnPreview.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(277, 277)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "Close"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'ReceiptReportsForm
        '
        Me.AcceptButton = Me.btnPreview
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(364, 313)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnPreview)
        Me.Controls.Add(Me.gbReport)
        Me.Controls.Add(Me.gbBasis)
        Me.Controls.Add(Me.gbReceipts)
        Me.Controls.Add(Me.gbDates)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ReceiptReportsForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Receipt Reports"
        Me.gbDates.ResumeLayout(False)
        Me.gbReceipts.ResumeLayout(False)
        Me.gbBasis.ResumeLayout(False)
        Me.gbReport.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbDates As System.Windows.Forms.GroupBox
    Friend WithEvents BeginDate As BrateNo.CustomDatePicker
    Friend WithEvents EndDate As BrateNo.CustomDatePicker
    Friend WithEvents gbReceipts As System.Windows.Forms.GroupBox
    Friend WithEvents BeginReceiptNumber As System.Windows.Forms.TextBox
    Friend WithEvents EndReceiptNumber As System.Windows.Forms.TextBox
    Friend WithEvents gbBasis As System.Windows.Forms.GroupBox
    Friend WithEvents rbAllReceipts As System.Windows.Forms.RadioButton
    Friend WithEvents rbCashBasis As System.Windows.Forms.RadioButton
    Friend WithEvents rbAccrual As System.Windows.Forms.RadioButton
    Friend WithEvents gbReport As System.Windows.Forms.GroupBox
    Friend WithEvents rbByReceipt As System.Windows.Forms.RadioButton
    Friend WithEvents rbByDay As System.Windows.Forms.RadioButton
    Friend WithEvents rbByMonth As System.Windows.Forms.RadioButton
    Friend WithEvents rbAdjustments As System.Windows.Forms.RadioButton
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
End Namespace
