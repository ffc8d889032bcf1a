Namespace BrateNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLog
    Inherits System.Windows.Forms.Form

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
        Me.btnClose = New System.Windows.Forms.Button()
        Me.gridLog = New System.Windows.Forms.DataGridView()
        Me.DocNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Section = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Type = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Comment = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ActionTaken = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Corrected = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.EventTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OriginaValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NewValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Exception = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.InnerExcption = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DocID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LogId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.grpFilters = New System.Windows.Forms.GroupBox()
        Me.txtDoc = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btnLoad = New System.Windows.Forms.Button()
        Me.cboAction = New System.Windows.Forms.ComboBox()
        Me.cboError = New System.Windows.Forms.ComboBox()
        Me.cboSection = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtComment = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtException = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtOriginalValue = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtNewValue = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtDetail = New System.Windows.Forms.TextBox()
        Me.lblRowCount = New System.Windows.Forms.Label()
        Me.lblRow = New System.Windows.Forms.Label()
        Me.chkUpdateAction = New System.Windows.Forms.CheckBox()
        Me.cboActionTaken = New System.Windows.Forms.ComboBox()
        Me.btnUpdate = New System.Windows.Forms.Button()
        CType(Me.gridLog, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpFilters.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Location = New System.Drawing.Point(510, 583)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(101, 23)
        Me.btnClose.TabIndex = 0
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'gridLog
        '
        Me.gridLog.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridLog.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DocNumber, Me.Section, Me.Type, Me.Comment, Me.ActionTaken, Me.Corrected, Me.EventTime, Me.OriginaValue, Me.NewValue, Me.Exception, Me.InnerExcption, Me.DocID, Me.LogId})
        Me.gridLog.Location = New System.Drawing.Point(12, 84)
        Me.gridLog.Name = "gridLog"
        Me.gridLog.RowHeadersWidth = 45
        Me.gridLog.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.gridLog.Size = New System.Drawing.Size(612, 233)
        Me.gridLog.TabIndex = 1
        '
        'DocNumber
        '
        Me.DocNumber.DataPropertyName = "DocNumber"
        Me.DocNumber.HeaderText = "DocNumber"
        Me.DocNumber.Name = "DocNumber"
        '
        'Section
        '
        Me.Section.DataPropertyName = "ConversionSection"
        Me.Section.HeaderText = "Section"
        Me.Section.Name = "Section"
        '
        'Type
        '
        Me.Type.DataPropertyName = "Type"
        Me.Type.HeaderText = "Event Type"
        Me.Type.Name = "Type"
        '
        'Comment
        '
        Me.Comment.DataPropertyName = "Comment"
        Me.Comment.HeaderText = "Comment"
        Me.Comment.Name = "Comment"
        Me.Comment.Width = 175
        '
        'ActionTaken
        '
        Me.ActionTaken.DataPropertyName = "ActionTaken"
        Me.ActionTaken.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.ComboBox
        Me.ActionTaken.HeaderText = "Action Taken"
        Me.ActionTaken.Items.AddRange(New Object() {"New", "Fixed", "No Action"})
        Me.ActionTaken.Name = "ActionTaken"
        Me.ActionTaken.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ActionTaken.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ActionTaken.Width = 75
        '
        'Corrected
        '
        Me.Corrected.DataPropertyName = "Corrected"
        Me.Corrected.HeaderText = "Reviewed"
        Me.Corrected.Name = "Corrected"
        Me.Corrected.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Corrected.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Corrected.Visible = False
        Me.Corrected.Width = 68
        '
        'EventTime
        '
        Me.EventTime.DataPropertyName = "EventTime"
        Me.EventTime.HeaderText = "Time"
        Me.EventTime.Name = "EventTime"
        Me.EventTime.Visible = False
        Me.EventTime.Width = 125
        '
        'OriginaValue
        '
        Me.OriginaValue.DataPropertyName = "OriginalValue"
        Me.OriginaValue.HeaderText = "Original Value"
        Me.OriginaValue.Name = "OriginaValue"
        Me.OriginaValue.Visible = False
        Me.OriginaValue.Width = 75
        '
        'NewValue
        '
        Me.NewValue.DataPropertyName = "NewValue"
        Me.NewValue.HeaderText = "New Value"
        Me.NewValue.Name = "NewValue"
        Me.NewValue.Visible = False
        Me.NewValue.Width = 75
        '
        'Exception
        '
        Me.Exception.DataPropertyName = "Exception"
        Me.Exception.HeaderText = "Exception"
        Me.Exception.Name = "Exception"
        Me.Exception.Visible = False
        Me.Exception.Width = 75
        '
        'InnerExcption
        '
        Me.InnerExcption.DataPropertyName = "InnerException"
        Me.InnerExcption.HeaderText = "Detail"
        Me.InnerExcption.Name = "InnerExcption"
        Me.InnerExcption.Visible = False
        Me.InnerExcption.Width = 75
        '
        'DocID
        '
        Me.DocID.DataPropertyName = "DocID"
        Me.DocID.HeaderText = "DocID"
        Me.DocID.Name = "DocID"
        Me.DocID.Visible = False
        '
        'LogId
        '
        Me.LogId.DataPropertyName = "LogId"
        Me.LogId.HeaderText = "LogId"
        Me.LogId.Name = "LogId"
        Me.LogId.Visible = False
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(510, 558)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(101, 23)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "Counts"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'grpFilters
        '
        Me.grpFilters.Controls.Add(Me.txtDoc)
        Me.grpFilters.Controls.Add(Me.Label9)
        Me.grpFilters.Controls.Add(Me.btnLoad)
        Me.grpFilters.Controls.Add(Me.cboAction)
        Me.grpFilters.Controls.Add(Me.cboError)
        Me.grpFilters.Controls.Add(Me.cboSection)
        Me.grpFilters.Controls.Add(Me.Label3)
        Me.grpFilters.Controls.Add(Me.Label2)
        Me.grpFilters.Controls.Add(Me.Label1)
        Me.grpFilters.Location = New System.Drawing.Point(12, 12)
        Me.grpFilters.Name = "grpFilters"
        Me.grpFilters.Size = New System.Drawing.Size(613, 66)
        Me.grpFilters.TabIndex = 3
        Me.grpFilters.TabStop = False
        Me.grpFilters.Text = "Filter by"
        '
        'txtDoc
        '
        Me.txtDoc.Location = New System.Drawing.Point(15, 33)
        Me.txtDoc.Name = "txtDoc"
        Me.txtDoc.Size = New System.Drawing.Size(137, 20)
        Me.txtDoc.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 19)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(67, 13)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Doc Number"
        '
        'btnLoad
        '
        Me.btnLoad.Location = New System.Drawing.Point(513, 30)
        Me.btnLoad.Name = "btnLoad"
        Me.btnLoad.Size = New System.Drawing.Size(86, 26)
        Me.btnLoad.TabIndex = 8
        Me.btnLoad.Text = "Refresh List"
        Me.btnLoad.UseVisualStyleBackColor = True
        '
        'cboAction
        '
        Me.cboAction.FormattingEnabled = True
        Me.cboAction.Location = New System.Drawing.Point(412, 33)
        Me.cboAction.Name = "cboAction"
        Me.cboAction.Size = New System.Drawing.Size(95, 21)
        Me.cboAction.TabIndex = 7
        '
        'cboError
        '
        Me.cboError.FormattingEnabled = True
        Me.cboError.Location = New System.Drawing.Point(285, 34)
        Me.cboError.Name = "cboError"
        Me.cboError.Size = New System.Drawing.Size(121, 21)
        Me.cboError.TabIndex = 5
        '
        'cboSection
        '
        Me.cboSection.FormattingEnabled = True
        Me.cboSection.Location = New System.Drawing.Point(158, 34)
        Me.cboSection.Name = "cboSection"
        Me.cboSection.Size = New System.Drawing.Size(121, 21)
        Me.cboSection.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(409, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(71, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Action Taken"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(282, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Event Type"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(155, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Section"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 366)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(54, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Comment:"
        '
        'txtComment
        '
        Me.txtComment.Location = New System.Drawing.Point(12, 382)
        Me.txtComment.Name = "txtComment"
        Me.txtComment.ReadOnly = True
        Me.txtComment.Size = New System.Drawing.Size(599, 20)
        Me.txtComment.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(9, 486)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(103, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Exception Message:"
        '
        'txtException
        '
        Me.txtException.Location = New System.Drawing.Point(12, 502)
        Me.txtException.Multiline = True
        Me.txtException.Name = "txtException"
        Me.txtException.ReadOnly = True
        Me.txtException.Size = New System.Drawing.Size(599, 37)
        Me.txtException.TabIndex = 7
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(9, 408)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(124, 13)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Value from Original Data:"
        '
        'txtOriginalValue
        '
        Me.txtOriginalValue.Location = New System.Drawing.Point(12, 424)
        Me.txtOriginalValue.Name = "txtOriginalValue"
        Me.txtOriginalValue.ReadOnly = True
        Me.txtOriginalValue.Size = New System.Drawing.Size(599, 20)
        Me.txtOriginalValue.TabIndex = 9
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(9, 447)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(166, 13)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "Value Trimmed for MelriBex:"
        '
        'txtNewValue
        '
        Me.txtNewValue.Location = New System.Drawing.Point(12, 463)
        Me.txtNewValue.Name = "txtNewValue"
        Me.txtNewValue.ReadOnly = True
        Me.txtNewValue.Size = New System.Drawing.Size(599, 20)
        Me.txtNewValue.TabIndex = 11
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(9, 542)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(37, 13)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "Detail:"
        '
        'txtDetail
        '
        Me.txtDetail.Location = New System.Drawing.Point(12, 559)
        Me.txtDetail.Multiline = True
        Me.txtDetail.Name = "txtDetail"
        Me.txtDetail.ReadOnly = True
        Me.txtDetail.Size = New System.Drawing.Size(492, 42)
        Me.txtDetail.TabIndex = 13
        '
        'lblRowCount
        '
        Me.lblRowCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRowCount.Location = New System.Drawing.Point(191, 339)
        Me.lblRowCount.Name = "lblRowCount"
        Me.lblRowCount.Size = New System.Drawing.Size(100, 23)
        Me.lblRowCount.TabIndex = 14
        Me.lblRowCount.Visible = False
        '
        'lblRow
        '
        Me.lblRow.AutoSize = True
        Me.lblRow.Location = New System.Drawing.Point(45, 320)
        Me.lblRow.Name = "lblRow"
        Me.lblRow.Size = New System.Drawing.Size(27, 13)
        Me.lblRow.TabIndex = 15
        Me.lblRow.Text = "row:"
        Me.lblRow.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'chkUpdateAction
        '
        Me.chkUpdateAction.AutoSize = True
        Me.chkUpdateAction.Location = New System.Drawing.Point(312, 323)
        Me.chkUpdateAction.Name = "chkUpdateAction"
        Me.chkUpdateAction.Size = New System.Drawing.Size(207, 17)
        Me.chkUpdateAction.TabIndex = 16
        Me.chkUpdateAction.Text = "Update Action Taken in selected rows"
        Me.chkUpdateAction.UseVisualStyleBackColor = True
        '
        'cboActionTaken
        '
        Me.cboActionTaken.FormattingEnabled = True
        Me.cboActionTaken.Location = New System.Drawing.Point(525, 323)
        Me.cboActionTaken.Name = "cboActionTaken"
        Me.cboActionTaken.Size = New System.Drawing.Size(86, 21)
        Me.cboActionTaken.TabIndex = 17
        '
        'btnUpdate
        '
        Me.btnUpdate.Location = New System.Drawing.Point(525, 348)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(86, 23)
        Me.btnUpdate.TabIndex = 18
        Me.btnUpdate.Text = "Update"
        Me.btnUpdate.UseVisualStyleBackColor = True
        '
        'frmLog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(637, 613)
        Me.Controls.Add(Me.btnUpdate)
        Me.Controls.Add(Me.cboActionTaken)
        Me.Controls.Add(Me.chkUpdateAction)
        Me.Controls.Add(Me.lblRow)
        Me.Controls.Add(Me.lblRowCount)
        Me.Controls.Add(Me.txtDetail)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtNewValue)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtOriginalValue)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtComment)
        Me.Controls.Add(Me.txtException)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.grpFilters)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.gridLog)
        Me.Controls.Add(Me.btnClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLog"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Conversion Review"
        CType(Me.gridLog, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpFilters.ResumeLayout(False)
        Me.grpFilters.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents gridLog As System.Windows.Forms.DataGridView
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents grpFilters As System.Windows.Forms.GroupBox
    Friend WithEvents cboAction As System.Windows.Forms.ComboBox
    Friend WithEvents cboError As System.Windows.Forms.ComboBox
    Friend WithEvents cboSection As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnLoad As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtComment As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtException As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtOriginalValue As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtNewValue As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtDetail As System.Windows.Forms.TextBox
    Friend WithEvents lblRowCount As System.Windows.Forms.Label
    Friend WithEvents txtDoc As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblRow As System.Windows.Forms.Label
    Friend WithEvents chkUpdateAction As System.Windows.Forms.CheckBox
    Friend WithEvents cboActionTaken As System.Windows.Forms.ComboBox
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents DocNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Section As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Type As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Comment As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ActionTaken As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Corrected As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents EventTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OriginaValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NewValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Exception As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents InnerExcption As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DocID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LogId As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
End Namespace
