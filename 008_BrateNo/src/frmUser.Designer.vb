Namespace BrateNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUser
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LabelUserName = New System.Windows.Forms.Label()
        Me.TextBoxUserName = New System.Windows.Forms.TextBox()
        Me.LabelFullName = New System.Windows.Forms.Label()
        Me.TextBoxFullName = New System.Windows.Forms.TextBox()
        Me.LabelPassword = New System.Windows.Forms.Label()
        Me.TextBoxPassword = New System.Windows.Forms.TextBox()
        Me.LabelConfirmPassword = New System.Windows.Forms.Label()
        Me.TextBoxConfirmPassword = New System.Windows.Forms.TextBox()
        Me.CheckBoxActive = New System.Windows.Forms.CheckBox()
        Me.LabelRoles = New System.Windows.Forms.Label()
        Me.CheckedListBoxRoles = New System.Windows.Forms.CheckedListBox()
        Me.LabelDepartments = New System.Windows.Forms.Label()
        Me.CheckedListBoxDepartments = New System.Windows.Forms.CheckedListBox()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LabelUserName
        '
        Me.LabelUserName.AutoSize = True
        Me.LabelUserName.Location = New System.Drawing.Point(12, 15)
        Me.LabelUserName.Name = "LabelUserName"
        Me.LabelUserName.Text = "User Name:"
        '
        'TextBoxUserName
        '
        Me.TextBoxUserName.MaxLength = 20
        Me.TextBoxUserName.Location = New System.Drawing.Point(100, 12)
        Me.TextBoxUserName.Name = "TextBoxUserName"
        Me.TextBoxUserName.Size = New System.Drawing.Size(200, 20)
        Me.TextBoxUserName.TabIndex = 0
        '
        'LabelFullName
        '
        Me.LabelFullName.AutoSize = True
        Me.LabelFullName.Location = New System.Drawing.Point(12, 41)
        Me.LabelFullName.Name = "LabelFullName"
        Me.LabelFullName.Text = "Full Name:"
        '
        'TextBoxFullName
        '
        Me.TextBoxFullName.MaxLength = 50
        Me.TextBoxFullName.Location = New System.Drawing.Point(100, 38)
        Me.TextBoxFullName.Name = "TextBoxFullName"
        Me.TextBoxFullName.Size = New System.Drawing.Size(320, 20)
        Me.TextBoxFullName.TabIndex = 1
        '
        'LabelPassword
        '
        Me.LabelPassword.AutoSize = True
        Me.LabelPassword.Location = New System.Drawing.Point(12, 67)
        Me.LabelPassword.Name = "LabelPassword"
        Me.LabelPassword.Text = "Password:"
        '
        'TextBoxPassword
        '
        Me.TextBoxPassword.UseSystemPasswordChar = True
        Me.TextBoxPassword.Location = New System.Drawing.Point(100, 64)
        Me.TextBoxPassword.Name = "TextBoxPassword"
        Me.TextBoxPassword.Size = New System.Drawing.Size(200, 20)
        Me.TextBoxPassword.TabIndex = 2
        '
        'LabelConfirmPassword
        '
        Me.LabelConfirmPassword.AutoSize = True
        Me.LabelConfirmPassword.Location = New System.Drawing.Point(12, 93)
        Me.LabelConfirmPassword.Name = "LabelConfirmPassword"
        Me.LabelConfirmPassword.Text = "Confirm:"
        '
        'TextBoxConfirmPassword
        '
        Me.TextBoxConfirmPassword.UseSystemPasswordChar = True
        Me.TextBoxConfirmPassword.Location = New System.Drawing.Point(100, 90)
        Me.TextBoxConfirmPassword.Name = "TextBoxConfirmPassword"
        Me.TextBoxConfirmPassword.Size = New System.Drawing.Size(200, 20)
        Me.TextBoxConfirmPassword.TabIndex = 3
        '
        'CheckBoxActive
        '
        Me.CheckBoxActive.AutoSize = True
        Me.CheckBoxActive.Location = New System.Drawing.Point(100, 116)
        Me.CheckBoxActive.Name = "CheckBoxActive"
        Me.CheckBoxActive.TabIndex = 4
        Me.CheckBoxActive.Text = "Active"
        '
        'LabelRoles
        '
        Me.LabelRoles.AutoSize = True
        Me.LabelRoles.Location = New System.Drawing.Point(12, 142)
        Me.LabelRoles.Name = "LabelRoles"
        Me.LabelRoles.Text = "Roles:"
        '
        'CheckedListBoxRoles
        '
        Me.CheckedListBoxRoles.CheckOnClick = True
        Me.CheckedListBoxRoles.Location = New System.Drawing.Point(100, 142)
        Me.CheckedListBoxRoles.Name = "CheckedListBoxRoles"
        Me.CheckedListBoxRoles.Size = New System.Drawing.Size(320, 94)
        Me.CheckedListBoxRoles.TabIndex = 5
        '
        'LabelDepartments
        '
        Me.LabelDepartments.AutoSize = True
        Me.LabelDepartments.Location = New System.Drawing.Point(12, 246)
        Me.LabelDepartments.Name = "LabelDepartments"
        Me.LabelDepartments.Text = "Departments:"
        '
        'CheckedListBoxDepartments
        '
        Me.CheckedListBoxDepartments.CheckOnClick = True
        Me.CheckedListBoxDepartments.Location = New System.Drawing.Point(100, 246)
        Me.CheckedListBoxDepartments.Name = "CheckedListBoxDepartments"
        Me.CheckedListBoxDepartments.Size = New System.Drawing.Size(320, 94)
        Me.CheckedListBoxDepartments.TabIndex = 6
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(264, 352)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.TabIndex = 7
        Me.ButtonOK.Text = "OK"
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(345, 352)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 8
        Me.ButtonCancel.Text = "Cancel"
        '
        'frmUser
        '
        Me.AcceptButton = Me.ButtonOK
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(434, 387)
        Me.Controls.Add(Me.LabelUserName)
        Me.Controls.Add(Me.TextBoxUserName)
        Me.Controls.Add(Me.LabelFullName)
        Me.Controls.Add(Me.TextBoxFullName)
        Me.Controls.Add(Me.LabelPassword)
        Me.Controls.Add(Me.TextBoxPassword)
        Me.Controls.Add(Me.LabelConfirmPassword)
        Me.Controls.Add(Me.TextBoxConfirmPassword)
        Me.Controls.Add(Me.CheckBoxActive)
        Me.Controls.Add(Me.LabelRoles)
        Me.Controls.Add(Me.CheckedListBoxRoles)
        Me.Controls.Add(Me.LabelDepartments)
        Me.Controls.Add(Me.CheckedListBoxDepartments)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.ButtonCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmUser"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "User"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelUserName As System.Windows.Forms.Label
    Friend WithEvents TextBoxUserName As System.Windows.Forms.TextBox
    Friend WithEvents LabelFullName As System.Windows.Forms.Label
    Friend WithEvents TextBoxFullName As System.Windows.Forms.TextBox
    Friend WithEvents LabelPassword As System.Windows.Forms.Label
    Friend WithEvents TextBoxPassword As System.Windows.Forms.TextBox
    Friend WithEvents LabelConfirmPassword As System.Windows.Forms.Label
    Friend WithEvents TextBoxConfirmPassword As System.Windows.Forms.TextBox
    Friend WithEvents CheckBoxActive As System.Windows.Forms.CheckBox
    Friend WithEvents LabelRoles As System.Windows.Forms.Label
    Friend WithEvents CheckedListBoxRoles As System.Windows.Forms.CheckedListBox
    Friend WithEvents LabelDepartments As System.Windows.Forms.Label
    Friend WithEvents CheckedListBoxDepartments As System.Windows.Forms.CheckedListBox
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
End Class
End Namespace
