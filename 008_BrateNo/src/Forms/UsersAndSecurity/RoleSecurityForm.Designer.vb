Namespace BrateNo.Forms.UsersAndSecurity
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RoleSecurityForm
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
        Me.LabelName = New System.Windows.Forms.Label()
        Me.TextBoxName = New System.Windows.Forms.TextBox()
        Me.LabelDescription = New System.Windows.Forms.Label()
        Me.TextBoxDescription = New System.Windows.Forms.TextBox()
        Me.LabelRights = New System.Windows.Forms.Label()
        Me.CheckedListBoxRights = New System.Windows.Forms.CheckedListBox()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LabelName
        '
        Me.LabelName.AutoSize = True
        Me.LabelName.Location = New System.Drawing.Point(12, 15)
        Me.LabelName.Name = "LabelName"
        Me.LabelName.Text = "Role Name:"
        '
        'TextBoxName
        '
        Me.TextBoxName.Location = New System.Drawing.Point(100, 12)
        Me.TextBoxName.MaxLength = 20
        Me.TextBoxName.Name = "TextBoxName"
        Me.TextBoxName.Size = New System.Drawing.Size(200, 20)
        Me.TextBoxName.TabIndex = 0
        '
        'LabelDescription
        '
        Me.LabelDescription.AutoSize = True
        Me.LabelDescription.Location = New System.Drawing.Point(12, 41)
        Me.LabelDescription.Name = "LabelDescription"
        Me.LabelDescription.Text = "Description:"
        '
        'TextBoxDescription
        '
        Me.TextBoxDescription.Location = New System.Drawing.Point(100, 38)
        Me.TextBoxDescription.MaxLength = 125
        Me.TextBoxDescription.Name = "TextBoxDescription"
        Me.TextBoxDescription.Size = New System.Drawing.Size(320, 20)
        Me.TextBoxDescription.TabIndex = 1
        '
        'LabelRights
        '
        Me.LabelRights.AutoSize = True
        Me.LabelRights.Location = New System.Drawing.Point(12, 67)
        Me.LabelRights.Name = "LabelRights"
        Me.LabelRights.Text = "Rights:"
        '
        'CheckedListBoxRights
        '
        Me.CheckedListBoxRights.CheckOnClick = True
        Me.CheckedListBoxRights.Location = New System.Drawing.Point(100, 64)
        Me.CheckedListBoxRights.Name = "CheckedListBoxRights"
        Me.CheckedListBoxRights.Size = New System.Drawing.Size(320, 304)
        Me.CheckedListBoxRights.TabIndex = 2
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(264, 380)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.TabIndex = 3
        Me.ButtonOK.Text = "OK"
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(345, 380)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 4
        Me.ButtonCancel.Text = "Cancel"
        '
        'RoleSecurityForm
        '
        Me.AcceptButton = Me.ButtonOK
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(434, 415)
        Me.Controls.Add(Me.LabelName)
        Me.Controls.Add(Me.TextBoxName)
        Me.Controls.Add(Me.LabelDescription)
        Me.Controls.Add(Me.TextBoxDescription)
        Me.Controls.Add(Me.LabelRights)
        Me.Controls.Add(Me.CheckedListBoxRights)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.ButtonCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "RoleSecurityForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Role"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelName As System.Windows.Forms.Label
    Friend WithEvents TextBoxName As System.Windows.Forms.TextBox
    Friend WithEvents LabelDescription As System.Windows.Forms.Label
    Friend WithEvents TextBoxDescription As System.Windows.Forms.TextBox
    Friend WithEvents LabelRights As System.Windows.Forms.Label
    Friend WithEvents CheckedListBoxRights As System.Windows.Forms.CheckedListBox
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
End Class
End Namespace
