Namespace BrateNo.Forms.ReportDialogs

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AccountBalancesReportForm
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
        Me.gbCustomer = New System.Windows.Forms.GroupBox
        Me.cboCustomer = New System.Windows.Forms.ComboBox
        Me.gbDates = New System.Windows.Forms.GroupBox
        Me.EffectiveDate = New BrateNo.CustomDatePicker
        Me.gbReport = New System.Windows.Forms.GroupBox
        Me.rbBalances = New System.Windows.Forms.RadioButton
        Me.rbOpenItems = New System.Windows.Forms.RadioButton
        Me.cboSortBy = New System.Windows.Forms.ComboBox
        Me.btnPreview = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.gbCustomer.SuspendLayout()
        Me.gbDates.SuspendLayout()
        Me.gbReport.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbCustomer
        '
        Me.gbCustomer.Controls.Add(Me.cboCustomer)
        Me.gbCustomer.Location = New System.Drawing.Point(12, 12)
        Me.gbCustomer.Name = "gbCustomer"
        Me.gbCustomer.Size = New System.Drawing.Size(340, 55)
        Me.gbCustomer.TabIndex = 0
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
        'gbDates
        '
        Me.gbDates.Controls.Add(Me.EffectiveDate)
        Me.gbDates.Location = New System.Drawing.Point(12, 73)
        Me.gbDates.Name = "gbDates"
        Me.gbDates.Size = New System.Drawing.Size(340, 55)
        Me.gbDates.TabIndex = 1
        Me.gbDates.TabStop = False
        Me.gbDates.Text = "Effective Date"
        '
        'EffectiveDate
        '
        Me.EffectiveDate.DefaultDate = "T"
        Me.EffectiveDate.Location = New System.Drawing.Point(15, 22)
        Me.EffectiveDate.Name = "EffectiveDate"
        Me.EffectiveDate.Size = New System.Drawing.Size(151, 20)
        Me.EffectiveDate.TabIndex = 0
        '
        'gbReport
        '
        Me.gbReport.Controls.Add(Me.rbBalances)
        Me.gbReport.Controls.Add(Me.rbOpenItems)
        Me.gbReport.Controls.Add(Me.cboSortBy)
        Me.gbReport.Location = New System.Drawing.Point(12, 134)
        Me.gbReport.Name = "gbReport"
        Me.gbReport.Size = New System.Drawing.Size(340, 75)
        Me.gbReport.TabIndex = 2
        Me.gbReport.TabStop = False
        Me.gbReport.Text = "Report"
        '
        'rbBalances
        '
        Me.rbBalances.Checked = True
        Me.rbBalances.Location = New System.Drawing.Point(15, 19)
        Me.rbBalances.Name = "rbBalances"
        Me.rbBalances.Size = New System.Drawing.Size(150, 20)
        Me.rbBalances.TabIndex = 0
        Me.rbBalances.TabStop = True
        Me.rbBalances.Text = "Account Balances"
        '
        'rbOpenItems
        '
        Me.rbOpenItems.Location = New System.Drawing.Point(15, 45)
        Me.rbOpenItems.Name = "rbOpenItems"
        Me.rbOpenItems.Size = New System.Drawing.Size(150, 20)
        Me.rbOpenItems.TabIndex = 1
        Me.rbOpenItems.Text = "Open Items, sorted by"
        '
        'cboSortBy
        '
        Me.cboSortBy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSortBy.Items.AddRange(New Object() {"Receipt Date", "Receipt Number", "Document Number - asc", "Document Number - desc"})
        Me.cboSortBy.Location = New System.Drawing.Point(174, 44)
        Me.cboSortBy.Name = "cboSortBy"
        Me.cboSortBy.Size = New System.Drawing.Size(151, 21)
        Me.cboSortBy.TabIndex = 2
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
        'AccountBalancesReportForm
        '
        Me.AcceptButton = Me.btnPreview
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(364, 257)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnPreview)
        Me.Controls.Add(Me.gbReport)
        Me.Controls.Add(Me.gbDates)
        Me.Controls.Add(Me.gbCustomer)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AccountBalancesReportForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Account Balances"
        Me.gbCustomer.ResumeLayout(False)
        Me.gbDates.ResumeLayout(False)
        Me.gbReport.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbCustomer As System.Windows.Forms.GroupBox
    Friend WithEvents cboCustomer As System.Windows.Forms.ComboBox
    Friend WithEvents gbDates As System.Windows.Forms.GroupBox
    Friend WithEvents EffectiveDate As BrateNo.CustomDatePicker
    Friend WithEvents gbReport As System.Windows.Forms.GroupBox
    Friend WithEvents rbBalances As System.Windows.Forms.RadioButton
    Friend WithEvents rbOpenItems As System.Windows.Forms.RadioButton
    Friend WithEvents cboSortBy As System.Windows.Forms.ComboBox
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
End Namespace
