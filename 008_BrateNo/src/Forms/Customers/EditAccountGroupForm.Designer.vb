Namespace BrateNo.Forms.Customers
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditAccountGroupForm
    Inherits BratenoFormTemplate

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EditAccountGroupForm))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextEditSortOrder = New DevExpress.XtraEditors.TextEdit()
        Me.ListViewRevenueAccounts = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TextBoxDescription = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBoxReportName = New System.Windows.Forms.TextBox()
        Me.BookTypeNameLabel = New System.Windows.Forms.Label()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.LinkUncheckAll = New System.Windows.Forms.LinkLabel()
        Me.LinkCheckUnassigned = New System.Windows.Forms.LinkLabel()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.TextEditSortOrder.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(6, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(348, 428)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.TextEditSortOrder)
        Me.TabPage1.Controls.Add(Me.ListViewRevenueAccounts)
        Me.TabPage1.Controls.Add(Me.TextBoxDescription)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.TextBoxReportName)
        Me.TabPage1.Controls.Add(Me.BookTypeNameLabel)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(340, 402)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "General"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(4, 58)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(102, 13)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "Revenue Accounts:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(100, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 13)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "Sort:"
        '
        'TextEditSortOrder
        '
        Me.TextEditSortOrder.Location = New System.Drawing.Point(103, 32)
        Me.TextEditSortOrder.Name = "TextEditSortOrder"
        Me.TextEditSortOrder.Properties.Mask.EditMask = "\d{0,} "
        Me.TextEditSortOrder.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.TextEditSortOrder.Size = New System.Drawing.Size(28, 20)
        Me.TextEditSortOrder.TabIndex = 1
        '
        'ListViewRevenueAccounts
        '
        Me.ListViewRevenueAccounts.CheckBoxes = True
        Me.ListViewRevenueAccounts.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.ListViewRevenueAccounts.Location = New System.Drawing.Point(7, 75)
        Me.ListViewRevenueAccounts.Name = "ListViewRevenueAccounts"
        Me.ListViewRevenueAccounts.Size = New System.Drawing.Size(327, 321)
        Me.ListViewRevenueAccounts.TabIndex = 3
        Me.ListViewRevenueAccounts.UseCompatibleStateImageBehavior = False
        Me.ListViewRevenueAccounts.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Account Name"
        Me.ColumnHeader1.Width = 195
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Account Number"
        Me.ColumnHeader2.Width = 111
        '
        'TextBoxDescription
        '
        Me.TextBoxDescription.Location = New System.Drawing.Point(137, 32)
        Me.TextBoxDescription.MaxLength = 50
        Me.TextBoxDescription.Name = "TextBoxDescription"
        Me.TextBoxDescription.Size = New System.Drawing.Size(197, 20)
        Me.TextBoxDescription.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(134, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Description:"
        '
        'TextBoxReportName
        '
        Me.TextBoxReportName.Location = New System.Drawing.Point(7, 32)
        Me.TextBoxReportName.MaxLength = 10
        Me.TextBoxReportName.Name = "TextBoxReportName"
        Me.TextBoxReportName.Size = New System.Drawing.Size(90, 20)
        Me.TextBoxReportName.TabIndex = 0
        '
        'BookTypeNameLabel
        '
        Me.BookTypeNameLabel.AutoSize = True
        Me.BookTypeNameLabel.Location = New System.Drawing.Point(4, 15)
        Me.BookTypeNameLabel.Name = "BookTypeNameLabel"
        Me.BookTypeNameLabel.Size = New System.Drawing.Size(73, 13)
        Me.BookTypeNameLabel.TabIndex = 0
        Me.BookTypeNameLabel.Text = "Report Name:"
        '
        'ButtonOK
        '
        Me.ButtonOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOK.Location = New System.Drawing.Point(192, 459)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.TabIndex = 1
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(273, 459)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 2
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'LinkUncheckAll
        '
        Me.LinkUncheckAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LinkUncheckAll.AutoSize = True
        Me.LinkUncheckAll.Location = New System.Drawing.Point(123, 444)
        Me.LinkUncheckAll.Name = "LinkUncheckAll"
        Me.LinkUncheckAll.Size = New System.Drawing.Size(31, 13)
        Me.LinkUncheckAll.TabIndex = 1
        Me.LinkUncheckAll.TabStop = True
        Me.LinkUncheckAll.Text = "Clear"
        '
        'LinkCheckUnassigned
        '
        Me.LinkCheckUnassigned.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LinkCheckUnassigned.AutoSize = True
        Me.LinkCheckUnassigned.Location = New System.Drawing.Point(20, 444)
        Me.LinkCheckUnassigned.Name = "LinkCheckUnassigned"
        Me.LinkCheckUnassigned.Size = New System.Drawing.Size(96, 13)
        Me.LinkCheckUnassigned.TabIndex = 0
        Me.LinkCheckUnassigned.TabStop = True
        Me.LinkCheckUnassigned.Text = "Select Unassigned"
        '
        'EditAccountGroupForm
        '
        Me.AcceptButton = Me.ButtonOK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(360, 488)
        Me.Controls.Add(Me.LinkUncheckAll)
        Me.Controls.Add(Me.LinkCheckUnassigned)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EditAccountGroupForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Account Group Options"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.TextEditSortOrder.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TextBoxReportName As System.Windows.Forms.TextBox
    Friend WithEvents BookTypeNameLabel As System.Windows.Forms.Label
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents TextBoxDescription As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ListViewRevenueAccounts As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextEditSortOrder As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LinkUncheckAll As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkCheckUnassigned As System.Windows.Forms.LinkLabel
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
End Class
End Namespace
