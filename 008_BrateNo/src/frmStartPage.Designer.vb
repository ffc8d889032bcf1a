Namespace BrateNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmStartPage
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents NavigationTabs As System.Windows.Forms.TabControl
    Friend WithEvents WorkflowPage As System.Windows.Forms.TabPage
    Friend WithEvents ReceiptsPage As System.Windows.Forms.TabPage
    Friend WithEvents tvwWorkflowTasks As System.Windows.Forms.TreeView
    Friend WithEvents ReceiptsGridSelectorTreeView As System.Windows.Forms.TreeView
    Friend WithEvents ReceiptsGrid As System.Windows.Forms.DataGridView
    Friend WithEvents ReceiptsSplit As System.Windows.Forms.SplitContainer
    Friend WithEvents WorkflowSplit As System.Windows.Forms.SplitContainer
    Friend WithEvents WorkflowGrid As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvWorkflow As DevExpress.XtraGrid.Views.Grid.GridView

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.NavigationTabs = New System.Windows.Forms.TabControl()
        Me.WorkflowPage = New System.Windows.Forms.TabPage()
        Me.ReceiptsPage = New System.Windows.Forms.TabPage()
        Me.tvwWorkflowTasks = New System.Windows.Forms.TreeView()
        Me.WorkflowSplit = New System.Windows.Forms.SplitContainer()
        Me.WorkflowGrid = New DevExpress.XtraGrid.GridControl()
        Me.gvWorkflow = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ReceiptsSplit = New System.Windows.Forms.SplitContainer()
        Me.ReceiptsGridSelectorTreeView = New System.Windows.Forms.TreeView()
        Me.ReceiptsGrid = New System.Windows.Forms.DataGridView()
        Me.NavigationTabs.SuspendLayout()
        Me.SuspendLayout()
        '
        'NavigationTabs
        '
        Me.NavigationTabs.Controls.Add(Me.WorkflowPage)
        Me.NavigationTabs.Controls.Add(Me.ReceiptsPage)
        Me.NavigationTabs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NavigationTabs.Name = "NavigationTabs"
        '
        'WorkflowPage
        '
        Me.WorkflowPage.Controls.Add(Me.WorkflowSplit)
        Me.WorkflowPage.Name = "WorkflowPage"
        Me.WorkflowPage.Tag = "workflow"
        Me.WorkflowPage.Text = "Workflow"
        '
        'WorkflowSplit
        '
        Me.WorkflowSplit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WorkflowSplit.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.WorkflowSplit.Name = "WorkflowSplit"
        Me.WorkflowSplit.Panel1.Controls.Add(Me.tvwWorkflowTasks)
        Me.WorkflowSplit.Panel2.Controls.Add(Me.WorkflowGrid)
        Me.WorkflowSplit.Size = New System.Drawing.Size(792, 474)
        Me.WorkflowSplit.SplitterDistance = 180
        '
        'WorkflowGrid
        '
        Me.WorkflowGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WorkflowGrid.MainView = Me.gvWorkflow
        Me.WorkflowGrid.Name = "WorkflowGrid"
        Me.WorkflowGrid.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvWorkflow})
        '
        'gvWorkflow
        '
        Me.gvWorkflow.GridControl = Me.WorkflowGrid
        Me.gvWorkflow.Name = "gvWorkflow"
        Me.gvWorkflow.OptionsBehavior.Editable = False
        '
        'tvwWorkflowTasks
        '
        Me.tvwWorkflowTasks.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvwWorkflowTasks.HideSelection = False
        Me.tvwWorkflowTasks.Name = "tvwWorkflowTasks"
        '
        'ReceiptsPage
        '
        Me.ReceiptsPage.Controls.Add(Me.ReceiptsSplit)
        Me.ReceiptsPage.Name = "ReceiptsPage"
        Me.ReceiptsPage.Tag = "receipts"
        Me.ReceiptsPage.Text = "Receipts"
        '
        'ReceiptsSplit
        '
        Me.ReceiptsSplit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ReceiptsSplit.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.ReceiptsSplit.Name = "ReceiptsSplit"
        Me.ReceiptsSplit.Size = New System.Drawing.Size(792, 474)
        Me.ReceiptsSplit.Panel1.Controls.Add(Me.ReceiptsGridSelectorTreeView)
        Me.ReceiptsSplit.Panel2.Controls.Add(Me.ReceiptsGrid)
        Me.ReceiptsSplit.SplitterDistance = 180
        '
        'ReceiptsGridSelectorTreeView
        '
        Me.ReceiptsGridSelectorTreeView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ReceiptsGridSelectorTreeView.HideSelection = False
        Me.ReceiptsGridSelectorTreeView.Name = "ReceiptsGridSelectorTreeView"
        Me.ReceiptsGridSelectorTreeView.Nodes.Add("MyReceipts", "My Receipts Today")
        Me.ReceiptsGridSelectorTreeView.Nodes.Add("AllReceipts", "All Receipts Today")
        '
        'ReceiptsGrid
        '
        Me.ReceiptsGrid.AllowUserToAddRows = False
        Me.ReceiptsGrid.AllowUserToDeleteRows = False
        Me.ReceiptsGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.ReceiptsGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ReceiptsGrid.Name = "ReceiptsGrid"
        Me.ReceiptsGrid.ReadOnly = True
        Me.ReceiptsGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'frmStartPage
        '
        Me.ClientSize = New System.Drawing.Size(800, 500)
        Me.ControlBox = False
        Me.Controls.Add(Me.NavigationTabs)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmStartPage"
        Me.Text = "Start Page"
        Me.NavigationTabs.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub
End Class
End Namespace
