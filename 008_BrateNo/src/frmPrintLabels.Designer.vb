Namespace BrateNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintLabels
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
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.DepartmentComboBox = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtPageTo = New System.Windows.Forms.TextBox()
        Me.txtPageFrom = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.radPageRange = New System.Windows.Forms.RadioButton()
        Me.radAllPages = New System.Windows.Forms.RadioButton()
        Me.txtDocTo = New System.Windows.Forms.TextBox()
        Me.txtDocFrom = New System.Windows.Forms.TextBox()
        Me.txtEndTime = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtEndDate = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtStartTime = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtStartDate = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtDocLabelPrinter = New DevExpress.XtraEditors.ButtonEdit()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chkOverrideLabel = New System.Windows.Forms.CheckBox()
        Me.cboLabels = New System.Windows.Forms.ComboBox()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.progMain = New System.Windows.Forms.ProgressBar()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DateAndTimeControl1 = New BrateNo.DateAndTimeControl()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.txtDocLabelPrinter.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.DepartmentComboBox)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 253)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(272, 55)
        Me.GroupBox4.TabIndex = 7
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Department"
        '
        'DepartmentComboBox
        '
        Me.DepartmentComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DepartmentComboBox.FormattingEnabled = True
        Me.DepartmentComboBox.Location = New System.Drawing.Point(33, 19)
        Me.DepartmentComboBox.Name = "DepartmentComboBox"
        Me.DepartmentComboBox.Size = New System.Drawing.Size(228, 21)
        Me.DepartmentComboBox.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtPageTo)
        Me.GroupBox1.Controls.Add(Me.txtPageFrom)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.radPageRange)
        Me.GroupBox1.Controls.Add(Me.radAllPages)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 132)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(272, 115)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Pages"
        '
        'txtPageTo
        '
        Me.txtPageTo.Location = New System.Drawing.Point(110, 82)
        Me.txtPageTo.Name = "txtPageTo"
        Me.txtPageTo.Size = New System.Drawing.Size(62, 20)
        Me.txtPageTo.TabIndex = 5
        '
        'txtPageFrom
        '
        Me.txtPageFrom.Location = New System.Drawing.Point(42, 82)
        Me.txtPageFrom.Name = "txtPageFrom"
        Me.txtPageFrom.Size = New System.Drawing.Size(62, 20)
        Me.txtPageFrom.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(107, 66)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(23, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "To:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(39, 66)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(33, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "From:"
        '
        'radPageRange
        '
        Me.radPageRange.AutoSize = True
        Me.radPageRange.Location = New System.Drawing.Point(14, 44)
        Me.radPageRange.Name = "radPageRange"
        Me.radPageRange.Size = New System.Drawing.Size(80, 17)
        Me.radPageRange.TabIndex = 1
        Me.radPageRange.TabStop = True
        Me.radPageRange.Text = "Page range"
        Me.radPageRange.UseVisualStyleBackColor = True
        '
        'radAllPages
        '
        Me.radAllPages.AutoSize = True
        Me.radAllPages.Checked = True
        Me.radAllPages.Location = New System.Drawing.Point(14, 21)
        Me.radAllPages.Name = "radAllPages"
        Me.radAllPages.Size = New System.Drawing.Size(68, 17)
        Me.radAllPages.TabIndex = 0
        Me.radAllPages.TabStop = True
        Me.radAllPages.Text = "All pages"
        Me.radAllPages.UseVisualStyleBackColor = True
        '
        'txtDocTo
        '
        Me.txtDocTo.Location = New System.Drawing.Point(151, 27)
        Me.txtDocTo.Name = "txtDocTo"
        Me.txtDocTo.Size = New System.Drawing.Size(133, 20)
        Me.txtDocTo.TabIndex = 3
        '
        'txtDocFrom
        '
        Me.txtDocFrom.Location = New System.Drawing.Point(12, 27)
        Me.txtDocFrom.Name = "txtDocFrom"
        Me.txtDocFrom.Size = New System.Drawing.Size(133, 20)
        Me.txtDocFrom.TabIndex = 1
        '
        'txtEndTime
        '
        Me.txtEndTime.Location = New System.Drawing.Point(65, 523)
        Me.txtEndTime.Name = "txtEndTime"
        Me.txtEndTime.Size = New System.Drawing.Size(33, 20)
        Me.txtEndTime.TabIndex = 20
        Me.txtEndTime.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(73, 507)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(55, 13)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "End Time:"
        Me.Label8.Visible = False
        '
        'txtEndDate
        '
        Me.txtEndDate.Location = New System.Drawing.Point(46, 523)
        Me.txtEndDate.Name = "txtEndDate"
        Me.txtEndDate.Size = New System.Drawing.Size(33, 20)
        Me.txtEndDate.TabIndex = 18
        Me.txtEndDate.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(43, 507)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(55, 13)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "End Date:"
        Me.Label7.Visible = False
        '
        'txtStartTime
        '
        Me.txtStartTime.Location = New System.Drawing.Point(29, 523)
        Me.txtStartTime.Name = "txtStartTime"
        Me.txtStartTime.Size = New System.Drawing.Size(26, 20)
        Me.txtStartTime.TabIndex = 16
        Me.txtStartTime.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(26, 507)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(58, 13)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Start Time:"
        Me.Label6.Visible = False
        '
        'txtStartDate
        '
        Me.txtStartDate.Location = New System.Drawing.Point(12, 523)
        Me.txtStartDate.Name = "txtStartDate"
        Me.txtStartDate.Size = New System.Drawing.Size(26, 20)
        Me.txtStartDate.TabIndex = 14
        Me.txtStartDate.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(9, 507)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(58, 13)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Start Date:"
        Me.Label5.Visible = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtDocLabelPrinter)
        Me.GroupBox3.Location = New System.Drawing.Point(13, 402)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(271, 50)
        Me.GroupBox3.TabIndex = 9
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Change Default Printer"
        '
        'txtDocLabelPrinter
        '
        Me.txtDocLabelPrinter.Location = New System.Drawing.Point(13, 19)
        Me.txtDocLabelPrinter.Name = "txtDocLabelPrinter"
        Me.txtDocLabelPrinter.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtDocLabelPrinter.Properties.ButtonsStyle = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
        Me.txtDocLabelPrinter.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.txtDocLabelPrinter.Size = New System.Drawing.Size(248, 20)
        Me.txtDocLabelPrinter.TabIndex = 8
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkOverrideLabel)
        Me.GroupBox2.Controls.Add(Me.cboLabels)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 314)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(272, 82)
        Me.GroupBox2.TabIndex = 8
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Label Type"
        '
        'chkOverrideLabel
        '
        Me.chkOverrideLabel.AutoSize = True
        Me.chkOverrideLabel.Location = New System.Drawing.Point(14, 23)
        Me.chkOverrideLabel.Name = "chkOverrideLabel"
        Me.chkOverrideLabel.Size = New System.Drawing.Size(145, 17)
        Me.chkOverrideLabel.TabIndex = 0
        Me.chkOverrideLabel.Text = "Override instrument label:"
        Me.chkOverrideLabel.UseVisualStyleBackColor = True
        '
        'cboLabels
        '
        Me.cboLabels.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLabels.Enabled = False
        Me.cboLabels.FormattingEnabled = True
        Me.cboLabels.Location = New System.Drawing.Point(34, 46)
        Me.cboLabels.Name = "cboLabels"
        Me.cboLabels.Size = New System.Drawing.Size(228, 21)
        Me.cboLabels.TabIndex = 5
        '
        'lblStatus
        '
        Me.lblStatus.Location = New System.Drawing.Point(9, 459)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(275, 13)
        Me.lblStatus.TabIndex = 7
        Me.lblStatus.Visible = False
        '
        'progMain
        '
        Me.progMain.Location = New System.Drawing.Point(12, 475)
        Me.progMain.Name = "progMain"
        Me.progMain.Size = New System.Drawing.Size(272, 23)
        Me.progMain.TabIndex = 8
        Me.progMain.Visible = False
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Location = New System.Drawing.Point(209, 521)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 10
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(148, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "To (optional):"
        '
        'btnPrint
        '
        Me.btnPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPrint.Location = New System.Drawing.Point(128, 521)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(75, 23)
        Me.btnPrint.TabIndex = 9
        Me.btnPrint.Text = "Print"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Doc Number:"
        '
        'DateAndTimeControl1
        '
        Me.DateAndTimeControl1.BackColor = System.Drawing.Color.Transparent
        Me.DateAndTimeControl1.Location = New System.Drawing.Point(12, 42)
        Me.DateAndTimeControl1.Name = "DateAndTimeControl1"
        Me.DateAndTimeControl1.Size = New System.Drawing.Size(272, 95)
        Me.DateAndTimeControl1.TabIndex = 4
        '
        'frmPrintLabels
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(296, 556)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.txtDocTo)
        Me.Controls.Add(Me.txtDocFrom)
        Me.Controls.Add(Me.DateAndTimeControl1)
        Me.Controls.Add(Me.txtEndTime)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtEndDate)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtStartTime)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtStartDate)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.progMain)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPrintLabels"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Print Labels"
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.txtDocLabelPrinter.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDocFrom As System.Windows.Forms.TextBox
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents txtDocTo As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents radAllPages As System.Windows.Forms.RadioButton
    Friend WithEvents txtPageFrom As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents radPageRange As System.Windows.Forms.RadioButton
    Friend WithEvents txtPageTo As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents cboLabels As System.Windows.Forms.ComboBox
    Friend WithEvents progMain As System.Windows.Forms.ProgressBar
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkOverrideLabel As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtDocLabelPrinter As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtStartDate As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtStartTime As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtEndDate As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtEndTime As System.Windows.Forms.TextBox
    Friend WithEvents DateAndTimeControl1 As BrateNo.DateAndTimeControl
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents DepartmentComboBox As System.Windows.Forms.ComboBox
End Class
End Namespace
