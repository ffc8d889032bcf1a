Namespace BrateNo.Forms.ReportDialogs

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MortgageRegistrationReportForm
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
        Me.gbYear = New System.Windows.Forms.GroupBox
        Me.nudYear = New System.Windows.Forms.NumericUpDown
        Me.CertificationDate = New BrateNo.CustomDatePicker
        Me.gbLabels = New System.Windows.Forms.GroupBox
        Me.txtMortgageFeesLabel = New System.Windows.Forms.TextBox
        Me.txtHeritageTrustLabel = New System.Windows.Forms.TextBox
        Me.btnPreview = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.gbYear.SuspendLayout()
        Me.gbLabels.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbYear
        '
        Me.gbYear.Controls.Add(Me.nudYear)
        Me.gbYear.Controls.Add(Me.CertificationDate)
        Me.gbYear.Location = New System.Drawing.Point(12, 12)
        Me.gbYear.Name = "gbYear"
        Me.gbYear.Size = New System.Drawing.Size(340, 55)
        Me.gbYear.TabIndex = 0
        Me.gbYear.TabStop = False
        Me.gbYear.Text = "Year and Certification Date"
        '
        'nudYear
        '
        Me.nudYear.Maximum = New Decimal(New Integer() {2100, 0, 0, 0})
        Me.nudYear.Minimum = New Decimal(New Integer() {1900, 0, 0, 0})
        Me.nudYear.Value = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.nudYear.Location = New System.Drawing.Point(15, 22)
        Me.nudYear.Name = "nudYear"
        Me.nudYear.Size = New System.Drawing.Size(80, 20)
        Me.nudYear.TabIndex = 0
        '
        'CertificationDate
        '
        Me.CertificationDate.DefaultDate = "T"
        Me.CertificationDate.Location = New System.Drawing.Point(174, 22)
        Me.CertificationDate.Name = "CertificationDate"
        Me.CertificationDate.Size = New System.Drawing.Size(151, 20)
        Me.CertificationDate.TabIndex = 1
        '
        'gbLabels
        '
        Me.gbLabels.Controls.Add(Me.txtMortgageFeesLabel)
        Me.gbLabels.Controls.Add(Me.txtHeritageTrustLabel)
        Me.gbLabels.Location = New System.Drawing.Point(12, 73)
        Me.gbLabels.Name = "gbLabels"
        Me.gbLabels.Size = New System.Drawing.Size(340, 55)
        Me.gbLabels.TabIndex = 1
        Me.gbLabels.TabStop = False
        Me.gbLabels.Text = "Fee Column Captions (Registration - Heritage Trust)"
        '
        'txtMortgageFeesLabel
        '
        Me.txtMortgageFeesLabel.Text = "0.20%"
        Me.txtMortgageFeesLabel.Location = New System.Drawing.Point(15, 22)
        Me.txtMortgageFeesLabel.Name = "txtMortgageFeesLabel"
        Me.txtMortgageFeesLabel.Size = New System.Drawing.Size(151, 20)
        Me.txtMortgageFeesLabel.TabIndex = 0
        '
        'txtHeritageTrustLabel
        '
        Me.txtHeritageTrustLabel.Text = "$1 per page"
        Me.txtHeritageTrustLabel.Location = New System.Drawing.Point(174, 22)
        Me.txtHeritageTrustLabel.Name = "txtHeritageTrustLabel"
        Me.txtHeritageTrustLabel.Size = New System.Drawing.Size(151, 20)
        Me.txtHeritageTrustLabel.TabIndex = 1
        '
        'btnPreview
        '
        Me.btnPreview.Location = New System.Drawing.Point(196, 140)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(75, 23)
        Me.btnPreview.TabIndex = 2
        Me.btnPreview.Text = "Preview"
        Me.btnPreview.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(277, 140)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Close"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'MortgageRegistrationReportForm
        '
        Me.AcceptButton = Me.btnPreview
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(364, 176)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnPreview)
        Me.Controls.Add(Me.gbLabels)
        Me.Controls.Add(Me.gbYear)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MortgageRegistrationReportForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Mortgage Registration Report"
        Me.gbYear.ResumeLayout(False)
        Me.gbLabels.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbYear As System.Windows.Forms.GroupBox
    Friend WithEvents nudYear As System.Windows.Forms.NumericUpDown
    Friend WithEvents CertificationDate As BrateNo.CustomDatePicker
    Friend WithEvents gbLabels As System.Windows.Forms.GroupBox
    Friend WithEvents txtMortgageFeesLabel As System.Windows.Forms.TextBox
    Friend WithEvents txtHeritageTrustLabel As System.Windows.Forms.TextBox
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
End Namespace
