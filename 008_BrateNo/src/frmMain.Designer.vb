Namespace BrateNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents MainMenu As System.Windows.Forms.MenuStrip
    Friend WithEvents FileMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StartPageMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportsMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetupMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ManageWorkstationsSettingsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LockedRecordAdminMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ManageERecordingVendorsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ManageAdjustmentTypesMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ManageCashDrawersMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ManagePaymentTypesMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ManageFeeStructuresMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ManageDepartmentsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ManageExtendedFieldsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ManageBookTypesMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InstrumentListReportMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReceiptAuditLogReportMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WindowMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CascadeMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TileMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainStatus As System.Windows.Forms.StatusStrip
    Friend WithEvents UserStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents DatabaseStatusLabel As System.Windows.Forms.ToolStripStatusLabel

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.MainMenu = New System.Windows.Forms.MenuStrip()
        Me.FileMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.StartPageMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReportsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.SetupMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManageWorkstationsSettingsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LockedRecordAdminMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManageERecordingVendorsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManageAdjustmentTypesMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManageCashDrawersMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManagePaymentTypesMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManageFeeStructuresMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManageDepartmentsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManageExtendedFieldsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManageBookTypesMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InstrumentListReportMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReceiptAuditLogReportMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WindowMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.CascadeMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TileMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainStatus = New System.Windows.Forms.StatusStrip()
        Me.UserStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.DatabaseStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MainMenu.SuspendLayout()
        Me.MainStatus.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu
        '
        Me.MainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenu, Me.ReportsMenu, Me.SetupMenu, Me.WindowMenu, Me.HelpMenu})
        Me.MainMenu.MdiWindowListItem = Me.WindowMenu
        Me.MainMenu.Name = "MainMenu"
        '
        'FileMenu
        '
        Me.FileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StartPageMenuItem, Me.ExitMenuItem})
        Me.FileMenu.Name = "FileMenu"
        Me.FileMenu.Text = "&File"
        '
        'StartPageMenuItem
        '
        Me.StartPageMenuItem.Name = "StartPageMenuItem"
        Me.StartPageMenuItem.Text = "&Start Page"
        '
        'ExitMenuItem
        '
        Me.ExitMenuItem.Name = "ExitMenuItem"
        Me.ExitMenuItem.Text = "E&xit"
        '
        'ReportsMenu
        '
        Me.ReportsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InstrumentListReportMenuItem, Me.ReceiptAuditLogReportMenuItem})
        Me.ReportsMenu.Name = "ReportsMenu"
        Me.ReportsMenu.Text = "&Reports"
        '
        'InstrumentListReportMenuItem
        '
        Me.InstrumentListReportMenuItem.Name = "InstrumentListReportMenuItem"
        Me.InstrumentListReportMenuItem.Tag = Global.BrateNo.Common.Enums.MenuItems.InstrumentListReport
        Me.InstrumentListReportMenuItem.Text = "Instrument List Report"
        '
        'ReceiptAuditLogReportMenuItem
        '
        Me.ReceiptAuditLogReportMenuItem.Name = "ReceiptAuditLogReportMenuItem"
        Me.ReceiptAuditLogReportMenuItem.Tag = Global.BrateNo.Common.Enums.MenuItems.ReceiptAuditLogReport
        Me.ReceiptAuditLogReportMenuItem.Text = "Receipt Audit Log Report"
        '
        'SetupMenu
        '
        Me.SetupMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ManageWorkstationsSettingsMenuItem, Me.LockedRecordAdminMenuItem, Me.ManageERecordingVendorsMenuItem, Me.ManageAdjustmentTypesMenuItem, Me.ManageCashDrawersMenuItem, Me.ManagePaymentTypesMenuItem, Me.ManageFeeStructuresMenuItem, Me.ManageDepartmentsMenuItem, Me.ManageExtendedFieldsMenuItem, Me.ManageBookTypesMenuItem})
        Me.SetupMenu.Name = "SetupMenu"
        Me.SetupMenu.Text = "&Setup"
        '
        'ManageWorkstationsSettingsMenuItem
        '
        Me.ManageWorkstationsSettingsMenuItem.Name = "ManageWorkstationsSettingsMenuItem"
        Me.ManageWorkstationsSettingsMenuItem.Tag = Global.BrateNo.Common.Enums.MenuItems.ManageWorkstationsSettings
        Me.ManageWorkstationsSettingsMenuItem.Text = "Manage Workstations Settings"
        '
        'LockedRecordAdminMenuItem
        '
        Me.LockedRecordAdminMenuItem.Name = "LockedRecordAdminMenuItem"
        Me.LockedRecordAdminMenuItem.Tag = Global.BrateNo.Common.Enums.MenuItems.LockedRecordAdmin
        Me.LockedRecordAdminMenuItem.Text = "Locked Record Admin"
        '
        'ManageERecordingVendorsMenuItem
        '
        Me.ManageERecordingVendorsMenuItem.Name = "ManageERecordingVendorsMenuItem"
        Me.ManageERecordingVendorsMenuItem.Tag = Global.BrateNo.Common.Enums.MenuItems.ManageERecordingVendors
        Me.ManageERecordingVendorsMenuItem.Text = "Manage eRecording Vendors"
        '
        'ManageAdjustmentTypesMenuItem
        '
        Me.ManageAdjustmentTypesMenuItem.Name = "ManageAdjustmentTypesMenuItem"
        Me.ManageAdjustmentTypesMenuItem.Tag = Global.BrateNo.Common.Enums.MenuItems.ManageAdjustmentTypes
        Me.ManageAdjustmentTypesMenuItem.Text = "Manage Adjustment Types"
        '
        'ManageCashDrawersMenuItem
        '
        Me.ManageCashDrawersMenuItem.Name = "ManageCashDrawersMenuItem"
        Me.ManageCashDrawersMenuItem.Tag = Global.BrateNo.Common.Enums.MenuItems.ManageCashDrawers
        Me.ManageCashDrawersMenuItem.Text = "Manage Cash Drawers"
        '
        'ManagePaymentTypesMenuItem
        '
        Me.ManagePaymentTypesMenuItem.Name = "ManagePaymentTypesMenuItem"
        Me.ManagePaymentTypesMenuItem.Tag = Global.BrateNo.Common.Enums.MenuItems.ManagePaymentTypes
        Me.ManagePaymentTypesMenuItem.Text = "Manage Payment Types"
        '
        'ManageFeeStructuresMenuItem
        '
        Me.ManageFeeStructuresMenuItem.Name = "ManageFeeStructuresMenuItem"
        Me.ManageFeeStructuresMenuItem.Tag = Global.BrateNo.Common.Enums.MenuItems.ManageFeeStructures
        Me.ManageFeeStructuresMenuItem.Text = "Fee Structures"
        '
        'ManageDepartmentsMenuItem
        '
        Me.ManageDepartmentsMenuItem.Name = "ManageDepartmentsMenuItem"
        Me.ManageDepartmentsMenuItem.Tag = Global.BrateNo.Common.Enums.MenuItems.ManageDepartments
        Me.ManageDepartmentsMenuItem.Text = "Manage Departments"
        '
        'ManageExtendedFieldsMenuItem
        '
        Me.ManageExtendedFieldsMenuItem.Name = "ManageExtendedFieldsMenuItem"
        Me.ManageExtendedFieldsMenuItem.Tag = Global.BrateNo.Common.Enums.MenuItems.ManageExtendedFields
        Me.ManageExtendedFieldsMenuItem.Text = "Manage Extended Fields"
        '
        'ManageBookTypesMenuItem
        '
        Me.ManageBookTypesMenuItem.Name = "ManageBookTypesMenuItem"
        Me.ManageBookTypesMenuItem.Tag = Global.BrateNo.Common.Enums.MenuItems.ManageBookTypes
        Me.ManageBookTypesMenuItem.Text = "Manage Book Types"
        '
        'WindowMenu
        '
        Me.WindowMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CascadeMenuItem, Me.TileMenuItem})
        Me.WindowMenu.Name = "WindowMenu"
        Me.WindowMenu.Text = "&Window"
        '
        'CascadeMenuItem
        '
        Me.CascadeMenuItem.Name = "CascadeMenuItem"
        Me.CascadeMenuItem.Text = "&Cascade"
        '
        'TileMenuItem
        '
        Me.TileMenuItem.Name = "TileMenuItem"
        Me.TileMenuItem.Text = "&Tile"
        '
        'HelpMenu
        '
        Me.HelpMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutMenuItem})
        Me.HelpMenu.Name = "HelpMenu"
        Me.HelpMenu.Text = "&Help"
        '
        'AboutMenuItem
        '
        Me.AboutMenuItem.Name = "AboutMenuItem"
        Me.AboutMenuItem.Text = "&About BrateNo"
        '
        'MainStatus
        '
        Me.MainStatus.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UserStatusLabel, Me.DatabaseStatusLabel})
        Me.MainStatus.Name = "MainStatus"
        '
        'frmMain
        '
        Me.ClientSize = New System.Drawing.Size(1024, 700)
        Me.Controls.Add(Me.MainStatus)
        Me.Controls.Add(Me.MainMenu)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MainMenu
        Me.Name = "frmMain"
        Me.Text = "BrateNo"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MainMenu.ResumeLayout(False)
        Me.MainMenu.PerformLayout()
        Me.MainStatus.ResumeLayout(False)
        Me.MainStatus.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
End Namespace
