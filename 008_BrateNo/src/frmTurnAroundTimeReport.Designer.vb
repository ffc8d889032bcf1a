Namespace BrateNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTurnAroundTimeReport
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.gbDateRange = New System.Windows.Forms.GroupBox()
        Me.EndDatePicker = New BrateNo.CustomDatePicker()
        Me.StartDatePicker = New BrateNo.CustomDatePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.popDepartments = New DevExpress.XtraEditors.PopupContainerEdit()
        Me.popCDepartments = New DevExpress.XtraEditors.PopupContainerControl()
        Me.clbDepartments = New DevExpress.XtraEditors.CheckedListBoxControl()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.radSubtotal = New System.Windows.Forms.RadioButton()
        Me.radDetail = New System.Windows.Forms.RadioButton()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.gbFilter = New System.Windows.Forms.GroupBox()
        Me.gbOptions = New System.Windows.Forms.GroupBox()
        Me.gbSeparation = New System.Windows.Forms.GroupBox()
        Me.radLine = New System.Windows.Forms.RadioButton()
        Me.radShade = New System.Windows.Forms.RadioButton()
        Me.gbCompliance = New System.Windows.Forms.GroupBox()
        Me.txtDaysAllowed = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.DepartmentSummaryRadioButton = New System.Windows.Forms.RadioButton()
        Me.gbDateRange.SuspendLayout()
        CType(Me.popDepartments.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.popCDepartments, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.popCDepartments.SuspendLayout()
        CType(Me.clbDepartments, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbFilter.SuspendLayout()
        Me.gbOptions.SuspendLayout()
        Me.gbSeparation.SuspendLayout()
        Me.gbCompliance.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(5, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Start:"
        '
        'gbDateRange
        '
        Me.gbDateRange.Controls.Add(Me.EndDatePicker)
        Me.gbDateRange.Controls.Add(Me.StartDatePicker)
        Me.gbDateRange.Controls.Add(Me.Label2)
        Me.gbDateRange.Controls.Add(Me.Label1)
        Me.gbDateRange.Location = New System.Drawing.Point(12, 12)
        Me.gbDateRange.Name = "gbDateRange"
        Me.gbDateRange.Size = New System.Drawing.Size(301, 72)
        Me.gbDateRange.TabIndex = 0
        Me.gbDateRange.TabStop = False
        Me.gbDateRange.Text = "Date Range"
        '
        'EndDatePicker
        '
        Me.EndDatePicker.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.EndDatePicker.Date = Nothing
        Me.EndDatePicker.DefaultDate = Nothing
        Me.EndDatePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndDatePicker.Location = New System.Drawing.Point(161, 37)
        Me.EndDatePicker.Name = "EndDatePicker"
        Me.EndDatePicker.Size = New System.Drawing.Size(134, 20)
        Me.EndDatePicker.TabIndex = 3
        '
        'StartDatePicker
        '
        Me.StartDatePicker.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.StartDatePicker.Date = Nothing
        Me.StartDatePicker.DefaultDate = Nothing
        Me.StartDatePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartDatePicker.Location = New System.Drawing.Point(8, 37)
        Me.StartDatePicker.Name = "StartDatePicker"
        Me.StartDatePicker.Size = New System.Drawing.Size(134, 20)
        Me.StartDatePicker.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(158, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "End:"
        '
        'popDepartments
        '
        Me.popDepartments.Location = New System.Drawing.Point(7, 41)
        Me.popDepartments.Name = "popDepartments"
        Me.popDepartments.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.popDepartments.Properties.PopupControl = Me.popCDepartments
        Me.popDepartments.Size = New System.Drawing.Size(288, 20)
        Me.popDepartments.TabIndex = 1
        '
        'popCDepartments
        '
        Me.popCDepartments.Controls.Add(Me.clbDepartments)
        Me.popCDepartments.Location = New System.Drawing.Point(12, 114)
        Me.popCDepartments.Name = "popCDepartments"
        Me.popCDepartments.Size = New System.Drawing.Size(197, 112)
        Me.popCDepartments.TabIndex = 11
        '
        'clbDepartments
        '
        Me.clbDepartments.CheckOnClick = True
        Me.clbDepartments.Dock = System.Windows.Forms.DockStyle.Fill
        Me.clbDepartments.Location = New System.Drawing.Point(0, 0)
        Me.clbDepartments.Name = "clbDepartments"
        Me.clbDepartments.Size = New System.Drawing.Size(197, 112)
        Me.clbDepartments.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(4, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(76, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Department(s):"
        '
        'radSubtotal
        '
        Me.radSubtotal.AutoSize = True
        Me.radSubtotal.Location = New System.Drawing.Point(16, 43)
        Me.radSubtotal.Name = "radSubtotal"
        Me.radSubtotal.Size = New System.Drawing.Size(110, 17)
        Me.radSubtotal.TabIndex = 1
        Me.radSubtotal.Text = "Subtotal by month"
        Me.radSubtotal.UseVisualStyleBackColor = True
        '
        'radDetail
        '
        Me.radDetail.AutoSize = True
        Me.radDetail.Checked = True
        Me.radDetail.Location = New System.Drawing.Point(16, 19)
        Me.radDetail.Name = "radDetail"
        Me.radDetail.Size = New System.Drawing.Size(92, 17)
        Me.radDetail.TabIndex = 0
        Me.radDetail.TabStop = True
        Me.radDetail.Text = "Itemized detail"
        Me.radDetail.UseVisualStyleBackColor = True
        '
        'btnPreview
        '
        Me.btnPreview.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPreview.Location = New System.Drawing.Point(157, 343)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(75, 23)
        Me.btnPreview.TabIndex = 5
        Me.btnPreview.Text = "Preview"
        Me.btnPreview.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(238, 343)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'gbFilter
        '
        Me.gbFilter.Controls.Add(Me.popDepartments)
        Me.gbFilter.Controls.Add(Me.Label3)
        Me.gbFilter.Location = New System.Drawing.Point(12, 91)
        Me.gbFilter.Name = "gbFilter"
        Me.gbFilter.Size = New System.Drawing.Size(301, 77)
        Me.gbFilter.TabIndex = 1
        Me.gbFilter.TabStop = False
        Me.gbFilter.Text = "Filter By"
        '
        'gbOptions
        '
        Me.gbOptions.Controls.Add(Me.DepartmentSummaryRadioButton)
        Me.gbOptions.Controls.Add(Me.radDetail)
        Me.gbOptions.Controls.Add(Me.radSubtotal)
        Me.gbOptions.Location = New System.Drawing.Point(12, 231)
        Me.gbOptions.Name = "gbOptions"
        Me.gbOptions.Size = New System.Drawing.Size(172, 93)
        Me.gbOptions.TabIndex = 3
        Me.gbOptions.TabStop = False
        Me.gbOptions.Text = "Report Options"
        '
        'gbSeparation
        '
        Me.gbSeparation.Controls.Add(Me.radLine)
        Me.gbSeparation.Controls.Add(Me.radShade)
        Me.gbSeparation.Location = New System.Drawing.Point(190, 232)
        Me.gbSeparation.Name = "gbSeparation"
        Me.gbSeparation.Size = New System.Drawing.Size(123, 93)
        Me.gbSeparation.TabIndex = 4
        Me.gbSeparation.TabStop = False
        Me.gbSeparation.Text = "Record Separation"
        '
        'radLine
        '
        Me.radLine.AutoSize = True
        Me.radLine.Location = New System.Drawing.Point(15, 42)
        Me.radLine.Name = "radLine"
        Me.radLine.Size = New System.Drawing.Size(45, 17)
        Me.radLine.TabIndex = 1
        Me.radLine.TabStop = True
        Me.radLine.Text = "Line"
        Me.radLine.UseVisualStyleBackColor = True
        '
        'radShade
        '
        Me.radShade.AutoSize = True
        Me.radShade.Checked = True
        Me.radShade.Location = New System.Drawing.Point(15, 19)
        Me.radShade.Name = "radShade"
        Me.radShade.Size = New System.Drawing.Size(64, 17)
        Me.radShade.TabIndex = 0
        Me.radShade.TabStop = True
        Me.radShade.Text = "Shading"
        Me.radShade.UseVisualStyleBackColor = True
        '
        'gbCompliance
        '
        Me.gbCompliance.Controls.Add(Me.txtDaysAllowed)
        Me.gbCompliance.Controls.Add(Me.Label4)
        Me.gbCompliance.Location = New System.Drawing.Point(12, 174)
        Me.gbCompliance.Name = "gbCompliance"
        Me.gbCompliance.Size = New System.Drawing.Size(301, 50)
        Me.gbCompliance.TabIndex = 2
        Me.gbCompliance.TabStop = False
        Me.gbCompliance.Text = "Compliance"
        '
        'txtDaysAllowed
        '
        Me.txtDaysAllowed.Location = New System.Drawing.Point(194, 22)
        Me.txtDaysAllowed.Name = "txtDaysAllowed"
        Me.txtDaysAllowed.Size = New System.Drawing.Size(101, 20)
        Me.txtDaysAllowed.TabIndex = 12
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 25)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(181, 13)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Number of days to return documents:"
        '
        'DepartmentSummaryRadioButton
        '
        Me.DepartmentSummaryRadioButton.AutoSize = True
        Me.DepartmentSummaryRadioButton.Location = New System.Drawing.Point(16, 66)
        Me.DepartmentSummaryRadioButton.Name = "DepartmentSummaryRadioButton"
        Me.DepartmentSummaryRadioButton.Size = New System.Drawing.Size(140, 17)
        Me.DepartmentSummaryRadioButton.TabIndex = 2
        Me.DepartmentSummaryRadioButton.Text = "Summary by Department"
        Me.DepartmentSummaryRadioButton.UseVisualStyleBackColor = True
        '
        'frmTurnAroundTimeReport
        '
        Me.AcceptButton = Me.btnPreview
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(325, 378)
        Me.Controls.Add(Me.gbCompliance)
        Me.Controls.Add(Me.gbSeparation)
        Me.Controls.Add(Me.gbOptions)
        Me.Controls.Add(Me.gbFilter)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnPreview)
        Me.Controls.Add(Me.gbDateRange)
        Me.Controls.Add(Me.popCDepartments)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTurnAroundTimeReport"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Turn Around Time Report"
        Me.gbDateRange.ResumeLayout(False)
        Me.gbDateRange.PerformLayout()
        CType(Me.popDepartments.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.popCDepartments, System.ComponentModel.ISupportInitialize).EndInit()
        Me.popCDepartments.ResumeLayout(False)
        CType(Me.clbDepartments, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbFilter.ResumeLayout(False)
        Me.gbFilter.PerformLayout()
        Me.gbOptions.ResumeLayout(False)
        Me.gbOptions.PerformLayout()
        Me.gbSeparation.ResumeLayout(False)
        Me.gbSeparation.PerformLayout()
        Me.gbCompliance.ResumeLayout(False)
        Me.gbCompliance.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents gbDateRange As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents popDepartments As DevExpress.XtraEditors.PopupContainerEdit
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents clbDepartments As DevExpress.XtraEditors.CheckedListBoxControl
    Friend WithEvents radSubtotal As System.Windows.Forms.RadioButton
    Friend WithEvents radDetail As System.Windows.Forms.RadioButton
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents popCDepartments As DevExpress.XtraEditors.PopupContainerControl
    Friend WithEvents gbFilter As System.Windows.Forms.GroupBox
    Friend WithEvents gbOptions As System.Windows.Forms.GroupBox
    Friend WithEvents gbSeparation As System.Windows.Forms.GroupBox
    Friend WithEvents radLine As System.Windows.Forms.RadioButton
    Friend WithEvents radShade As System.Windows.Forms.RadioButton
    Friend WithEvents gbCompliance As System.Windows.Forms.GroupBox
    Friend WithEvents txtDaysAllowed As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents EndDatePicker As CustomDatePicker
    Friend WithEvents StartDatePicker As CustomDatePicker
    Friend WithEvents CustomDatePicker1 As CustomDatePicker
    Friend WithEvents DepartmentSummaryRadioButton As System.Windows.Forms.RadioButton
End Class
End Namespace
