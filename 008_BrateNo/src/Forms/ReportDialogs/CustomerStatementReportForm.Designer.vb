Namespace BrateNo.Forms.ReportDialogs

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CustomerStatementReportForm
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
        Me.gbCustomer = New System.Windows.Forms.GroupBox
        Me.cboCustomer = New System.Windows.Forms.ComboBox
        Me.gbDates = New System.Windows.Forms.GroupBox
        Me.StartDate = New BrateNo.CustomDatePicker
        Me.EndDate = New BrateNo.CustomDatePicker
        Me.btnPreview = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.gbCustomer.SuspendLayout()
        Me.gbDates.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbCustomer
        '
        Me.gbCustomer.Controls.Add(Me.cboCustomer)
        Me.gbCustomer.Location = New System.Drawing.Point(12, 12)
        Me.gbCustomer.Name = "gbCustomer"
        Me.gbCustomer.Size = New System.Drawing.Size(340, 55)
        Me.gbCustomer.TabIndex = 0
        Me.gbCustomer.TabStop = False
        Me.gbCustomer.Text = "Customer"
        '
        'cboCustomer
        '
        Me.cboCustomer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCustomer.Location = New System.Drawing.Point(15, 22)
        Me.cboCustomer.Name = "cboCustomer"
        Me.cboCustomer.Size = New System.Drawing.Size(310, 21)
        Me.cboCustomer.TabIndex = 0
        '
        'gbDates
        '
        Me.gbDates.Controls.Add(Me.StartDate)
        Me.gbDates.Controls.Add(Me.EndDate)
        Me.gbDates.Location = New System.Drawing.Point(12, 73)
        Me.gbDates.Name = "gbDates"
        Me.gbDates.Size = New System.Drawing.Size(340, 55)
        Me.gbDates.TabIndex = 1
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
        'CustomerStatementReportForm
        '
        Me.AcceptButton = Me.btnPreview
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(364, 176)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnPreview)
        Me.Controls.Add(Me.gbDates)
        Me.Controls.Add(Me.gbCustomer)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CustomerStatementReportForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Customer Statements"
        Me.gbCustomer.ResumeLayout(False)
        Me.gbDates.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbCustomer As System.Windows.Forms.GroupBox
    Friend WithEvents cboCustomer As System.Windows.Forms.ComboBox
    Friend WithEvents gbDates As System.Windows.Forms.GroupBox
    Friend WithEvents StartDate As BrateNo.CustomDatePicker
    Friend WithEvents EndDate As BrateNo.CustomDatePicker
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
End Namespace
