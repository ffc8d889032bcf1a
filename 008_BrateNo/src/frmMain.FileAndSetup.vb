Imports BrateNo.Common.Enums

Namespace BrateNo
    Partial Public Class frmMain

        ''' <summary>
        ''' These Tags are the MenuItems values FormMenuItem_Click switches on. An item wired to
        ''' that handler whose Tag matches no case there opens nothing.
        ''' </summary>
        Friend WithEvents NewReceiptMenuItem As New ToolStripMenuItem With {.Name = "NewReceiptMenuItem", .Text = "New Receipt", .Tag = MenuItems.AddReceipt}
        Friend WithEvents ManageSecurityMenuItem As New ToolStripMenuItem With {.Name = "ManageSecurityMenuItem", .Text = "Manage Security", .Tag = MenuItems.ManageSecurity}
        Friend WithEvents ManageInstrumentTypesMenuItem As New ToolStripMenuItem With {.Name = "ManageInstrumentTypesMenuItem", .Text = "Manage Instrument Types", .Tag = MenuItems.ManageInstrumentTypes}
        Friend WithEvents ManageCustomersMenuItem As New ToolStripMenuItem With {.Name = "ManageCustomersMenuItem", .Text = "Manage Customers", .Tag = MenuItems.ManageCustomers}
        Friend WithEvents ManageRevenueAccountsMenuItem As New ToolStripMenuItem With {.Name = "ManageRevenueAccountsMenuItem", .Text = "Manage Revenue Accounts", .Tag = MenuItems.ManageRevenueAccounts}
        Friend WithEvents ManageCitiesAndSubdivisionsMenuItem As New ToolStripMenuItem With {.Name = "ManageCitiesAndSubdivisionsMenuItem", .Text = "Manage Cities & Subdivisions", .Tag = MenuItems.ManageCitiesAndSubdivisions}
        Friend WithEvents ManageTRSMenuItem As New ToolStripMenuItem With {.Name = "ManageTRSMenuItem", .Text = "Manage TRS", .Tag = MenuItems.ManageTRS}
        Friend WithEvents GlobalOptionsMenuItem As New ToolStripMenuItem With {.Name = "GlobalOptionsMenuItem", .Text = "Global Options", .Tag = MenuItems.GlobalOptions}
        Friend WithEvents ManageERecordingWorkflowMenuItem As New ToolStripMenuItem With {.Name = "ManageERecordingWorkflowMenuItem", .Text = "Manage eRecording Workflow", .Tag = MenuItems.ManageERecordingWorkflow}

        ''' <summary>
        ''' These four carry no Tag. Each has its own Click handler in place of the Tag dispatch.
        ''' </summary>
        Friend WithEvents ExportMenuItem As New ToolStripMenuItem With {.Name = "ExportMenuItem", .Text = "Export..."}
        Friend WithEvents NewPOAMenuItem As New ToolStripMenuItem With {.Name = "NewPOAMenuItem", .Text = "New POA"}
        Friend WithEvents NewRefundMenuItem As New ToolStripMenuItem With {.Name = "NewRefundMenuItem", .Text = "New Refund on Account"}
        Friend WithEvents NewAdjustmentMenuItem As New ToolStripMenuItem With {.Name = "NewAdjustmentMenuItem", .Text = "New Adjustment"}

        ''' <summary>
        ''' Positions are fixed indexes, so the order of these statements decides the menus. New
        ''' Receipt goes to File index 0. On Setup, the six Manage items are appended, then Global
        ''' Options goes to the top. File then gets Export at 1, then New POA, New Refund and New
        ''' Adjustment at 1, 2 and 3 in turn. Each of these pushes Export down, leaving New Receipt,
        ''' New POA, New Refund on Account, New Adjustment, Export.
        ''' </summary>
        Private Sub frmMain_AddFileMenuItems(sender As Object, e As EventArgs) Handles MyBase.Load
            FileMenu.DropDownItems.Insert(0, NewReceiptMenuItem)
            SetupMenu.DropDownItems.Add(ManageSecurityMenuItem)
            SetupMenu.DropDownItems.Add(ManageInstrumentTypesMenuItem)
            SetupMenu.DropDownItems.Add(ManageCustomersMenuItem)
            SetupMenu.DropDownItems.Add(ManageRevenueAccountsMenuItem)
            SetupMenu.DropDownItems.Add(ManageCitiesAndSubdivisionsMenuItem)
            SetupMenu.DropDownItems.Add(ManageTRSMenuItem)
            SetupMenu.DropDownItems.Insert(0, GlobalOptionsMenuItem)
            ' Places the workflow item right after the vendors item. If the vendors item is not on
            ' the Setup menu, IndexOf gives -1, and the item lands at index 0, above Global
            ' Options.
            SetupMenu.DropDownItems.Insert(SetupMenu.DropDownItems.IndexOf(ManageERecordingVendorsMenuItem) + 1, ManageERecordingWorkflowMenuItem)
            FileMenu.DropDownItems.Insert(1, ExportMenuItem)
            FileMenu.DropDownItems.Insert(1, NewPOAMenuItem)
            FileMenu.DropDownItems.Insert(2, NewRefundMenuItem)
            FileMenu.DropDownItems.Insert(3, NewAdjustmentMenuItem)
        End Sub

        ''' <summary>
        ''' The export window on its own (documents since a profile's last export); it shows its
        ''' summary report in the main window.
        ''' </summary>
        Private Sub ExportMenuItem_Click(sender As Object, e As EventArgs) Handles ExportMenuItem.Click
            Dim form As New Global.BrateNo.frmExport
            ' Shown owned by the main window, not as an MDI child.
            form.Show(Me)
        End Sub

        ''' <summary>
        ''' A new pay on account (or refund on account) in the main window, for users who may add one.
        ''' </summary>
        Private Sub NewPOAMenuItem_Click(sender As Object, e As EventArgs) Handles NewPOAMenuItem.Click, NewRefundMenuItem.Click
            ' One right, poa_add, gates both the pay on account and the refund item. Without it
            ' the user gets the rights message and no form opens.
            If Not CurrentUser.HasRights("poa_add") Then
                InsRightsMessage()
                Return
            End If
            Dim form As New Global.BrateNo.Forms.ReceiptingAndPayments.POAForm
            ' Refund mode is set on the same POAForm type before the form becomes an MDI window
            ' and is shown.
            If sender Is NewRefundMenuItem Then form.NewRefund()
            form.MdiParent = Me
            form.Show()
        End Sub

        Private Sub NewAdjustmentMenuItem_Click(sender As Object, e As EventArgs) Handles NewAdjustmentMenuItem.Click
            ' The new adjustment starts with the current user's cash drawer id.
            Dim form As New Global.BrateNo.Forms.ReceiptingAndPayments.AdjustmentReceiptForm(New Global.BrateNo.Common.POCO.AdjustmentReceipt With {.CashDrawerId = CurrentUser.CashDrawerID}, True)
            form.MdiParent = Me
            form.Show()
        End Sub

        ''' <summary>
        ''' Opens what a menu item stands for (its Tag is the MenuItems value): a window of the main
        ''' window, or a dialog it owns.
        ''' </summary>
        Private Sub FormMenuItem_Click(sender As Object, e As EventArgs) Handles ManageWorkstationsSettingsMenuItem.Click, LockedRecordAdminMenuItem.Click,
                ManageERecordingVendorsMenuItem.Click, InstrumentListReportMenuItem.Click,
                ReceiptAuditLogReportMenuItem.Click, ManageAdjustmentTypesMenuItem.Click, ManageCashDrawersMenuItem.Click,
                ManagePaymentTypesMenuItem.Click, ManageFeeStructuresMenuItem.Click, ManageDepartmentsMenuItem.Click, ManageExtendedFieldsMenuItem.Click, ManageBookTypesMenuItem.Click,
                NewReceiptMenuItem.Click, ManageSecurityMenuItem.Click, ManageInstrumentTypesMenuItem.Click, ManageCustomersMenuItem.Click, ManageRevenueAccountsMenuItem.Click, ManageCitiesAndSubdivisionsMenuItem.Click,
                ManageTRSMenuItem.Click,
                GlobalOptionsMenuItem.Click,
                ManageERecordingWorkflowMenuItem.Click
            ' Each case fills at most one of form and dialog. The audit report case fills neither
            ' and shows its own window. An unmatched Tag also leaves both empty, so the click does
            ' nothing.
            Dim form As Form = Nothing
            ' The report dialog, the options and the setup lists are dialogs (their Close and Done
            ' buttons close them through a DialogResult): the main window owns them while they are open.
            Dim dialog As Form = Nothing
            Select Case CType(CType(sender, ToolStripMenuItem).Tag, MenuItems)
                Case MenuItems.ManageWorkstationsSettings : form = New Global.BrateNo.Forms.OptionsHardwareSystemSetup.WorkstationSettingsForm
                Case MenuItems.LockedRecordAdmin : dialog = New Global.BrateNo.CheckOutAdminForm
                Case MenuItems.ManageERecordingVendors : dialog = New Global.BrateNo.eRecordingManageVendorsForm
                Case MenuItems.ManageERecordingWorkflow : form = New Global.BrateNo.eRecordingManagementForm
                Case MenuItems.ManageAdjustmentTypes : dialog = New Global.BrateNo.Forms.ReceiptingAndPayments.AdjustmentTypesList
                Case MenuItems.ManageCustomers : dialog = New Global.BrateNo.Forms.Customers.CustomersList
                Case MenuItems.ManageRevenueAccounts : form = New Global.BrateNo.Forms.Customers.AccountsList
                Case MenuItems.ManageCitiesAndSubdivisions : form = New Global.BrateNo.Forms.CitySubdivision.MaintainCitiesAndSubdivisionsForm
                Case MenuItems.ManageTRS : form = New Global.BrateNo.ImportTRSForm
                Case MenuItems.ManageCashDrawers : dialog = New Global.BrateNo.Forms.ReceiptingAndPayments.CashDrawerList
                Case MenuItems.ManagePaymentTypes : dialog = New Global.BrateNo.Forms.ReceiptingAndPayments.PaymentTypesList
                Case MenuItems.ManageFeeStructures : dialog = New Global.BrateNo.Forms.ReceiptingAndPayments.FeeStructuresList
                Case MenuItems.ManageDepartments : dialog = New Global.BrateNo.Forms.OptionsHardwareSystemSetup.DepartmentsList
                Case MenuItems.ManageExtendedFields : dialog = New Global.BrateNo.Forms.Documents.ExtendedFieldGroupList
                Case MenuItems.ManageBookTypes : dialog = New Global.BrateNo.Forms.Documents.BookTypesList
                Case MenuItems.InstrumentListReport : dialog = New Global.BrateNo.frmInstrumentList
                Case MenuItems.GlobalOptions : dialog = New Global.BrateNo.frmOptions
                Case MenuItems.ReceiptAuditLogReport
                    ' A report's criteria window: owned by the main window, which hosts its preview.
                    Dim criteria As New Global.BrateNo.frmReceiptAuditReport
                    ' Shown modeless, so the handler goes on at once. Form and dialog stay
                    ' Nothing, and it returns at the check below.
                    criteria.Show(Me)
                Case MenuItems.AddReceipt : form = New Global.BrateNo.frmReceipt
                Case MenuItems.ManageSecurity : form = New Global.BrateNo.frmSecurity
                Case MenuItems.ManageInstrumentTypes : form = New Global.BrateNo.frmInstruments
            End Select
            ' ShowDialog blocks until the dialog closes. A form closed after ShowDialog is hidden,
            ' not disposed, so it is disposed here.
            If dialog IsNot Nothing Then
                dialog.ShowDialog(Me)
                dialog.Dispose()
            End If
            ' Also reached after a dialog. Form is then Nothing and the handler ends.
            If form Is Nothing Then Return
            ' The remaining choices become modeless MDI windows of the main window.
            form.MdiParent = Me
            form.Show()
        End Sub

    End Class
End Namespace
