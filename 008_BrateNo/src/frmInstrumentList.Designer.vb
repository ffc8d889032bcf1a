Namespace BrateNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInstrumentList
    Inherits BrateNo.BratenoFormTemplate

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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.radNames = New System.Windows.Forms.RadioButton
        Me.radDept = New System.Windows.Forms.RadioButton
        Me.radTypes = New System.Windows.Forms.RadioButton
        Me.radByGroup = New System.Windows.Forms.RadioButton
        Me.btnPreview = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.chkIncludeInactive = New System.Windows.Forms.CheckBox
        Me.eRecordedOnlyCheckBox = New System.Windows.Forms.CheckBox
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.radTypes)
        Me.GroupBox1.Controls.Add(Me.radDept)
        Me.GroupBox1.Controls.Add(Me.radByGroup)
        Me.GroupBox1.Controls.Add(Me.radNames)
        Me.GroupBox1.Location = New System.Drawing.Point(15, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(219, 122)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Report Format Options"
        '
        'radNames
        '
        Me.radNames.AutoSize = True
        Me.radNames.Location = New System.Drawing.Point(15, 94)
        Me.radNames.Name = "radNames"
        Me.radNames.Size = New System.Drawing.Size(167, 17)
        Me.radNames.TabIndex = 0
        Me.radNames.TabStop = False
        Me.radNames.Text = "Instrument Type - Names Only"
        Me.radNames.UseVisualStyleBackColor = True
        '
        'radDept
        '
        Me.radDept.AutoSize = True
        Me.radDept.Location = New System.Drawing.Point(15, 48)
        Me.radDept.Name = "radDept"
        Me.radDept.Size = New System.Drawing.Size(173, 17)
        Me.radDept.TabIndex = 0
        Me.radDept.TabStop = False
        Me.radDept.Text = "Instrument Type by Department"
        Me.radDept.UseVisualStyleBackColor = True
        '
        'radTypes
        '
        Me.radTypes.AutoSize = True
        Me.radTypes.Checked = True
        Me.radTypes.Location = New System.Drawing.Point(15, 24)
        Me.radTypes.Name = "radTypes"
        Me.radTypes.Size = New System.Drawing.Size(120, 17)
        Me.radTypes.TabIndex = 0
        Me.radTypes.TabStop = True
        Me.radTypes.Text = "Instrument Type List"
        Me.radTypes.UseVisualStyleBackColor = True
        '
        'radByGroup
        '
        Me.radByGroup.AutoSize = True
        Me.radByGroup.Location = New System.Drawing.Point(15, 71)
        Me.radByGroup.Name = "radByGroup"
        Me.radByGroup.Size = New System.Drawing.Size(147, 17)
        Me.radByGroup.TabIndex = 0
        Me.radByGroup.TabStop = False
        Me.radByGroup.Text = "Instrument Type by Group"
        Me.radByGroup.UseVisualStyleBackColor = True
        '
        'btnPreview
        '
        Me.btnPreview.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPreview.Location = New System.Drawing.Point(78, 208)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(75, 23)
        Me.btnPreview.TabIndex = 3
        Me.btnPreview.Text = "Preview"
        Me.btnPreview.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(159, 208)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'chkIncludeInactive
        '
        Me.chkIncludeInactive.AutoSize = True
        Me.chkIncludeInactive.Location = New System.Drawing.Point(30, 150)
        Me.chkIncludeInactive.Name = "chkIncludeInactive"
        Me.chkIncludeInactive.Size = New System.Drawing.Size(180, 17)
        Me.chkIncludeInactive.TabIndex = 1
        Me.chkIncludeInactive.Text = "Include inactive instrument types"
        Me.chkIncludeInactive.UseVisualStyleBackColor = True
        '
        'eRecordedOnlyCheckBox
        '
        Me.eRecordedOnlyCheckBox.AutoSize = True
        Me.eRecordedOnlyCheckBox.Location = New System.Drawing.Point(30, 173)
        Me.eRecordedOnlyCheckBox.Name = "eRecordedOnlyCheckBox"
        Me.eRecordedOnlyCheckBox.Size = New System.Drawing.Size(174, 17)
        Me.eRecordedOnlyCheckBox.TabIndex = 2
        Me.eRecordedOnlyCheckBox.Text = "Show only eRecording enabled"
        Me.eRecordedOnlyCheckBox.UseVisualStyleBackColor = True
        '
        'frmInstrumentList
        '
        Me.AcceptButton = Me.btnPreview
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(249, 243)
        Me.Controls.Add(Me.eRecordedOnlyCheckBox)
        Me.Controls.Add(Me.chkIncludeInactive)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnPreview)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmInstrumentList"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Instrument List Report"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents radNames As System.Windows.Forms.RadioButton
    Friend WithEvents radDept As System.Windows.Forms.RadioButton
    Friend WithEvents radTypes As System.Windows.Forms.RadioButton
    Friend WithEvents radByGroup As System.Windows.Forms.RadioButton
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents chkIncludeInactive As System.Windows.Forms.CheckBox
    Friend WithEvents eRecordedOnlyCheckBox As System.Windows.Forms.CheckBox
End Class
End Namespace
