Namespace BrateNo.Forms.ReportDialogs
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserPrintsReportForm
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
	Friend WithEvents btnPreview As System.Windows.Forms.Button
	Friend WithEvents btnCancel As System.Windows.Forms.Button

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.btnPreview = New System.Windows.Forms.Button()
		Me.btnCancel = New System.Windows.Forms.Button()
		Me.GroupBox1 = New System.Windows.Forms.GroupBox()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.ComboBoxUsers = New System.Windows.Forms.ComboBox()
		Me.gbOptions = New System.Windows.Forms.GroupBox()
		Me.radDetail = New System.Windows.Forms.RadioButton()
		Me.radSummary = New System.Windows.Forms.RadioButton()
		Me.gbDateRange = New System.Windows.Forms.GroupBox()
		Me.txtStartTime = New System.Windows.Forms.TextBox()
		Me.txtEndTime = New System.Windows.Forms.TextBox()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.PrintDateFromPicker = New BrateNo.CustomDatePicker()
		Me.PrintDateToPicker = New BrateNo.CustomDatePicker()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.GroupBox1.SuspendLayout()
		Me.gbOptions.SuspendLayout()
		Me.gbDateRange.SuspendLayout()
		Me.SuspendLayout()
		'
		'btnPreview
		'
		Me.btnPreview.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnPreview.Location = New System.Drawing.Point(174, 282)
		Me.btnPreview.Name = "btnPreview"
		Me.btnPreview.Size = New System.Drawing.Size(75, 23)
		Me.btnPreview.TabIndex = 3
		Me.btnPreview.Text = "Preview"
		Me.btnPreview.UseVisualStyleBackColor = True
		'
		'btnCancel
		'
		Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.btnCancel.Location = New System.Drawing.Point(261, 282)
		Me.btnCancel.Name = "btnCancel"
		Me.btnCancel.Size = New System.Drawing.Size(75, 23)
		Me.btnCancel.TabIndex = 4
		Me.btnCancel.Text = "Cancel"
		Me.btnCancel.UseVisualStyleBackColor = True
		'
		'GroupBox1
		'
		Me.GroupBox1.Controls.Add(Me.Label8)
		Me.GroupBox1.Controls.Add(Me.ComboBoxUsers)
		Me.GroupBox1.Location = New System.Drawing.Point(13, 131)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Size = New System.Drawing.Size(324, 65)
		Me.GroupBox1.TabIndex = 1
		Me.GroupBox1.TabStop = False
		Me.GroupBox1.Text = "Filter By"
		'
		'Label8
		'
		Me.Label8.AutoSize = True
		Me.Label8.Location = New System.Drawing.Point(4, 18)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(32, 13)
		Me.Label8.TabIndex = 4
		Me.Label8.Text = "User:"
		'
		'ComboBoxUsers
		'
		Me.ComboBoxUsers.FormattingEnabled = True
		Me.ComboBoxUsers.Location = New System.Drawing.Point(6, 35)
		Me.ComboBoxUsers.Name = "ComboBoxUsers"
		Me.ComboBoxUsers.Size = New System.Drawing.Size(207, 21)
		Me.ComboBoxUsers.TabIndex = 3
		'
		'gbOptions
		'
		Me.gbOptions.Controls.Add(Me.radDetail)
		Me.gbOptions.Controls.Add(Me.radSummary)
		Me.gbOptions.Location = New System.Drawing.Point(12, 199)
		Me.gbOptions.Name = "gbOptions"
		Me.gbOptions.Size = New System.Drawing.Size(324, 72)
		Me.gbOptions.TabIndex = 2
		Me.gbOptions.TabStop = False
		Me.gbOptions.Text = "Report Options"
		'
		'radDetail
		'
		Me.radDetail.AutoSize = True
		Me.radDetail.Location = New System.Drawing.Point(21, 45)
		Me.radDetail.Name = "radDetail"
		Me.radDetail.Size = New System.Drawing.Size(52, 17)
		Me.radDetail.TabIndex = 1
		Me.radDetail.Text = "Detail"
		Me.radDetail.UseVisualStyleBackColor = True
		'
		'radSummary
		'
		Me.radSummary.AutoSize = True
		Me.radSummary.Location = New System.Drawing.Point(21, 22)
		Me.radSummary.Name = "radSummary"
		Me.radSummary.Size = New System.Drawing.Size(68, 17)
		Me.radSummary.TabIndex = 0
		Me.radSummary.Text = "Summary"
		Me.radSummary.UseVisualStyleBackColor = True
		'
		'gbDateRange
		'
		Me.gbDateRange.Controls.Add(Me.txtStartTime)
		Me.gbDateRange.Controls.Add(Me.txtEndTime)
		Me.gbDateRange.Controls.Add(Me.Label4)
		Me.gbDateRange.Controls.Add(Me.Label3)
		Me.gbDateRange.Controls.Add(Me.PrintDateFromPicker)
		Me.gbDateRange.Controls.Add(Me.PrintDateToPicker)
		Me.gbDateRange.Controls.Add(Me.Label2)
		Me.gbDateRange.Controls.Add(Me.Label1)
		Me.gbDateRange.Location = New System.Drawing.Point(12, 25)
		Me.gbDateRange.Name = "gbDateRange"
		Me.gbDateRange.Size = New System.Drawing.Size(324, 103)
		Me.gbDateRange.TabIndex = 0
		Me.gbDateRange.TabStop = False
		Me.gbDateRange.Text = "Date Range"
		'
		'txtStartTime
		'
		Me.txtStartTime.Location = New System.Drawing.Point(6, 75)
		Me.txtStartTime.Name = "txtStartTime"
		Me.txtStartTime.Size = New System.Drawing.Size(127, 20)
		Me.txtStartTime.TabIndex = 2
		'
		'txtEndTime
		'
		Me.txtEndTime.Location = New System.Drawing.Point(162, 75)
		Me.txtEndTime.Name = "txtEndTime"
		Me.txtEndTime.Size = New System.Drawing.Size(128, 20)
		Me.txtEndTime.TabIndex = 3
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.Location = New System.Drawing.Point(159, 59)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(55, 13)
		Me.Label4.TabIndex = 6
		Me.Label4.Text = "End Time:"
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.Location = New System.Drawing.Point(3, 59)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(58, 13)
		Me.Label3.TabIndex = 4
		Me.Label3.Text = "Start Time:"
		'
		'PrintDateFromPicker
		'
		Me.PrintDateFromPicker.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.PrintDateFromPicker.Date = New System.Nullable(Of Date)()
		Me.PrintDateFromPicker.DefaultDate = Nothing
		Me.PrintDateFromPicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PrintDateFromPicker.Location = New System.Drawing.Point(6, 36)
		Me.PrintDateFromPicker.Name = "PrintDateFromPicker"
		Me.PrintDateFromPicker.Size = New System.Drawing.Size(150, 20)
		Me.PrintDateFromPicker.TabIndex = 0
		'
		'PrintDateToPicker
		'
		Me.PrintDateToPicker.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.PrintDateToPicker.Date = New System.Nullable(Of Date)()
		Me.PrintDateToPicker.DefaultDate = Nothing
		Me.PrintDateToPicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PrintDateToPicker.Location = New System.Drawing.Point(162, 36)
		Me.PrintDateToPicker.Name = "PrintDateToPicker"
		Me.PrintDateToPicker.Size = New System.Drawing.Size(150, 20)
		Me.PrintDateToPicker.TabIndex = 1
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.Location = New System.Drawing.Point(159, 20)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(23, 13)
		Me.Label2.TabIndex = 2
		Me.Label2.Text = "To:"
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.Location = New System.Drawing.Point(3, 20)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(33, 13)
		Me.Label1.TabIndex = 0
		Me.Label1.Text = "From:"
		'
		'UserPrintsReportForm
		'
		Me.AcceptButton = Me.btnPreview
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.CancelButton = Me.btnCancel
		Me.ClientSize = New System.Drawing.Size(351, 317)
		Me.Controls.Add(Me.GroupBox1)
		Me.Controls.Add(Me.gbOptions)
		Me.Controls.Add(Me.gbDateRange)
		Me.Controls.Add(Me.btnCancel)
		Me.Controls.Add(Me.btnPreview)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "UserPrintsReportForm"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Print Statistics - User Prints"
		Me.GroupBox1.ResumeLayout(False)
		Me.GroupBox1.PerformLayout()
		Me.gbOptions.ResumeLayout(False)
		Me.gbOptions.PerformLayout()
		Me.gbDateRange.ResumeLayout(False)
		Me.gbDateRange.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents gbDateRange As System.Windows.Forms.GroupBox
	Friend WithEvents PrintDateFromPicker As BrateNo.CustomDatePicker
	Friend WithEvents PrintDateToPicker As BrateNo.CustomDatePicker
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents gbOptions As System.Windows.Forms.GroupBox
	Friend WithEvents radDetail As System.Windows.Forms.RadioButton
	Friend WithEvents radSummary As System.Windows.Forms.RadioButton
	Friend WithEvents txtStartTime As System.Windows.Forms.TextBox
	Friend WithEvents txtEndTime As System.Windows.Forms.TextBox
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Friend WithEvents ComboBoxUsers As System.Windows.Forms.ComboBox
	Friend WithEvents Label8 As System.Windows.Forms.Label
End Class
End Namespace
