Namespace BrateNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTimeCheckReport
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
        Me.btnPreview = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.RecordDateStart = New BrateNo.CustomDatePicker
        Me.gbDate.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbDate
        '
        Me.gbDate.Controls.Add(Me.RecordDateStart)
        Me.gbDate.Location = New System.Drawing.Point(12, 12)
        Me.gbDate.Name = "gbDate"
        Me.gbDate.Size = New System.Drawing.Size(202, 63)
        Me.gbDate.TabIndex = 0
        Me.gbDate.TabStop = False
        Me.gbDate.Text = "Record Date"
        '
        'btnPreview
        '
        Me.btnPreview.Location = New System.Drawing.Point(58, 96)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(75, 23)
        Me.btnPreview.TabIndex = 1
        Me.btnPreview.Text = "Preview"
        Me.btnPreview.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(139, 96)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Close"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'RecordDateStart
        '
        Me.RecordDateStart.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.RecordDateStart.Date = Nothing
        Me.RecordDateStart.DefaultDate = "T"
        Me.RecordDateStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RecordDateStart.Location = New System.Drawing.Point(28, 28)
        Me.RecordDateStart.Name = "RecordDateStart"
        Me.RecordDateStart.Size = New System.Drawing.Size(151, 20)
        Me.RecordDateStart.TabIndex = 0
        '
        'frmTimeCheckReport
        '
        Me.AcceptButton = Me.btnPreview
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(232, 138)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnPreview)
        Me.Controls.Add(Me.gbDate)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTimeCheckReport"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Time Check Report"
        Me.gbDate.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbDate As System.Windows.Forms.GroupBox
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents RecordDateStart As BrateNo.CustomDatePicker
End Class
End Namespace
