Imports BrateNo.Common.Enums

Namespace BrateNo
    Partial Public Class frmMain

        ''' <summary>
        ''' Each Tag is the MenuItems value ReportMenuItem_Click switches on. A new report item
        ''' needs both a Tag and a matching case there to open anything.
        ''' </summary>
        Friend WithEvents BirthAndDeathReportMenuItem As New ToolStripMenuItem With {.Name = "BirthAndDeathReportMenuItem", .Text = "Birth and Death Report", .Tag = MenuItems.BirthAndDeathReport}

        Friend WithEvents BirthCopiesReportMenuItem As New ToolStripMenuItem With {.Name = "BirthCopiesReportMenuItem", .Text = "Birth Copies Report", .Tag = MenuItems.BirthCopiesReport}

        Friend WithEvents PrintStatisticsReportMenuItem As New ToolStripMenuItem With {.Name = "PrintStatisticsReportMenuItem", .Text = "Print Statistics Report", .Tag = MenuItems.PrintStatisticsReport}

        Friend WithEvents SalesReportMenuItem As New ToolStripMenuItem With {.Name = "SalesReportMenuItem", .Text = "Sales Report", .Tag = MenuItems.SalesReport}

        Friend WithEvents TurnAroundTimeReportMenuItem As New ToolStripMenuItem With {.Name = "TurnAroundTimeReportMenuItem", .Text = "Turn Around Time Report", .Tag = MenuItems.TurnAroundTimeReport}

        Friend WithEvents TimeCheckReportMenuItem As New ToolStripMenuItem With {.Name = "TimeCheckReportMenuItem", .Text = "Time Check Report", .Tag = MenuItems.TimeCheckReport}

        Friend WithEvents CustomerStatementsReportMenuItem As New ToolStripMenuItem With {.Name = "CustomerStatementsReportMenuItem", .Text = "Customer Statements", .Tag = MenuItems.CustomerStatementsReport}

        Friend WithEvents AccountBalancesReportMenuItem As New ToolStripMenuItem With {.Name = "AccountBalancesReportMenuItem", .Text = "Account Balances", .Tag = MenuItems.AccountBalancesReport}

        Friend WithEvents DocumentStatisticsReportMenuItem As New ToolStripMenuItem With {.Name = "DocumentStatisticsReportMenuItem", .Text = "Document Statistics Report", .Tag = MenuItems.DocumentStatisticsReport}

        Friend WithEvents ERecordingFeesReportMenuItem As New ToolStripMenuItem With {.Name = "ERecordingFeesReportMenuItem", .Text = "eRecording Fees Report", .Tag = MenuItems.ERecordingFeesReport}

        Friend WithEvents ReceiptReportsMenuItem As New ToolStripMenuItem With {.Name = "ReceiptReportsMenuItem", .Text = "Receipt Reports", .Tag = MenuItems.ReceiptReports}

        Friend WithEvents IndexReportMenuItem As New ToolStripMenuItem With {.Name = "IndexReportMenuItem", .Text = "Index Report", .Tag = MenuItems.IndexReport}

        Friend WithEvents DocumentReportMenuItem As New ToolStripMenuItem With {.Name = "DocumentReportMenuItem", .Text = "Document Report", .Tag = MenuItems.DocumentReport}

        Friend WithEvents FeeAndReceptionReportMenuItem As New ToolStripMenuItem With {.Name = "FeeAndReceptionReportMenuItem", .Text = "Fee & Reception Report", .Tag = MenuItems.FeeAndReceptionReport}

        Friend WithEvents MortgageRegistrationReportMenuItem As New ToolStripMenuItem With {.Name = "MortgageRegistrationReportMenuItem", .Text = "Mortgage Registration Report", .Tag = MenuItems.MortgageRegistrationReport}

        Friend WithEvents DeedReportsMenuItem As New ToolStripMenuItem With {.Name = "DeedReportsMenuItem", .Text = "Deed Reports", .Tag = MenuItems.DeedReports}

        Friend WithEvents PartyLookupListReportMenuItem As New ToolStripMenuItem With {.Name = "PartyLookupListReportMenuItem", .Text = "Party Lookup List Report", .Tag = MenuItems.PartyLookupListReport}

        ''' <summary>
        ''' AddRange appends after whatever the Reports menu already holds, in the array's order.
        ''' That order is not the declaration order: Party Lookup List sits between eRecording Fees
        ''' Report and Receipt Reports.
        ''' </summary>
        Private Sub frmMain_AddReportMenuItems(sender As Object, e As EventArgs) Handles MyBase.Load
            ReportsMenu.DropDownItems.AddRange(New ToolStripItem() {BirthAndDeathReportMenuItem, BirthCopiesReportMenuItem, PrintStatisticsReportMenuItem, SalesReportMenuItem, TurnAroundTimeReportMenuItem, TimeCheckReportMenuItem,
                                                                         CustomerStatementsReportMenuItem, AccountBalancesReportMenuItem,
                                                                         DocumentStatisticsReportMenuItem, ERecordingFeesReportMenuItem, PartyLookupListReportMenuItem,
                                                                         ReceiptReportsMenuItem, IndexReportMenuItem, DocumentReportMenuItem,
                                                                         FeeAndReceptionReportMenuItem, MortgageRegistrationReportMenuItem, DeedReportsMenuItem})
        End Sub

        ''' <summary>
        ''' The report dialogs (criteria windows) are owned by the main window, which hosts the previews
        ''' they open; the print statistics form and the party lookup list's preview are windows of the
        ''' main window.
        ''' </summary>
        Private Sub ReportMenuItem_Click(sender As Object, e As EventArgs) Handles BirthAndDeathReportMenuItem.Click, BirthCopiesReportMenuItem.Click,
                PrintStatisticsReportMenuItem.Click, SalesReportMenuItem.Click, TurnAroundTimeReportMenuItem.Click, TimeCheckReportMenuItem.Click,
                CustomerStatementsReportMenuItem.Click, AccountBalancesReportMenuItem.Click, DocumentStatisticsReportMenuItem.Click,
                ERecordingFeesReportMenuItem.Click, PartyLookupListReportMenuItem.Click, ReceiptReportsMenuItem.Click,
                IndexReportMenuItem.Click, DocumentReportMenuItem.Click, FeeAndReceptionReportMenuItem.Click,
                MortgageRegistrationReportMenuItem.Click, DeedReportsMenuItem.Click
            ' Each click builds a new window, so several copies of the same report window can be
            ' open at once. A Tag with no case here opens nothing.
            Select Case CType(CType(sender, ToolStripMenuItem).Tag, MenuItems)
                Case MenuItems.BirthAndDeathReport
                    Dim dialog As New Global.BrateNo.Forms.ReportDialogs.BirthDeathRecordReportCriteriaForm
                    ' Show(Me) makes the main window the owner: the criteria window stays above it
                    ' and closes with it. Because it is shown modeless rather than with
                    ' ShowDialog, closing it disposes it, and the handler returns at once.
                    dialog.Show(Me)
                Case MenuItems.BirthCopiesReport
                    Dim dialog As New Global.BrateNo.BirthCopiesReportForm
                    dialog.Show(Me)
                Case MenuItems.SalesReport
                    Dim dialog As New Global.BrateNo.frmSalesReport
                    dialog.Show(Me)
                Case MenuItems.TurnAroundTimeReport
                    Dim dialog As New Global.BrateNo.frmTurnAroundTimeReport
                    dialog.Show(Me)
                Case MenuItems.TimeCheckReport
                    Dim dialog As New Global.BrateNo.frmTimeCheckReport
                    dialog.Show(Me)
                Case MenuItems.CustomerStatementsReport
                    Dim dialog As New Global.BrateNo.Forms.ReportDialogs.CustomerStatementReportForm
                    dialog.Show(Me)
                Case MenuItems.AccountBalancesReport
                    Dim dialog As New Global.BrateNo.Forms.ReportDialogs.AccountBalancesReportForm
                    dialog.Show(Me)
                Case MenuItems.DocumentStatisticsReport
                    Dim dialog As New Global.BrateNo.Forms.ReportDialogs.DocumentStatisticsReportForm
                    dialog.Show(Me)
                Case MenuItems.ERecordingFeesReport
                    Dim dialog As New Global.BrateNo.Forms.ReportDialogs.ERecordingFeesReportForm
                    dialog.Show(Me)
                Case MenuItems.ReceiptReports
                    Dim dialog As New Global.BrateNo.Forms.ReportDialogs.ReceiptReportsForm
                    dialog.Show(Me)
                Case MenuItems.IndexReport, MenuItems.DocumentReport
                    ' The index and document reports take the same range of documents.
                    Dim dialog As New Global.BrateNo.Forms.ReportDialogs.IndexReportForm(CType(CType(sender, ToolStripMenuItem).Tag, MenuItems) = MenuItems.DocumentReport)
                    dialog.Show(Me)
                Case MenuItems.FeeAndReceptionReport
                    Dim dialog As New Global.BrateNo.Forms.ReportDialogs.FeeAndReceptionReportForm
                    dialog.Show(Me)
                Case MenuItems.MortgageRegistrationReport
                    Dim dialog As New Global.BrateNo.Forms.ReportDialogs.MortgageRegistrationReportForm
                    dialog.Show(Me)
                Case MenuItems.DeedReports
                    Dim dialog As New Global.BrateNo.Forms.ReportDialogs.DeedReportsForm
                    dialog.Show(Me)
                Case MenuItems.PartyLookupListReport
                    ' The list takes no criteria: it previews at once.
                    Dim report As New Global.BrateNo.rptPartyLookupList
                    ' PrepareReport runs before Run, and Run must finish before Document is handed
                    ' to the viewer. The preview shows the pages that run produced.
                    report.PrepareReport()
                    report.Run()
                    ' Unlike the criteria windows, the preview is an MDI window, and its title is
                    ' set here rather than by the report.
                    Dim preview As New frmPreview With {.Text = "Party Lookup List", .MdiParent = Me}
                    preview.arView.Document = report.Document
                    preview.Show()
                Case MenuItems.PrintStatisticsReport
                    ' MdiParent is set in the initializer, before Show, so the form opens inside
                    ' the main window rather than as a free window.
                    Dim form As New Global.BrateNo.Forms.ReportDialogs.UserPrintsReportForm With {.MdiParent = Me}
                    form.Show()
            End Select
        End Sub

    End Class
End Namespace
