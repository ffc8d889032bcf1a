Imports Ascend.Windows.Forms

Namespace BrateNo
Partial Class eRecordingManagementForm
    Inherits BratenoFormTemplate

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Queues")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Schemas")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Action Items")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Users")
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(eRecordingManagementForm))
        Me.ItemTreeView = New System.Windows.Forms.TreeView()
        Me.imlSmall = New System.Windows.Forms.ImageList()
        Me.imlButtons = New System.Windows.Forms.ImageList()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.NodesTabControl = New DevExpress.XtraTab.XtraTabControl()
        Me.TaskTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.TaskDeleteButton = New System.Windows.Forms.Button()
        Me.TaskSaveButton = New System.Windows.Forms.Button()
        Me.TaskTabControl = New DevExpress.XtraTab.XtraTabControl()
        Me.TaskActionItemsTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.TaskActionItemsListView = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TaskStepsTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.TaskStepsListView = New System.Windows.Forms.ListView()
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TaskUserTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.TaskUsersListView = New System.Windows.Forms.ListView()
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TaskGroupTextBox = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TaskSortTextBox = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TaskNameTextBox = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SchemaTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.ClearInstumentsLinkButton = New System.Windows.Forms.LinkLabel()
        Me.SelectAllInstrumentsLinkButton = New System.Windows.Forms.LinkLabel()
        Me.SchemaSaveButton = New System.Windows.Forms.Button()
        Me.SchemaNameTextBox = New System.Windows.Forms.TextBox()
        Me.SchemaDeleteButton = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.SchemaTabControl = New DevExpress.XtraTab.XtraTabControl()
        Me.SchemaTaskTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.SchemaTasksListView = New System.Windows.Forms.ListView()
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label11 = New System.Windows.Forms.Label()
        Me.SchemaInstrumentsTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.SchemaInstrumentsListView = New System.Windows.Forms.ListView()
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label15 = New System.Windows.Forms.Label()
        Me.UserTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.UserNameTextBox = New System.Windows.Forms.TextBox()
        Me.UserLabel = New System.Windows.Forms.Label()
        Me.UserSaveButton = New System.Windows.Forms.Button()
        Me.UserTabControl = New DevExpress.XtraTab.XtraTabControl()
        Me.UserTasksTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.UserTasksListView = New System.Windows.Forms.ListView()
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label10 = New System.Windows.Forms.Label()
        Me.UserDefaultViewComboBox = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.UserStampsTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.UserStampsListView = New System.Windows.Forms.ListView()
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ActionItemTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.ActionItemDeleteButton = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ActionItemSortTextBox = New System.Windows.Forms.TextBox()
        Me.ActionItemNameTextBox = New System.Windows.Forms.TextBox()
        Me.ActionItemTypeComboBox = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.ActionItemSaveButton = New System.Windows.Forms.Button()
        Me.GradientCaption1 = New Ascend.Windows.Forms.GradientCaption()
        Me.StatusLabel = New System.Windows.Forms.Label()
        CType(Me.NodesTabControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NodesTabControl.SuspendLayout()
        Me.TaskTabPage.SuspendLayout()
        CType(Me.TaskTabControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TaskTabControl.SuspendLayout()
        Me.TaskActionItemsTabPage.SuspendLayout()
        Me.TaskStepsTabPage.SuspendLayout()
        Me.TaskUserTabPage.SuspendLayout()
        Me.SchemaTabPage.SuspendLayout()
        CType(Me.SchemaTabControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SchemaTabControl.SuspendLayout()
        Me.SchemaTaskTabPage.SuspendLayout()
        Me.SchemaInstrumentsTabPage.SuspendLayout()
        Me.UserTabPage.SuspendLayout()
        CType(Me.UserTabControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UserTabControl.SuspendLayout()
        Me.UserTasksTabPage.SuspendLayout()
        Me.UserStampsTabPage.SuspendLayout()
        Me.ActionItemTabPage.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ItemTreeView
        '
        Me.ItemTreeView.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ItemTreeView.ImageKey = "folder"
        Me.ItemTreeView.ImageList = Me.imlSmall
        Me.ItemTreeView.Location = New System.Drawing.Point(12, 12)
        Me.ItemTreeView.Name = "ItemTreeView"
        TreeNode1.Name = "TaskNode"
        TreeNode1.Text = "Queues"
        TreeNode2.Name = "SchemaNode"
        TreeNode2.Text = "Schemas"
        TreeNode3.Name = "ActionItemNode"
        TreeNode3.Text = "Action Items"
        TreeNode4.Name = "UserNode"
        TreeNode4.Text = "Users"
        Me.ItemTreeView.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2, TreeNode3, TreeNode4})
        Me.ItemTreeView.SelectedImageKey = "folder"
        Me.ItemTreeView.Size = New System.Drawing.Size(284, 435)
        Me.ItemTreeView.TabIndex = 0
        '
        'imlSmall
        '
        Me.imlSmall.ImageStream = CType(resources.GetObject("imlSmall.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlSmall.TransparentColor = System.Drawing.Color.Black
        Me.imlSmall.Images.SetKeyName(0, "task")
        Me.imlSmall.Images.SetKeyName(1, "schema")
        Me.imlSmall.Images.SetKeyName(2, "folder")
        Me.imlSmall.Images.SetKeyName(3, "actionitem")
        Me.imlSmall.Images.SetKeyName(4, "user")
        '
        'imlButtons
        '
        Me.imlButtons.ImageStream = CType(resources.GetObject("imlButtons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlButtons.TransparentColor = System.Drawing.Color.Fuchsia
        Me.imlButtons.Images.SetKeyName(0, "BuilderDialog_moveup.bmp")
        Me.imlButtons.Images.SetKeyName(1, "BuilderDialog_movedown.bmp")
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(642, 427)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 10
        Me.btnOK.Text = "Close"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'NodesTabControl
        '
        Me.NodesTabControl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NodesTabControl.Appearance.BackColor2 = System.Drawing.Color.Aqua
        Me.NodesTabControl.Appearance.ForeColor = System.Drawing.SystemColors.Control
        Me.NodesTabControl.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal
        Me.NodesTabControl.Appearance.Options.UseForeColor = True
        Me.NodesTabControl.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.NodesTabControl.Location = New System.Drawing.Point(302, 37)
        Me.NodesTabControl.Name = "NodesTabControl"
        Me.NodesTabControl.SelectedTabPage = Me.TaskTabPage
        Me.NodesTabControl.ShowTabHeader = DevExpress.Utils.DefaultBoolean.[True]
        Me.NodesTabControl.Size = New System.Drawing.Size(415, 381)
        Me.NodesTabControl.TabIndex = 13
        Me.NodesTabControl.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.TaskTabPage, Me.SchemaTabPage, Me.UserTabPage, Me.ActionItemTabPage})
        '
        'TaskTabPage
        '
        Me.TaskTabPage.Appearance.PageClient.BackColor = System.Drawing.SystemColors.Control
        Me.TaskTabPage.Appearance.PageClient.Options.UseBackColor = True
        Me.TaskTabPage.AutoScroll = True
        Me.TaskTabPage.AutoScrollMargin = New System.Drawing.Size(0, 20)
        Me.TaskTabPage.Controls.Add(Me.TaskDeleteButton)
        Me.TaskTabPage.Controls.Add(Me.TaskSaveButton)
        Me.TaskTabPage.Controls.Add(Me.TaskTabControl)
        Me.TaskTabPage.Controls.Add(Me.TaskGroupTextBox)
        Me.TaskTabPage.Controls.Add(Me.Label3)
        Me.TaskTabPage.Controls.Add(Me.TaskSortTextBox)
        Me.TaskTabPage.Controls.Add(Me.Label2)
        Me.TaskTabPage.Controls.Add(Me.TaskNameTextBox)
        Me.TaskTabPage.Controls.Add(Me.Label1)
        Me.TaskTabPage.Name = "TaskTabPage"
        Me.TaskTabPage.Size = New System.Drawing.Size(409, 353)
        Me.TaskTabPage.Tag = "GradientNavigationButton1"
        Me.TaskTabPage.Text = "Tasks"
        '
        'TaskDeleteButton
        '
        Me.TaskDeleteButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskDeleteButton.Location = New System.Drawing.Point(230, 322)
        Me.TaskDeleteButton.Name = "TaskDeleteButton"
        Me.TaskDeleteButton.Size = New System.Drawing.Size(75, 23)
        Me.TaskDeleteButton.TabIndex = 7
        Me.TaskDeleteButton.Text = "Delete"
        Me.TaskDeleteButton.UseVisualStyleBackColor = True
        '
        'TaskSaveButton
        '
        Me.TaskSaveButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskSaveButton.Location = New System.Drawing.Point(311, 322)
        Me.TaskSaveButton.Name = "TaskSaveButton"
        Me.TaskSaveButton.Size = New System.Drawing.Size(75, 23)
        Me.TaskSaveButton.TabIndex = 8
        Me.TaskSaveButton.Text = "Add"
        Me.TaskSaveButton.UseVisualStyleBackColor = True
        '
        'TaskTabControl
        '
        Me.TaskTabControl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskTabControl.Appearance.BackColor2 = System.Drawing.Color.Aqua
        Me.TaskTabControl.Appearance.ForeColor = System.Drawing.SystemColors.Control
        Me.TaskTabControl.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal
        Me.TaskTabControl.Appearance.Options.UseForeColor = True
        Me.TaskTabControl.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.TaskTabControl.Location = New System.Drawing.Point(16, 54)
        Me.TaskTabControl.Name = "TaskTabControl"
        Me.TaskTabControl.SelectedTabPage = Me.TaskActionItemsTabPage
        Me.TaskTabControl.ShowTabHeader = DevExpress.Utils.DefaultBoolean.[True]
        Me.TaskTabControl.Size = New System.Drawing.Size(375, 262)
        Me.TaskTabControl.TabIndex = 6
        Me.TaskTabControl.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.TaskActionItemsTabPage, Me.TaskStepsTabPage, Me.TaskUserTabPage})
        '
        'TaskActionItemsTabPage
        '
        Me.TaskActionItemsTabPage.Appearance.PageClient.BackColor = System.Drawing.SystemColors.Control
        Me.TaskActionItemsTabPage.Appearance.PageClient.Options.UseBackColor = True
        Me.TaskActionItemsTabPage.AutoScroll = True
        Me.TaskActionItemsTabPage.AutoScrollMargin = New System.Drawing.Size(0, 20)
        Me.TaskActionItemsTabPage.Controls.Add(Me.TaskActionItemsListView)
        Me.TaskActionItemsTabPage.Controls.Add(Me.Label4)
        Me.TaskActionItemsTabPage.Name = "TaskActionItemsTabPage"
        Me.TaskActionItemsTabPage.Size = New System.Drawing.Size(369, 234)
        Me.TaskActionItemsTabPage.Tag = "GradientNavigationButton1"
        Me.TaskActionItemsTabPage.Text = "Action Items"
        '
        'TaskActionItemsListView
        '
        Me.TaskActionItemsListView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskActionItemsListView.CheckBoxes = True
        Me.TaskActionItemsListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.TaskActionItemsListView.Location = New System.Drawing.Point(15, 30)
        Me.TaskActionItemsListView.Name = "TaskActionItemsListView"
        Me.TaskActionItemsListView.Size = New System.Drawing.Size(333, 194)
        Me.TaskActionItemsListView.TabIndex = 4
        Me.TaskActionItemsListView.UseCompatibleStateImageBehavior = False
        Me.TaskActionItemsListView.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Action Items"
        Me.ColumnHeader1.Width = 305
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 14)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(117, 13)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Assigned Action Items:"
        '
        'TaskStepsTabPage
        '
        Me.TaskStepsTabPage.Appearance.PageClient.BackColor = System.Drawing.SystemColors.Control
        Me.TaskStepsTabPage.Appearance.PageClient.Options.UseBackColor = True
        Me.TaskStepsTabPage.Controls.Add(Me.TaskStepsListView)
        Me.TaskStepsTabPage.Controls.Add(Me.Label9)
        Me.TaskStepsTabPage.Name = "TaskStepsTabPage"
        Me.TaskStepsTabPage.Size = New System.Drawing.Size(369, 234)
        Me.TaskStepsTabPage.Text = "Steps"
        '
        'TaskStepsListView
        '
        Me.TaskStepsListView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskStepsListView.CheckBoxes = True
        Me.TaskStepsListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2})
        Me.TaskStepsListView.Location = New System.Drawing.Point(15, 30)
        Me.TaskStepsListView.Name = "TaskStepsListView"
        Me.TaskStepsListView.Size = New System.Drawing.Size(333, 194)
        Me.TaskStepsListView.TabIndex = 5
        Me.TaskStepsListView.UseCompatibleStateImageBehavior = False
        Me.TaskStepsListView.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Steps"
        Me.ColumnHeader2.Width = 305
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 14)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(84, 13)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "Assigned Steps:"
        '
        'TaskUserTabPage
        '
        Me.TaskUserTabPage.Appearance.PageClient.BackColor = System.Drawing.SystemColors.Control
        Me.TaskUserTabPage.Appearance.PageClient.Options.UseBackColor = True
        Me.TaskUserTabPage.Controls.Add(Me.TaskUsersListView)
        Me.TaskUserTabPage.Controls.Add(Me.Label16)
        Me.TaskUserTabPage.Name = "TaskUserTabPage"
        Me.TaskUserTabPage.Size = New System.Drawing.Size(369, 234)
        Me.TaskUserTabPage.Text = "Users"
        '
        'TaskUsersListView
        '
        Me.TaskUsersListView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskUsersListView.CheckBoxes = True
        Me.TaskUsersListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader7})
        Me.TaskUsersListView.Location = New System.Drawing.Point(15, 30)
        Me.TaskUsersListView.Name = "TaskUsersListView"
        Me.TaskUsersListView.Size = New System.Drawing.Size(333, 194)
        Me.TaskUsersListView.TabIndex = 6
        Me.TaskUsersListView.UseCompatibleStateImageBehavior = False
        Me.TaskUsersListView.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Users"
        Me.ColumnHeader7.Width = 305
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(12, 14)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(84, 13)
        Me.Label16.TabIndex = 5
        Me.Label16.Text = "Assigned Users:"
        '
        'TaskGroupTextBox
        '
        Me.TaskGroupTextBox.Location = New System.Drawing.Point(333, 17)
        Me.TaskGroupTextBox.Name = "TaskGroupTextBox"
        Me.TaskGroupTextBox.Size = New System.Drawing.Size(57, 21)
        Me.TaskGroupTextBox.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(292, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Group:"
        '
        'TaskSortTextBox
        '
        Me.TaskSortTextBox.Location = New System.Drawing.Point(228, 17)
        Me.TaskSortTextBox.Name = "TaskSortTextBox"
        Me.TaskSortTextBox.Size = New System.Drawing.Size(57, 21)
        Me.TaskSortTextBox.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(197, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(31, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Sort:"
        '
        'TaskNameTextBox
        '
        Me.TaskNameTextBox.Location = New System.Drawing.Point(52, 17)
        Me.TaskNameTextBox.MaxLength = 20
        Me.TaskNameTextBox.Name = "TaskNameTextBox"
        Me.TaskNameTextBox.Size = New System.Drawing.Size(138, 21)
        Me.TaskNameTextBox.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Name:"
        '
        'SchemaTabPage
        '
        Me.SchemaTabPage.Appearance.PageClient.BackColor = System.Drawing.SystemColors.Control
        Me.SchemaTabPage.Appearance.PageClient.Options.UseBackColor = True
        Me.SchemaTabPage.Controls.Add(Me.ClearInstumentsLinkButton)
        Me.SchemaTabPage.Controls.Add(Me.SelectAllInstrumentsLinkButton)
        Me.SchemaTabPage.Controls.Add(Me.SchemaSaveButton)
        Me.SchemaTabPage.Controls.Add(Me.SchemaNameTextBox)
        Me.SchemaTabPage.Controls.Add(Me.SchemaDeleteButton)
        Me.SchemaTabPage.Controls.Add(Me.Label5)
        Me.SchemaTabPage.Controls.Add(Me.SchemaTabControl)
        Me.SchemaTabPage.Name = "SchemaTabPage"
        Me.SchemaTabPage.Size = New System.Drawing.Size(409, 353)
        Me.SchemaTabPage.Text = "Schemas"
        '
        'ClearInstumentsLinkButton
        '
        Me.ClearInstumentsLinkButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ClearInstumentsLinkButton.AutoSize = True
        Me.ClearInstumentsLinkButton.Location = New System.Drawing.Point(73, 319)
        Me.ClearInstumentsLinkButton.Name = "ClearInstumentsLinkButton"
        Me.ClearInstumentsLinkButton.Size = New System.Drawing.Size(32, 13)
        Me.ClearInstumentsLinkButton.TabIndex = 19
        Me.ClearInstumentsLinkButton.TabStop = True
        Me.ClearInstumentsLinkButton.Text = "Clear"
        '
        'SelectAllInstrumentsLinkButton
        '
        Me.SelectAllInstrumentsLinkButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.SelectAllInstrumentsLinkButton.AutoSize = True
        Me.SelectAllInstrumentsLinkButton.Location = New System.Drawing.Point(16, 319)
        Me.SelectAllInstrumentsLinkButton.Name = "SelectAllInstrumentsLinkButton"
        Me.SelectAllInstrumentsLinkButton.Size = New System.Drawing.Size(49, 13)
        Me.SelectAllInstrumentsLinkButton.TabIndex = 18
        Me.SelectAllInstrumentsLinkButton.TabStop = True
        Me.SelectAllInstrumentsLinkButton.Text = "Select all"
        '
        'SchemaSaveButton
        '
        Me.SchemaSaveButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SchemaSaveButton.Location = New System.Drawing.Point(311, 322)
        Me.SchemaSaveButton.Name = "SchemaSaveButton"
        Me.SchemaSaveButton.Size = New System.Drawing.Size(75, 23)
        Me.SchemaSaveButton.TabIndex = 10
        Me.SchemaSaveButton.Text = "Add"
        Me.SchemaSaveButton.UseVisualStyleBackColor = True
        '
        'SchemaNameTextBox
        '
        Me.SchemaNameTextBox.Location = New System.Drawing.Point(52, 17)
        Me.SchemaNameTextBox.MaxLength = 20
        Me.SchemaNameTextBox.Name = "SchemaNameTextBox"
        Me.SchemaNameTextBox.Size = New System.Drawing.Size(316, 21)
        Me.SchemaNameTextBox.TabIndex = 12
        '
        'SchemaDeleteButton
        '
        Me.SchemaDeleteButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SchemaDeleteButton.Location = New System.Drawing.Point(230, 322)
        Me.SchemaDeleteButton.Name = "SchemaDeleteButton"
        Me.SchemaDeleteButton.Size = New System.Drawing.Size(75, 23)
        Me.SchemaDeleteButton.TabIndex = 9
        Me.SchemaDeleteButton.Text = "Delete"
        Me.SchemaDeleteButton.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(38, 13)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Name:"
        '
        'SchemaTabControl
        '
        Me.SchemaTabControl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SchemaTabControl.Appearance.BackColor2 = System.Drawing.Color.Aqua
        Me.SchemaTabControl.Appearance.ForeColor = System.Drawing.SystemColors.Control
        Me.SchemaTabControl.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal
        Me.SchemaTabControl.Appearance.Options.UseForeColor = True
        Me.SchemaTabControl.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.SchemaTabControl.Location = New System.Drawing.Point(16, 54)
        Me.SchemaTabControl.Name = "SchemaTabControl"
        Me.SchemaTabControl.SelectedTabPage = Me.SchemaTaskTabPage
        Me.SchemaTabControl.ShowTabHeader = DevExpress.Utils.DefaultBoolean.[True]
        Me.SchemaTabControl.Size = New System.Drawing.Size(375, 262)
        Me.SchemaTabControl.TabIndex = 15
        Me.SchemaTabControl.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.SchemaTaskTabPage, Me.SchemaInstrumentsTabPage})
        '
        'SchemaTaskTabPage
        '
        Me.SchemaTaskTabPage.Appearance.PageClient.BackColor = System.Drawing.SystemColors.Control
        Me.SchemaTaskTabPage.Appearance.PageClient.Options.UseBackColor = True
        Me.SchemaTaskTabPage.AutoScroll = True
        Me.SchemaTaskTabPage.AutoScrollMargin = New System.Drawing.Size(0, 20)
        Me.SchemaTaskTabPage.Controls.Add(Me.SchemaTasksListView)
        Me.SchemaTaskTabPage.Controls.Add(Me.Label11)
        Me.SchemaTaskTabPage.Name = "SchemaTaskTabPage"
        Me.SchemaTaskTabPage.Size = New System.Drawing.Size(369, 234)
        Me.SchemaTaskTabPage.Tag = "GradientNavigationButton1"
        Me.SchemaTaskTabPage.Text = "Queues"
        '
        'SchemaTasksListView
        '
        Me.SchemaTasksListView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SchemaTasksListView.CheckBoxes = True
        Me.SchemaTasksListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3})
        Me.SchemaTasksListView.Location = New System.Drawing.Point(15, 30)
        Me.SchemaTasksListView.Name = "SchemaTasksListView"
        Me.SchemaTasksListView.Size = New System.Drawing.Size(335, 194)
        Me.SchemaTasksListView.TabIndex = 13
        Me.SchemaTasksListView.UseCompatibleStateImageBehavior = False
        Me.SchemaTasksListView.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Queues"
        Me.ColumnHeader3.Width = 305
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(12, 14)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(94, 13)
        Me.Label11.TabIndex = 14
        Me.Label11.Text = "Assigned Queues:"
        '
        'SchemaInstrumentsTabPage
        '
        Me.SchemaInstrumentsTabPage.Appearance.PageClient.BackColor = System.Drawing.SystemColors.Control
        Me.SchemaInstrumentsTabPage.Appearance.PageClient.Options.UseBackColor = True
        Me.SchemaInstrumentsTabPage.Controls.Add(Me.SchemaInstrumentsListView)
        Me.SchemaInstrumentsTabPage.Controls.Add(Me.Label15)
        Me.SchemaInstrumentsTabPage.Name = "SchemaInstrumentsTabPage"
        Me.SchemaInstrumentsTabPage.Size = New System.Drawing.Size(369, 234)
        Me.SchemaInstrumentsTabPage.Text = "Instruments"
        '
        'SchemaInstrumentsListView
        '
        Me.SchemaInstrumentsListView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SchemaInstrumentsListView.CheckBoxes = True
        Me.SchemaInstrumentsListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader6})
        Me.SchemaInstrumentsListView.Location = New System.Drawing.Point(15, 30)
        Me.SchemaInstrumentsListView.Name = "SchemaInstrumentsListView"
        Me.SchemaInstrumentsListView.Size = New System.Drawing.Size(335, 194)
        Me.SchemaInstrumentsListView.TabIndex = 16
        Me.SchemaInstrumentsListView.UseCompatibleStateImageBehavior = False
        Me.SchemaInstrumentsListView.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Instrument Name"
        Me.ColumnHeader6.Width = 305
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(12, 14)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(115, 13)
        Me.Label15.TabIndex = 15
        Me.Label15.Text = "Assigned Instruments:"
        '
        'UserTabPage
        '
        Me.UserTabPage.Appearance.PageClient.BackColor = System.Drawing.SystemColors.Control
        Me.UserTabPage.Appearance.PageClient.Options.UseBackColor = True
        Me.UserTabPage.Controls.Add(Me.UserNameTextBox)
        Me.UserTabPage.Controls.Add(Me.UserLabel)
        Me.UserTabPage.Controls.Add(Me.UserSaveButton)
        Me.UserTabPage.Controls.Add(Me.UserTabControl)
        Me.UserTabPage.Controls.Add(Me.Label6)
        Me.UserTabPage.Name = "UserTabPage"
        Me.UserTabPage.Size = New System.Drawing.Size(409, 353)
        Me.UserTabPage.Text = "Users"
        '
        'UserNameTextBox
        '
        Me.UserNameTextBox.Enabled = False
        Me.UserNameTextBox.Location = New System.Drawing.Point(52, 17)
        Me.UserNameTextBox.MaxLength = 20
        Me.UserNameTextBox.Name = "UserNameTextBox"
        Me.UserNameTextBox.Size = New System.Drawing.Size(316, 21)
        Me.UserNameTextBox.TabIndex = 14
        '
        'UserLabel
        '
        Me.UserLabel.AutoSize = True
        Me.UserLabel.Location = New System.Drawing.Point(12, 20)
        Me.UserLabel.Name = "UserLabel"
        Me.UserLabel.Size = New System.Drawing.Size(38, 13)
        Me.UserLabel.TabIndex = 13
        Me.UserLabel.Text = "Name:"
        '
        'UserSaveButton
        '
        Me.UserSaveButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UserSaveButton.Location = New System.Drawing.Point(311, 322)
        Me.UserSaveButton.Name = "UserSaveButton"
        Me.UserSaveButton.Size = New System.Drawing.Size(75, 23)
        Me.UserSaveButton.TabIndex = 11
        Me.UserSaveButton.Text = "Update"
        Me.UserSaveButton.UseVisualStyleBackColor = True
        '
        'UserTabControl
        '
        Me.UserTabControl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UserTabControl.Appearance.BackColor2 = System.Drawing.Color.Aqua
        Me.UserTabControl.Appearance.ForeColor = System.Drawing.SystemColors.Control
        Me.UserTabControl.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal
        Me.UserTabControl.Appearance.Options.UseForeColor = True
        Me.UserTabControl.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.UserTabControl.Location = New System.Drawing.Point(16, 54)
        Me.UserTabControl.Name = "UserTabControl"
        Me.UserTabControl.SelectedTabPage = Me.UserTasksTabPage
        Me.UserTabControl.ShowTabHeader = DevExpress.Utils.DefaultBoolean.[True]
        Me.UserTabControl.Size = New System.Drawing.Size(375, 262)
        Me.UserTabControl.TabIndex = 7
        Me.UserTabControl.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.UserTasksTabPage, Me.UserStampsTabPage})
        '
        'UserTasksTabPage
        '
        Me.UserTasksTabPage.Appearance.PageClient.BackColor = System.Drawing.SystemColors.Control
        Me.UserTasksTabPage.Appearance.PageClient.Options.UseBackColor = True
        Me.UserTasksTabPage.Controls.Add(Me.UserTasksListView)
        Me.UserTasksTabPage.Controls.Add(Me.Label10)
        Me.UserTasksTabPage.Controls.Add(Me.UserDefaultViewComboBox)
        Me.UserTasksTabPage.Controls.Add(Me.Label8)
        Me.UserTasksTabPage.Name = "UserTasksTabPage"
        Me.UserTasksTabPage.Size = New System.Drawing.Size(369, 234)
        Me.UserTasksTabPage.Text = "Queues"
        '
        'UserTasksListView
        '
        Me.UserTasksListView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UserTasksListView.CheckBoxes = True
        Me.UserTasksListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader5})
        Me.UserTasksListView.Location = New System.Drawing.Point(15, 30)
        Me.UserTasksListView.Name = "UserTasksListView"
        Me.UserTasksListView.Size = New System.Drawing.Size(335, 160)
        Me.UserTasksListView.TabIndex = 5
        Me.UserTasksListView.UseCompatibleStateImageBehavior = False
        Me.UserTasksListView.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Queues"
        Me.ColumnHeader5.Width = 305
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(12, 203)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(71, 13)
        Me.Label10.TabIndex = 8
        Me.Label10.Text = "Default View:"
        '
        'UserDefaultViewComboBox
        '
        Me.UserDefaultViewComboBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UserDefaultViewComboBox.DisplayMember = "TaskName"
        Me.UserDefaultViewComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.UserDefaultViewComboBox.FormattingEnabled = True
        Me.UserDefaultViewComboBox.Location = New System.Drawing.Point(88, 200)
        Me.UserDefaultViewComboBox.Name = "UserDefaultViewComboBox"
        Me.UserDefaultViewComboBox.Size = New System.Drawing.Size(262, 21)
        Me.UserDefaultViewComboBox.TabIndex = 7
        Me.UserDefaultViewComboBox.ValueMember = "TaskID"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 14)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(94, 13)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "Assigned Queues:"
        '
        'UserStampsTabPage
        '
        Me.UserStampsTabPage.Appearance.PageClient.BackColor = System.Drawing.SystemColors.Control
        Me.UserStampsTabPage.Appearance.PageClient.Options.UseBackColor = True
        Me.UserStampsTabPage.AutoScroll = True
        Me.UserStampsTabPage.AutoScrollMargin = New System.Drawing.Size(0, 20)
        Me.UserStampsTabPage.Controls.Add(Me.UserStampsListView)
        Me.UserStampsTabPage.Controls.Add(Me.Label7)
        Me.UserStampsTabPage.Name = "UserStampsTabPage"
        Me.UserStampsTabPage.Size = New System.Drawing.Size(369, 234)
        Me.UserStampsTabPage.Tag = "GradientNavigationButton1"
        Me.UserStampsTabPage.Text = "Stamps"
        '
        'UserStampsListView
        '
        Me.UserStampsListView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UserStampsListView.CheckBoxes = True
        Me.UserStampsListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader4})
        Me.UserStampsListView.Location = New System.Drawing.Point(15, 30)
        Me.UserStampsListView.Name = "UserStampsListView"
        Me.UserStampsListView.Size = New System.Drawing.Size(335, 194)
        Me.UserStampsListView.TabIndex = 6
        Me.UserStampsListView.UseCompatibleStateImageBehavior = False
        Me.UserStampsListView.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Stamps"
        Me.ColumnHeader4.Width = 305
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 14)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(92, 13)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Assigned Stamps:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(82, 132)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(254, 26)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Select a user to manage."
        '
        'ActionItemTabPage
        '
        Me.ActionItemTabPage.Appearance.PageClient.BackColor = System.Drawing.SystemColors.Control
        Me.ActionItemTabPage.Appearance.PageClient.Options.UseBackColor = True
        Me.ActionItemTabPage.Controls.Add(Me.ActionItemDeleteButton)
        Me.ActionItemTabPage.Controls.Add(Me.GroupBox1)
        Me.ActionItemTabPage.Controls.Add(Me.ActionItemSaveButton)
        Me.ActionItemTabPage.Name = "ActionItemTabPage"
        Me.ActionItemTabPage.Size = New System.Drawing.Size(409, 353)
        Me.ActionItemTabPage.Text = "Action Items"
        '
        'ActionItemDeleteButton
        '
        Me.ActionItemDeleteButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ActionItemDeleteButton.Location = New System.Drawing.Point(194, 198)
        Me.ActionItemDeleteButton.Name = "ActionItemDeleteButton"
        Me.ActionItemDeleteButton.Size = New System.Drawing.Size(75, 23)
        Me.ActionItemDeleteButton.TabIndex = 1
        Me.ActionItemDeleteButton.Text = "Delete"
        Me.ActionItemDeleteButton.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ActionItemSortTextBox)
        Me.GroupBox1.Controls.Add(Me.ActionItemNameTextBox)
        Me.GroupBox1.Controls.Add(Me.ActionItemTypeComboBox)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Location = New System.Drawing.Point(51, 80)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(310, 106)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Action Item"
        '
        'ActionItemSortTextBox
        '
        Me.ActionItemSortTextBox.Location = New System.Drawing.Point(59, 61)
        Me.ActionItemSortTextBox.Name = "ActionItemSortTextBox"
        Me.ActionItemSortTextBox.Size = New System.Drawing.Size(46, 21)
        Me.ActionItemSortTextBox.TabIndex = 1
        '
        'ActionItemNameTextBox
        '
        Me.ActionItemNameTextBox.Location = New System.Drawing.Point(59, 26)
        Me.ActionItemNameTextBox.MaxLength = 250
        Me.ActionItemNameTextBox.Name = "ActionItemNameTextBox"
        Me.ActionItemNameTextBox.Size = New System.Drawing.Size(228, 21)
        Me.ActionItemNameTextBox.TabIndex = 0
        '
        'ActionItemTypeComboBox
        '
        Me.ActionItemTypeComboBox.DisplayMember = "Display"
        Me.ActionItemTypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ActionItemTypeComboBox.FormattingEnabled = True
        Me.ActionItemTypeComboBox.Location = New System.Drawing.Point(147, 61)
        Me.ActionItemTypeComboBox.Name = "ActionItemTypeComboBox"
        Me.ActionItemTypeComboBox.Size = New System.Drawing.Size(140, 21)
        Me.ActionItemTypeComboBox.TabIndex = 11
        Me.ActionItemTypeComboBox.ValueMember = "Value"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(111, 64)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(35, 13)
        Me.Label12.TabIndex = 10
        Me.Label12.Text = "Type:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(17, 29)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(38, 13)
        Me.Label14.TabIndex = 6
        Me.Label14.Text = "Name:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(26, 64)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(31, 13)
        Me.Label13.TabIndex = 8
        Me.Label13.Text = "Sort:"
        '
        'ActionItemSaveButton
        '
        Me.ActionItemSaveButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ActionItemSaveButton.Location = New System.Drawing.Point(275, 198)
        Me.ActionItemSaveButton.Name = "ActionItemSaveButton"
        Me.ActionItemSaveButton.Size = New System.Drawing.Size(75, 23)
        Me.ActionItemSaveButton.TabIndex = 2
        Me.ActionItemSaveButton.Text = "Update"
        Me.ActionItemSaveButton.UseVisualStyleBackColor = True
        '
        'GradientCaption1
        '
        Me.GradientCaption1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GradientCaption1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GradientCaption1.BorderColor = New Ascend.BorderColor(System.Drawing.Color.Gray)
        Me.GradientCaption1.Location = New System.Drawing.Point(302, 12)
        Me.GradientCaption1.Name = "GradientCaption1"
        Me.GradientCaption1.Size = New System.Drawing.Size(413, 24)
        Me.GradientCaption1.TabIndex = 1
        Me.GradientCaption1.Text = "Queues"
        '
        'StatusLabel
        '
        Me.StatusLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.StatusLabel.AutoSize = True
        Me.StatusLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.StatusLabel.Location = New System.Drawing.Point(338, 427)
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(41, 15)
        Me.StatusLabel.TabIndex = 14
        Me.StatusLabel.Text = "Status"
        '
        'eRecordingManagementForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(729, 459)
        Me.Controls.Add(Me.StatusLabel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.ItemTreeView)
        Me.Controls.Add(Me.GradientCaption1)
        Me.Controls.Add(Me.NodesTabControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "eRecordingManagementForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "eRecording Workflow Management"
        CType(Me.NodesTabControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NodesTabControl.ResumeLayout(False)
        Me.TaskTabPage.ResumeLayout(False)
        Me.TaskTabPage.PerformLayout()
        CType(Me.TaskTabControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TaskTabControl.ResumeLayout(False)
        Me.TaskActionItemsTabPage.ResumeLayout(False)
        Me.TaskActionItemsTabPage.PerformLayout()
        Me.TaskStepsTabPage.ResumeLayout(False)
        Me.TaskStepsTabPage.PerformLayout()
        Me.TaskUserTabPage.ResumeLayout(False)
        Me.TaskUserTabPage.PerformLayout()
        Me.SchemaTabPage.ResumeLayout(False)
        Me.SchemaTabPage.PerformLayout()
        CType(Me.SchemaTabControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SchemaTabControl.ResumeLayout(False)
        Me.SchemaTaskTabPage.ResumeLayout(False)
        Me.SchemaTaskTabPage.PerformLayout()
        Me.SchemaInstrumentsTabPage.ResumeLayout(False)
        Me.SchemaInstrumentsTabPage.PerformLayout()
        Me.UserTabPage.ResumeLayout(False)
        Me.UserTabPage.PerformLayout()
        CType(Me.UserTabControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UserTabControl.ResumeLayout(False)
        Me.UserTasksTabPage.ResumeLayout(False)
        Me.UserTasksTabPage.PerformLayout()
        Me.UserStampsTabPage.ResumeLayout(False)
        Me.UserStampsTabPage.PerformLayout()
        Me.ActionItemTabPage.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
End Namespace
