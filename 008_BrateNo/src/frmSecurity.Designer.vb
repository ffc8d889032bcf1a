Namespace BrateNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSecurity
    Inherits BratenoFormTemplate

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents tcMain As System.Windows.Forms.TabControl
    Friend WithEvents tabUsers As System.Windows.Forms.TabPage
    Friend WithEvents tabRoles As System.Windows.Forms.TabPage
    Friend WithEvents ButtonDeleteUser As System.Windows.Forms.Button
    Friend WithEvents ButtonEditUser As System.Windows.Forms.Button
    Friend WithEvents ButtonAddUser As System.Windows.Forms.Button
    Friend WithEvents ListViewUsers As System.Windows.Forms.ListView
    Friend WithEvents btnDeleteRoll As System.Windows.Forms.Button
    Friend WithEvents btnEditRole As System.Windows.Forms.Button
    Friend WithEvents btnAddRole As System.Windows.Forms.Button
    Friend WithEvents lvwRoles As System.Windows.Forms.ListView
    Friend WithEvents chkShowInactiveUsers As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonCloneUser As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("Blank Item", 0)
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSecurity))
        Me.imlLarge = New System.Windows.Forms.ImageList(Me.components)
        Me.tcMain = New System.Windows.Forms.TabControl()
        Me.tabUsers = New System.Windows.Forms.TabPage()
        Me.ButtonCloneUser = New System.Windows.Forms.Button()
        Me.chkShowInactiveUsers = New System.Windows.Forms.CheckBox()
        Me.ButtonDeleteUser = New System.Windows.Forms.Button()
        Me.ButtonEditUser = New System.Windows.Forms.Button()
        Me.ButtonAddUser = New System.Windows.Forms.Button()
        Me.ListViewUsers = New System.Windows.Forms.ListView()
        Me.tabRoles = New System.Windows.Forms.TabPage()
        Me.btnDeleteRoll = New System.Windows.Forms.Button()
        Me.btnEditRole = New System.Windows.Forms.Button()
        Me.btnAddRole = New System.Windows.Forms.Button()
        Me.lvwRoles = New System.Windows.Forms.ListView()
        Me.tcMain.SuspendLayout()
        Me.tabUsers.SuspendLayout()
        Me.tabRoles.SuspendLayout()
        Me.SuspendLayout()
        '
        'imlLarge
        '
        Me.imlLarge.ImageStream = CType(resources.GetObject("imlLarge.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlLarge.TransparentColor = System.Drawing.Color.Transparent
        Me.imlLarge.Images.SetKeyName(0, "user")
        Me.imlLarge.Images.SetKeyName(1, "group")
        Me.imlLarge.Images.SetKeyName(2, "deleted")
        '
        'tcMain
        '
        Me.tcMain.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tcMain.Controls.Add(Me.tabUsers)
        Me.tcMain.Controls.Add(Me.tabRoles)
        Me.tcMain.Location = New System.Drawing.Point(12, 12)
        Me.tcMain.Name = "tcMain"
        Me.tcMain.SelectedIndex = 0
        Me.tcMain.Size = New System.Drawing.Size(506, 294)
        Me.tcMain.TabIndex = 1
        '
        'tabUsers
        '
        Me.tabUsers.Controls.Add(Me.ButtonCloneUser)
        Me.tabUsers.Controls.Add(Me.chkShowInactiveUsers)
        Me.tabUsers.Controls.Add(Me.ButtonDeleteUser)
        Me.tabUsers.Controls.Add(Me.ButtonEditUser)
        Me.tabUsers.Controls.Add(Me.ButtonAddUser)
        Me.tabUsers.Controls.Add(Me.ListViewUsers)
        Me.tabUsers.Location = New System.Drawing.Point(4, 22)
        Me.tabUsers.Name = "tabUsers"
        Me.tabUsers.Padding = New System.Windows.Forms.Padding(3)
        Me.tabUsers.Size = New System.Drawing.Size(498, 268)
        Me.tabUsers.TabIndex = 0
        Me.tabUsers.Text = "Users"
        Me.tabUsers.UseVisualStyleBackColor = True
        '
        'ButtonCloneUser
        '
        Me.ButtonCloneUser.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCloneUser.Enabled = False
        Me.ButtonCloneUser.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonCloneUser.Location = New System.Drawing.Point(417, 93)
        Me.ButtonCloneUser.Name = "ButtonCloneUser"
        Me.ButtonCloneUser.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCloneUser.TabIndex = 12
        Me.ButtonCloneUser.Text = "Clone..."
        '
        'chkShowInactiveUsers
        '
        Me.chkShowInactiveUsers.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkShowInactiveUsers.AutoSize = True
        Me.chkShowInactiveUsers.Location = New System.Drawing.Point(6, 245)
        Me.chkShowInactiveUsers.Name = "chkShowInactiveUsers"
        Me.chkShowInactiveUsers.Size = New System.Drawing.Size(124, 17)
        Me.chkShowInactiveUsers.TabIndex = 11
        Me.chkShowInactiveUsers.Text = "Show Inactive Users"
        Me.chkShowInactiveUsers.UseVisualStyleBackColor = True
        '
        'ButtonDeleteUser
        '
        Me.ButtonDeleteUser.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonDeleteUser.Enabled = False
        Me.ButtonDeleteUser.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonDeleteUser.Location = New System.Drawing.Point(417, 64)
        Me.ButtonDeleteUser.Name = "ButtonDeleteUser"
        Me.ButtonDeleteUser.Size = New System.Drawing.Size(75, 23)
        Me.ButtonDeleteUser.TabIndex = 10
        Me.ButtonDeleteUser.Text = "Delete"
        '
        'ButtonEditUser
        '
        Me.ButtonEditUser.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonEditUser.Enabled = False
        Me.ButtonEditUser.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonEditUser.Location = New System.Drawing.Point(417, 35)
        Me.ButtonEditUser.Name = "ButtonEditUser"
        Me.ButtonEditUser.Size = New System.Drawing.Size(75, 23)
        Me.ButtonEditUser.TabIndex = 9
        Me.ButtonEditUser.Text = "Edit..."
        '
        'ButtonAddUser
        '
        Me.ButtonAddUser.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAddUser.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonAddUser.Location = New System.Drawing.Point(417, 6)
        Me.ButtonAddUser.Name = "ButtonAddUser"
        Me.ButtonAddUser.Size = New System.Drawing.Size(75, 23)
        Me.ButtonAddUser.TabIndex = 8
        Me.ButtonAddUser.Text = "Add..."
        '
        'ListViewUsers
        '
        Me.ListViewUsers.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListViewUsers.HideSelection = False
        Me.ListViewUsers.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1})
        Me.ListViewUsers.LargeImageList = Me.imlLarge
        Me.ListViewUsers.Location = New System.Drawing.Point(3, 6)
        Me.ListViewUsers.MultiSelect = False
        Me.ListViewUsers.Name = "ListViewUsers"
        Me.ListViewUsers.Size = New System.Drawing.Size(408, 233)
        Me.ListViewUsers.TabIndex = 7
        Me.ListViewUsers.UseCompatibleStateImageBehavior = False
        '
        'tabRoles
        '
        Me.tabRoles.Controls.Add(Me.btnDeleteRoll)
        Me.tabRoles.Controls.Add(Me.btnEditRole)
        Me.tabRoles.Controls.Add(Me.btnAddRole)
        Me.tabRoles.Controls.Add(Me.lvwRoles)
        Me.tabRoles.Location = New System.Drawing.Point(4, 22)
        Me.tabRoles.Name = "tabRoles"
        Me.tabRoles.Padding = New System.Windows.Forms.Padding(3)
        Me.tabRoles.Size = New System.Drawing.Size(498, 268)
        Me.tabRoles.TabIndex = 1
        Me.tabRoles.Text = "Roles"
        Me.tabRoles.UseVisualStyleBackColor = True
        '
        'btnDeleteRoll
        '
        Me.btnDeleteRoll.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDeleteRoll.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnDeleteRoll.Location = New System.Drawing.Point(417, 64)
        Me.btnDeleteRoll.Name = "btnDeleteRoll"
        Me.btnDeleteRoll.Size = New System.Drawing.Size(75, 23)
        Me.btnDeleteRoll.TabIndex = 14
        Me.btnDeleteRoll.Text = "Delete"
        '
        'btnEditRole
        '
        Me.btnEditRole.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEditRole.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnEditRole.Location = New System.Drawing.Point(417, 35)
        Me.btnEditRole.Name = "btnEditRole"
        Me.btnEditRole.Size = New System.Drawing.Size(75, 23)
        Me.btnEditRole.TabIndex = 13
        Me.btnEditRole.Text = "Edit..."
        '
        'btnAddRole
        '
        Me.btnAddRole.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAddRole.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAddRole.Location = New System.Drawing.Point(417, 6)
        Me.btnAddRole.Name = "btnAddRole"
        Me.btnAddRole.Size = New System.Drawing.Size(75, 23)
        Me.btnAddRole.TabIndex = 12
        Me.btnAddRole.Text = "Add..."
        '
        'lvwRoles
        '
        Me.lvwRoles.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwRoles.HideSelection = False
        Me.lvwRoles.LargeImageList = Me.imlLarge
        Me.lvwRoles.Location = New System.Drawing.Point(3, 6)
        Me.lvwRoles.Name = "lvwRoles"
        Me.lvwRoles.Size = New System.Drawing.Size(408, 256)
        Me.lvwRoles.TabIndex = 11
        Me.lvwRoles.UseCompatibleStateImageBehavior = False
        '
        'frmSecurity
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(530, 319)
        Me.Controls.Add(Me.tcMain)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSecurity"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Security Manager"
        Me.tcMain.ResumeLayout(False)
        Me.tabUsers.ResumeLayout(False)
        Me.tabUsers.PerformLayout()
        Me.tabRoles.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents imlLarge As System.Windows.Forms.ImageList
End Class
End Namespace
