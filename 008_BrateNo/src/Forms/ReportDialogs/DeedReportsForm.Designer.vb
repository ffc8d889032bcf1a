Namespace BrateNo.Forms.ReportDialogs

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DeedReportsForm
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
        Me.gbDate = New System.Windows.Forms.GroupBox
        Me.RecordDate = New BrateNo.CustomDatePicker
        Me.chkMonthly = New System.Windows.Forms.CheckBox
        Me.gbOptions = New System.Windows.Forms.GroupBox
        Me.chkManufacturedHomes = New System.Windows.Forms.CheckBox
        Me.chkShowParties = New System.Windows.Forms.CheckBox
        Me.btnPreview = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.gbDate.SuspendLayout()
        Me.gbOptions.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbDate
        '
        Me.gbDate.Controls.Add(Me.RecordDate)
        Me.gbDate.Controls.Add(Me.chkMonthly)
        Me.gbDate.Location = New System.Drawing.Point(12, 12)
        Me.gbDate.Name = "gbDate"
        Me.gbDate.Size = New System.Drawing.Size(340, 55)
        Me.gbDate.TabIndex = 0
        Me.gbDate.TabStop = False
        Me.gbDate.Text = "Record Date"
        '
        'RecordDate
        '
        Me.RecordDate.DefaultDate = "T"
        Me.RecordDate.Location = New System.Drawing.Point(15, 22)
        Me.RecordDate.Name = "RecordDate"
        Me.RecordDate.Size = New System.Drawing.Size(151, 20)
        Me.RecordDate.TabIndex = 0
        '
        'chkMonthly
        '
        Me.chkMonthly.Text = "The whole month"
        Me.chkMonthly.Location = New System.Drawing.Point(174, 22)
        Me.chkMonthly.Name = "chkMonthly"
        Me.chkMonthly.Size = New System.Drawing.Size(150, 20)
        Me.chkMonthly.TabIndex = 1
        '
        'gbOptions
        '
        Me.gbOptions.Controls.Add(Me.chkManufacturedHomes)
        Me.gbOptions.Controls.Add(Me.chkShowParties)
        Me.gbOptions.Location = New System.Drawing.Point(12, 73)
        Me.gbOptions.Name = "gbOptions"
        Me.gbOptions.Size = New System.Drawing.Size(340, 75)
        Me.gbOptions.TabIndex = 1
        Me.gbOptions.TabStop = False
        Me.gbOptions.Text = "Options"
        '
        'chkManufacturedHomes
        '
        Me.chkManufacturedHomes.Text = "Manufactured homes"
        Me.chkManufacturedHomes.Location = New System.Drawing.Point(15, 19)
        Me.chkManufacturedHomes.Name = "chkManufacturedHomes"
        Me.chkManufacturedHomes.Size = New System.Drawing.Size(300, 20)
        Me.chkManufacturedHomes.TabIndex = 0
        '
        'chkShowParties
        '
        Me.chkShowParties.Text = "Show parties on Schedule B"
        Me.chkShowParties.Location = New System.Drawing.Point(15, 45)
        Me.chkShowParties.Name = "chkShowParties"
        Me.chkShowParties.Size = New System.Drawing.Size(300, 20)
        Me.chkShowParties.TabIndex = 1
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
        'DeedReportsForm
        '
        Me.AcceptButton = Me.btnPreview
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(364, 196)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnPreview)
        Me.Controls.Add(Me.gbOptions)
        Me.Controls.Add(Me.gbDate)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DeedReportsForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Deed Reports"
        Me.gbDate.ResumeLayout(False)
        Me.gbOptions.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbDate As System.Windows.Forms.GroupBox
    Friend WithEvents RecordDate As BrateNo.CustomDatePicker
    Friend WithEvents chkMonthly As System.Windows.Forms.CheckBox
    Friend WithEvents gbOptions As System.Windows.Forms.GroupBox
    Friend WithEvents chkManufacturedHomes As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowParties As System.Windows.Forms.CheckBox
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
End Namespace
