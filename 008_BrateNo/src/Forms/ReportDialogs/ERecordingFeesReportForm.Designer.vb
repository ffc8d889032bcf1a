Namespace BrateNo.Forms.ReportDialogs

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ERecordingFeesReportForm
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
        Me.gbTaxes = New System.Windows.Forms.GroupBox
        Me.chkShowTrustTax = New System.Windows.Forms.CheckBox
        Me.chkShowMortgageTax = New System.Windows.Forms.CheckBox
        Me.btnPreview = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.gbDates.SuspendLayout()
        Me.gbTaxes.SuspendLayout()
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
        Me.gbDates.Text = "Receipt Dates (From - To)"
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
        'gbTaxes
        '
        Me.gbTaxes.Controls.Add(Me.chkShowTrustTax)
        Me.gbTaxes.Controls.Add(Me.chkShowMortgageTax)
        Me.gbTaxes.Location = New System.Drawing.Point(12, 73)
        Me.gbTaxes.Name = "gbTaxes"
        Me.gbTaxes.Size = New System.Drawing.Size(340, 75)
        Me.gbTaxes.TabIndex = 1
        Me.gbTaxes.TabStop = False
        Me.gbTaxes.Text = "Taxes"
        '
        'chkShowTrustTax
        '
        Me.chkShowTrustTax.Text = "Show trust tax"
        Me.chkShowTrustTax.Location = New System.Drawing.Point(15, 19)
        Me.chkShowTrustTax.Name = "chkShowTrustTax"
        Me.chkShowTrustTax.Size = New System.Drawing.Size(300, 20)
        Me.chkShowTrustTax.TabIndex = 0
        '
        'chkShowMortgageTax
        '
        Me.chkShowMortgageTax.Text = "Show mortgage and deed taxes"
        Me.chkShowMortgageTax.Location = New System.Drawing.Point(15, 45)
        Me.chkShowMortgageTax.Name = "chkShowMortgageTax"
        Me.chkShowMortgageTax.Size = New System.Drawing.Size(300, 20)
        Me.chkShowMortgageTax.TabIndex = 1
        '
        'btnPreview
        '
        Me.btnPreview.Location = New System.Drawing.Point(196, 160)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(75, 23)
        Me.btnPreview.TabIndex = 2
        Me.btnPreview.Text = "Preview"
        Me.btnPreview.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(277, 160)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Close"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'ERecordingFeesReportForm
        '
        Me.AcceptButton = Me.btnPreview
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(364, 196)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnPreview)
        Me.Controls.Add(Me.gbTaxes)
        Me.Controls.Add(Me.gbDates)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ERecordingFeesReportForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "eRecording Fees Report"
        Me.gbDates.ResumeLayout(False)
        Me.gbTaxes.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbDates As System.Windows.Forms.GroupBox
    Friend WithEvents StartDate As BrateNo.CustomDatePicker
    Friend WithEvents EndDate As BrateNo.CustomDatePicker
    Friend WithEvents gbTaxes As System.Windows.Forms.GroupBox
    Friend WithEvents chkShowTrustTax As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowMortgageTax As System.Windows.Forms.CheckBox
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
End Namespace
