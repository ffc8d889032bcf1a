Imports BrateNo.Common.Enums

Namespace BrateNo
    Partial Public Class frmMain

        ''' <summary>
        ''' Each Tag carries a MenuItems value, like the other main-menu items whose shared handlers
        ''' switch on Tag. The items in this file each have their own Click handler instead.
        ''' </summary>
        Friend WithEvents DirectIndexingMenuItem As New ToolStripMenuItem With {.Name = "DirectIndexingMenuItem", .Text = "Direct Indexing", .Tag = MenuItems.DirectIndexing}

        Friend WithEvents PrintDocumentLabelsMenuItem As New ToolStripMenuItem With {.Name = "PrintDocumentLabelsMenuItem", .Text = "Print Document Labels", .Tag = MenuItems.PrintDocumentLabels}

        ''' <summary>
        ''' In menu text, &amp;&amp; shows one literal ampersand. A lone &amp; would mark the next
        ''' letter as the access key.
        ''' </summary>
        Friend WithEvents ReturnAndValidateDocumentsMenuItem As New ToolStripMenuItem With {.Name = "ReturnAndValidateDocumentsMenuItem", .Text = "Return && Validate Documents", .Tag = MenuItems.ReturnAndValidateDocuments}

        Friend WithEvents AssignBatchToWorkflowMenuItem As New ToolStripMenuItem With {.Name = "AssignBatchToWorkflowMenuItem", .Text = "Assign Batch to Workflow", .Tag = MenuItems.AssignBatchToWorkflow}

        Friend WithEvents BatchScanMenuItem As New ToolStripMenuItem With {.Name = "BatchScanMenuItem", .Text = "Batch Scan", .Tag = MenuItems.BatchScan}

        Friend WithEvents ReceivedDateTimeStampMenuItem As New ToolStripMenuItem With {.Name = "ReceivedDateTimeStampMenuItem", .Text = "Received Date/Time Stamp", .Tag = MenuItems.ReceivedDateTimeStamp}

        Friend WithEvents AddNewBirthCertificateMenuItem As New ToolStripMenuItem With {.Name = "AddNewBirthCertificateMenuItem", .Text = "Add New Birth Certificate", .Tag = MenuItems.AddNewBirthCertificate}

        Friend WithEvents AddNewDeathCertificateMenuItem As New ToolStripMenuItem With {.Name = "AddNewDeathCertificateMenuItem", .Text = "Add New Death Certificate", .Tag = MenuItems.AddNewDeathCertificate}

        Friend WithEvents SearchDocumentsMenuItem As New ToolStripMenuItem With {.Name = "SearchDocumentsMenuItem", .Text = "Search Documents", .Tag = MenuItems.SearchDocuments}

        ''' <summary>
        ''' Indexes 0 to 7 place these eight in order. Search Documents then goes in at 0 and pushes
        ''' them all down one, giving Search Documents, Direct Indexing, Print Document Labels,
        ''' Return &amp; Validate Documents, Assign Batch to Workflow, Received Date/Time Stamp,
        ''' Batch Scan, Add New Birth Certificate, Add New Death Certificate. The File menu handler
        ''' in frmMain.FileAndSetup also inserts at fixed File menu indexes, so the final order
        ''' depends on which Load handler runs first.
        ''' </summary>
        Private Sub frmMain_AddDocumentMenuItems(sender As Object, e As EventArgs) Handles MyBase.Load
            FileMenu.DropDownItems.Insert(0, DirectIndexingMenuItem)
            FileMenu.DropDownItems.Insert(1, PrintDocumentLabelsMenuItem)
            FileMenu.DropDownItems.Insert(2, ReturnAndValidateDocumentsMenuItem)
            FileMenu.DropDownItems.Insert(3, AssignBatchToWorkflowMenuItem)
            FileMenu.DropDownItems.Insert(4, ReceivedDateTimeStampMenuItem)
            FileMenu.DropDownItems.Insert(5, BatchScanMenuItem)
            FileMenu.DropDownItems.Insert(6, AddNewBirthCertificateMenuItem)
            FileMenu.DropDownItems.Insert(7, AddNewDeathCertificateMenuItem)
            FileMenu.DropDownItems.Insert(0, SearchDocumentsMenuItem)
        End Sub

        ''' <summary>A new document indexed directly (the document window in direct indexing mode).</summary>
        Private Sub DirectIndexingMenuItem_Click(sender As Object, e As EventArgs) Handles DirectIndexingMenuItem.Click
            Dim document As New frmDocument
            ' Set before Show, so the mode is already in place when the form loads.
            document.BackIndexMode = True
            document.MdiParent = Me
            document.Show()
        End Sub

        ''' <summary>A new document of the office's birth (or death) instrument, its record on the Birth (Death) tab.</summary>
        Private Sub AddNewBirthDeathCertificateMenuItem_Click(sender As Object, e As EventArgs) Handles AddNewBirthCertificateMenuItem.Click, AddNewDeathCertificateMenuItem.Click
            Dim document As New frmDocument
            document.MdiParent = Me
            document.Show()
            ' Called after Show, so it runs on a form that has already loaded. Any sender other
            ' than the birth item, which here means the death item, gives Death.
            document.NewBirthDeathDoc(If(sender Is AddNewBirthCertificateMenuItem, Tyler.BirthAndDeath.Enums.Types.Birth, Tyler.BirthAndDeath.Enums.Types.Death))
        End Sub

        ''' <summary>
        ''' Search, labels, batch scan and the date stamp open as MDI windows inside the main
        ''' window.
        ''' </summary>
        Private Sub SearchDocumentsMenuItem_Click(sender As Object, e As EventArgs) Handles SearchDocumentsMenuItem.Click
            Dim form As New frmDocSearch
            form.MdiParent = Me
            form.Show()
        End Sub

        Private Sub PrintDocumentLabelsMenuItem_Click(sender As Object, e As EventArgs) Handles PrintDocumentLabelsMenuItem.Click
            Dim form As New frmPrintLabels
            form.MdiParent = Me
            form.Show()
        End Sub

        Private Sub ReturnAndValidateDocumentsMenuItem_Click(sender As Object, e As EventArgs) Handles ReturnAndValidateDocumentsMenuItem.Click
            Dim form As New Global.BrateNo.Forms.Documents.frmReturnDocuments
            ' Shown owned by the main window rather than as an MDI child, like the batch workflow
            ' form below.
            form.Show(Me)
        End Sub

        Private Sub AssignBatchToWorkflowMenuItem_Click(sender As Object, e As EventArgs) Handles AssignBatchToWorkflowMenuItem.Click
            Dim form As New AssignToBatchForm
            form.Show(Me)
        End Sub

        Private Sub BatchScanMenuItem_Click(sender As Object, e As EventArgs) Handles BatchScanMenuItem.Click
            Dim form As New frmBatchScan
            form.MdiParent = Me
            form.Show()
        End Sub

        Private Sub ReceivedDateTimeStampMenuItem_Click(sender As Object, e As EventArgs) Handles ReceivedDateTimeStampMenuItem.Click
            Dim form As New Global.BrateNo.AdditionalForms.Forms.ReceivedDateStampForm
            form.MdiParent = Me
            form.Show()
        End Sub

    End Class
End Namespace
