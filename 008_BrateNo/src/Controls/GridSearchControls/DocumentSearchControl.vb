Imports System.Collections.ObjectModel
Imports BrateNo.Classes
Imports BrateNo.Classes.ViewModels
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.POCO
Imports BrateNo.Services

Namespace BrateNo.Controls.GridSearchControls
    ''' <summary>
    ''' The document search: its criteria over the grid of the documents found (by record date and
    ''' number). A document double-clicked, or chosen and opened, opens in the document window; one
    ''' found alone opens at once under ForceShowSingle. The documents found, or those chosen, are
    ''' e-mailed (their page images), exported (the export window's grid contents) or exported for DADS.
    ''' </summary>
    Public Class DocumentSearchControl
        Inherits UserControl

        ''' <summary>
        ''' The criteria control fills the top panel beside the Search and Clear buttons, and
        ''' CallSearch reads its criteria.
        ''' </summary>
        Friend ReadOnly SearchCriteria1 As New DocumentSearchCriteriaControl With {.Name = "SearchCriteria1", .Dock = DockStyle.Fill}
        Friend WithEvents SearchButton As New Button With {.Name = "SearchButton", .Text = "Search", .Location = New Point(4, 4)}
        Friend WithEvents ClearButton As New Button With {.Name = "ClearButton", .Text = "Clear", .Location = New Point(4, 32)}
        ''' <summary>
        ''' The result buttons start disabled; CallSearch enables them once it has results.
        ''' </summary>
        Friend WithEvents OpenButton As New ToolStripButton With {.Name = "OpenButton", .Text = "Open", .Enabled = False}
        Friend WithEvents EmailButton As New ToolStripButton With {.Name = "EmailButton", .Text = "Email Images", .Enabled = False}
        Friend WithEvents ExportButton As New ToolStripButton With {.Name = "ExportButton", .Text = "Export...", .Enabled = False}
        Friend WithEvents DadsExportButton As New ToolStripButton With {.Name = "DadsExportButton", .Text = "DADS Export", .Enabled = False}
        Friend ReadOnly ResultsLabel As New ToolStripLabel With {.Name = "ResultsLabel"}
        Friend ReadOnly ResultsGrid As New DevExpress.XtraGrid.GridControl With {.Name = "ResultsGrid", .Dock = DockStyle.Fill}
        ''' <summary>
        ''' WithEvents so that the view's DoubleClick can share OpenButton's handler.
        ''' </summary>
        Friend WithEvents ResultsView As New DevExpress.XtraGrid.Views.Grid.GridView

        ''' <summary>A search that finds one document opens it rather than listing it.</summary>
        Public Property ForceShowSingle As Boolean
        ''' <summary>
        ''' Replaced as a whole by each search; the grid, the exports and the view model all read
        ''' this list.
        ''' </summary>
        Public Property Results As New List(Of DocumentResult)
        ''' <summary>
        ''' Rebuilt by every search and Nothing before the first one. The Email button is only
        ''' enabled after a search, so its handler always finds a view model.
        ''' </summary>
        Private _resultsViewModel As DocumentSearchResultsViewModel

        Public Sub New()
            ResultsView.OptionsBehavior.Editable = False
            ResultsView.OptionsSelection.MultiSelect = True
            ' Each column's field name must match a DocumentResult property for the grid to show
            ' it. Book and Page take the program's captions, BookLabel and PageLabel.
            For Each column In {({"DocNumber", "Document #"}), ({"Recorded", "Recorded"}), ({"Instrument", "Instrument"}), ({"Grantor", "Grantor"}),
                               ({"Grantee", "Grantee"}), ({"Book", BookLabel}), ({"Page", PageLabel}), ({"Pages", "Pages"}), ({"Department", "Department"})}
                ResultsView.Columns.AddVisible(column(0), column(1))
            Next
            ResultsGrid.MainView = ResultsView
            Dim criteriaPanel As New Panel With {.Dock = DockStyle.Top, .Height = 64}
            Dim buttons As New Panel With {.Dock = DockStyle.Right, .Width = 84}
            ' In WinForms the control added last is docked first. The right-docked buttons are
            ' added after the fill-docked criteria, so they take their strip first.
            buttons.Controls.AddRange(New Control() {SearchButton, ClearButton})
            criteriaPanel.Controls.Add(SearchCriteria1)
            criteriaPanel.Controls.Add(buttons)
            Dim resultsBar As New ToolStrip With {.Dock = DockStyle.Top, .GripStyle = ToolStripGripStyle.Hidden}
            resultsBar.Items.AddRange(New ToolStripItem() {OpenButton, EmailButton, ExportButton, DadsExportButton, New ToolStripSeparator, ResultsLabel})
            ' The same docking order applies here. The criteria panel, added last, takes the top.
            ' The toolbar docks below it, and the grid, added first, fills what remains.
            Controls.Add(ResultsGrid)
            Controls.Add(resultsBar)
            Controls.Add(criteriaPanel)
        End Sub

        ''' <summary>
        ''' Searches with the criteria given (through the program's document search), lists what it
        ''' finds or says that nothing was found.
        ''' </summary>
        Public Sub CallSearch()
            Cursor = Cursors.WaitCursor
            Dim service As New DocumentService(SqlConnectionString)
            ' Two service calls are made. This first one finds the matching documents, and the
            ' second fetches their grid details by ID.
            Dim found = service.GetDocumentsForDocumentSearch(SearchCriteria1.GetCriteria()).Documents
            Dim ids = found.Select(Function(d) d.DocumentId).ToList()
            Dim rows As New List(Of DocumentsGridDocument)
            ' The detail query is skipped when nothing was found, and rows then stays empty.
            If ids.Count > 0 Then rows = service.GetDocumentsForDocumentGrids(New DocumentSearchCriteria(Of DocumentsGridDocumentQueryableItem) With {.DocumentIdsFilter = New List(Of Integer)(ids)})
            ' Each found document is paired in memory with its detail row, keeping the order of
            ' found. When no row matches, Instrument, Department, Pages and DocumentDate stay
            ' Nothing and there are no parties. A missing record date becomes Date.MinValue.
            ' Grantor and Grantee take only the first party of each type.
            Results = (From d In found
                       Let row = rows.FirstOrDefault(Function(r) r.DocumentId = d.DocumentId)
                       Let parties = If(row?.Parties, New List(Of DocumentsGridParty))
                       Select New DocumentResult With {
                           .DocID = d.DocumentId, .DocNumber = d.DocumentNumber, .Recorded = If(d.RecordedDate, Date.MinValue),
                           .DepartmentId = d.DepartmentId, .Book = d.Book, .Page = d.Page,
                           .Instrument = row?.InstrumentName, .Department = row?.DepartmentName, .Pages = row?.NumberOfPages, .DocumentDate = row?.DocumentDate,
                           .Grantor = parties.Where(Function(p) p.PartyType = BrateNo.Common.Enums.PartyTypes.Grantor).Select(Function(p) p.PartyName).FirstOrDefault(),
                           .Grantee = parties.Where(Function(p) p.PartyType = BrateNo.Common.Enums.PartyTypes.Grantee).Select(Function(p) p.PartyName).FirstOrDefault()}).ToList()
            ResultsGrid.DataSource = Results
            ResultsLabel.Text = If(Results.Count = 0, "No documents were found.", Results.Count & " document(s) found")
            ' Val turns non-numeric option text into 0, so a missing birth department option gives
            ' an ID of 0.
            _resultsViewModel = New DocumentSearchResultsViewModel(New DocumentSearchResultsInitiializationInfo With {
                .BirthDepartmentId = CInt(Val(AppOptions.GetOption(Tyler.BirthAndDeath.Options.Keys.BirthDepartment))),
                .CanEmailImages = CurrentUser.HasRights(Common.Keys.Security.DocumentKeys.EmailImages)}) With {.Data = Results}
            OpenButton.Enabled = Results.Count > 0
            ' Emailing also needs the view model's command to allow it, which depends on the
            ' user's email-images right passed above.
            EmailButton.Enabled = Results.Count > 0 AndAlso _resultsViewModel.SendDocumentsViaEmailCommand.CanExecute(Nothing)
            ExportButton.Enabled = Results.Count > 0
            DadsExportButton.Enabled = Results.Count > 0
            Cursor = Cursors.Default
            ' This runs after the cursor is restored, so the document window opens with the normal
            ' cursor.
            If ForceShowSingle AndAlso Results.Count = 1 Then OpenResult(Results(0))
        End Sub

        Private Function SelectedResults() As List(Of DocumentResult)
            ' GetSelectedRows returns row handles, and GetRow maps each handle back to its
            ' DocumentResult. Multi-select allows several.
            Return ResultsView.GetSelectedRows().Select(Function(handle) CType(ResultsView.GetRow(handle), DocumentResult)).ToList()
        End Function

        Private Sub OpenResult(ByVal result As DocumentResult)
            ' The result is marked as viewed before its document window opens.
            result.Viewed = True
            FormOpenAndClose.OpenDocument(result.DocID, DocOpenSource.Search, ParentForm, False)
        End Sub

        Private Sub SearchButton_Click(sender As Object, e As EventArgs) Handles SearchButton.Click
            CallSearch()
        End Sub

        Private Sub ClearButton_Click(sender As Object, e As EventArgs) Handles ClearButton.Click
            SearchCriteria1.ClearCriteria()
        End Sub

        ''' <summary>
        ''' A double-click also opens every selected row, not only the one under the pointer.
        ''' </summary>
        Private Sub OpenButton_Click(sender As Object, e As EventArgs) Handles OpenButton.Click, ResultsView.DoubleClick
            For Each result In SelectedResults()
                OpenResult(result)
            Next
        End Sub

        Private Sub EmailButton_Click(sender As Object, e As EventArgs) Handles EmailButton.Click
            ' The selection is passed as an ObservableCollection(Of Object); an empty selection
            ' passes an empty collection.
            _resultsViewModel.SendDocumentsViaEmailCommand.Execute(New ObservableCollection(Of Object)(SelectedResults()))
        End Sub

        ''' <summary>The documents chosen (more than one), else all those found, are the export window's grid contents.</summary>
        Private Sub ExportButton_Click(sender As Object, e As EventArgs) Handles ExportButton.Click
            Dim chosen = SelectedResults()
            Dim export As New frmExport
            ' A single selected row counts as no choice. With 1 of 10 rows selected all 10 are
            ' exported; with 3 selected only those 3 are.
            For Each result In If(chosen.Count > 1, chosen, Results)
                export.Docs.Add(result.DocID.ToString())
            Next
            ' The export window is non-modal and owned by the main form, so this control does not
            ' wait for it.
            export.Show(MainForm)
        End Sub

        Private Sub DadsExportButton_Click(sender As Object, e As EventArgs) Handles DadsExportButton.Click
            ' The DADS export always takes every result, ignoring the selection. It is modal and
            ' is disposed when closed.
            Using export As New Forms.ImportExportEmail.DADSExportForm(Results)
                export.ShowDialog(Me)
            End Using
        End Sub

    End Class
End Namespace
