Namespace BrateNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSalesReport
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
        Me.gbDate = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.gbFormat = New System.Windows.Forms.GroupBox()
        Me.radBookPage = New System.Windows.Forms.RadioButton()
        Me.radJurisdiction = New System.Windows.Forms.RadioButton()
        Me.StartDatePicker = New BrateNo.CustomDatePicker()
        Me.EndDatePicker = New BrateNo.CustomDatePicker()
        Me.gbDate.SuspendLayout()
        Me.gbFormat.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbDate
        '
        Me.gbDate.Controls.Add(Me.EndDatePicker)
        Me.gbDate.Controls.Add(Me.StartDatePicker)
        Me.gbDate.Controls.Add(Me.Label2)
        Me.gbDate.Controls.Add(Me.Label1)
        Me.gbDate.Location = New System.Drawing.Point(12, 12)
        Me.gbDate.Name = "gbDate"
        Me.gbDate.Size = New System.Drawing.Size(250, 77)
        Me.gbDate.TabIndex = 0
        Me.gbDate.TabStop = False
        Me.gbDate.Text = "Record Date Range"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(132, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "End:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Start:"
        '
        'btnPreview
        '
        Me.btnPreview.Location = New System.Drawing.Point(98, 193)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(75, 23)
        Me.btnPreview.TabIndex = 2
        Me.btnPreview.Text = "Preview"
        Me.btnPreview.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(187, 193)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'gbFormat
        '
        Me.gbFormat.Controls.Add(Me.radBookPage)
        Me.gbFormat.Controls.Add(Me.radJurisdiction)
        Me.gbFormat.Location = New System.Drawing.Point(12, 95)
        Me.gbFormat.Name = "gbFormat"
        Me.gbFormat.Size = New System.Drawing.Size(250, 81)
        Me.gbFormat.TabIndex = 1
        Me.gbFormat.TabStop = False
        Me.gbFormat.Text = "Report Format"
        '
        'radBookPage
        '
        Me.radBookPage.AutoSize = True
        Me.radBookPage.Location = New System.Drawing.Point(18, 50)
        Me.radBookPage.Name = "radBookPage"
        Me.radBookPage.Size = New System.Drawing.Size(114, 17)
        Me.radBookPage.TabIndex = 1
        Me.radBookPage.TabStop = True
        Me.radBookPage.Text = "By Book and Page"
        Me.radBookPage.UseVisualStyleBackColor = True
        '
        'radJurisdiction
        '
        Me.radJurisdiction.AutoSize = True
        Me.radJurisdiction.Location = New System.Drawing.Point(18, 23)
        Me.radJurisdiction.Name = "radJurisdiction"
        Me.radJurisdiction.Size = New System.Drawing.Size(92, 17)
        Me.radJurisdiction.TabIndex = 0
        Me.radJurisdiction.TabStop = True
        Me.radJurisdiction.Text = "By Jurisdiction"
        Me.radJurisdiction.UseVisualStyleBackColor = True
        '
        'StartDatePicker
        '
        Me.StartDatePicker.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.StartDatePicker.Date = Nothing
        Me.StartDatePicker.DefaultDate = Nothing
        Me.StartDatePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartDatePicker.Location = New System.Drawing.Point(18, 40)
        Me.StartDatePicker.Name = "StartDatePicker"
        Me.StartDatePicker.Size = New System.Drawing.Size(100, 20)
        Me.StartDatePicker.TabIndex = 0
        '
        'EndDatePicker
        '
        Me.EndDatePicker.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.EndDatePicker.Date = Nothing
        Me.EndDatePicker.DefaultDate = Nothing
        Me.EndDatePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndDatePicker.Location = New System.Drawing.Point(135, 40)
        Me.EndDatePicker.Name = "EndDatePicker"
        Me.EndDatePicker.Size = New System.Drawing.Size(100, 20)
        Me.EndDatePicker.TabIndex = 1
        '
        'frmSalesReport
        '
        Me.AcceptButton = Me.btnPreview
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(275, 228)
        Me.Controls.Add(Me.gbFormat)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnPreview)
        Me.Controls.Add(Me.gbDate)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSalesReport"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sales Report"
        Me.gbDate.ResumeLayout(False)
        Me.gbDate.PerformLayout()
        Me.gbFormat.ResumeLayout(False)
        Me.gbFormat.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbDate As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents gbFormat As System.Windows.Forms.GroupBox
    Friend WithEvents radJurisdiction As System.Windows.Forms.RadioButton
    Friend WithEvents radBookPage As System.Windows.Forms.RadioButton
    Friend WithEvents StartDatePicker As BrateNo.CustomDatePicker
    Friend WithEvents EndDatePicker As BrateNo.CustomDatePicker
End Class
End Namespace
