' Shows fee structures and fee inputs in two grids and lets the user add, edit, delete, export and
' import them. The constructor starts a background worker. Its DoWork fetches everything from the
' receipt service, and its RunWorkerCompleted binds both grids on the UI thread and keeps the fee
' input initialization info that every fee input dialog reuses. Edits open modal dialogs on a row
' object, and the update helpers then rewrite that grid row's cells from the same object. Deletes
' go to the service first, and the grid row is removed only when no validation items come back.
' Export writes the setup of the selected active fee structures to an XML file, while import
' checks a file against a schema before deserializing it and reloading both grids.
Imports System.ComponentModel
Imports System.IO
Imports System.Text
Imports System.Xml
Imports System.Xml.Schema
Imports System.Xml.Serialization
Imports DevExpress.Data
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Localization
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports BrateNo
Imports BrateNo.Classes.Core
Imports BrateNo.Forms.MiscellaneousDialogs
Imports BrateNo.Services
Imports BrateNo.Services.Utility.BrateNoImports
Imports Services
Imports BrateNo.Common.Core
Imports BrateNo.Common.ExportClasses.FeeStructures
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.InitializationInfo
Imports BrateNo.Common.Core.Extensions

Namespace BrateNo.Forms.ReceiptingAndPayments
Public Class FeeStructuresList

    ''' <summary>
    ''' Shared by the save and open dialogs: the text before the bar is the label shown, and the
    ''' pattern after it limits the listing to .xml files.
    ''' </summary>
    Private Const XML_FILE_FILTER As String = "Text Files | *.xml"
    ''' <summary>
    ''' Collects every schema, validation and load message for one import run; it is recreated at
    ''' the start of each import so messages from an earlier run are not carried over.
    ''' </summary>
    Private _importValidationErrors As List(Of String)
    ''' <summary>
    ''' Set only in RunWorkerCompleted when loading succeeds and Nothing until then. The add and
    ''' edit paths for fee inputs both reuse this one instance, setting IsNew and FeeInput on it
    ''' before each dialog opens.
    ''' </summary>
    Private _feeInputInitializationInfo As EditFeeInputInitializationInfo
    Private ReadOnly _receiptService As ReceiptService
    ''' <summary>
    ''' Runs once per form instance; both of its handlers are detached in RunWorkerCompleted.
    ''' </summary>
    Private ReadOnly _formLoadingBackgroundWorker As BackgroundWorker
#Region "Constructor"

    Public Sub New()
        InitializeComponent()

        _receiptService = New ReceiptService(SqlConnectionString)
        _formLoadingBackgroundWorker = New BackgroundWorker()
        ' The handlers are attached before RunWorkerAsync so the worker never starts without its
        ' completion handler in place.
        AddHandler _formLoadingBackgroundWorker.DoWork, AddressOf _FormLoadingBackgroundWorker_DoWork
        AddHandler _formLoadingBackgroundWorker.RunWorkerCompleted, AddressOf _FormLoadingBackgroundWorker_RunWorkerCompleted
        _formLoadingBackgroundWorker.RunWorkerAsync()

        ' This button is wired here, so ButtonAddFeeInput_Click has no Handles clause.
        AddHandler ButtonAddFeeInput.Click, AddressOf ButtonAddFeeInput_Click

        ' Import stays off: its window (ImportFeeStructuresForm) and its schema
        ' (XMLSchemas\FeeSetupExport.xsd) are not in the program's files.
        ButtonImportFeeStructures.Enabled = False
    End Sub

#End Region

#Region "Background Worker Operations"

    ''' <summary>
    ''' BackgroundWorker raises this on the thread that called RunWorkerAsync, here the UI thread,
    ''' so the grids can be bound directly.
    ''' </summary>
    Private Sub _FormLoadingBackgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs)
        ' Reading e.Result when e.Error is set throws, so the result is read only on success and
        ' is otherwise treated as Nothing.
        Dim feeStructureListInitializationInfo As FeeStructuresListInitializationInfo = If(e.Error Is Nothing, TryCast(e.Result, FeeStructuresListInitializationInfo), Nothing)
        If feeStructureListInitializationInfo IsNot Nothing Then
            Me.GridControlFeeStructures.DataSource = feeStructureListInitializationInfo.FeeStructures
            Me.GridViewFeeStructures.BestFitColumns()
            Me.GridControlFeeInputs.DataSource = feeStructureListInitializationInfo.FeeInputs
            Me.GridViewFeeInputs.BestFitColumns()
            ' Kept for the life of the form and handed to every EditFeeInput dialog.
            _feeInputInitializationInfo = feeStructureListInitializationInfo.FeeInputInputInitializationInfo
        End If
        ' Both add buttons are turned off because the grids stay unbound and the fee input info
        ' stays Nothing, which the add handlers need.
        If e.Error IsNot Nothing Then
            MessageBox.Show(String.Format("Exception Occurred: {0}", e.Error.ToString()), "Fee Structures", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.ButtonAddFeeStructure.Enabled = False
            Me.ButtonAddFeeInput.Enabled = False
        End If

        ' Detached after the single run so the worker holds no references to this form's handlers.
        RemoveHandler _formLoadingBackgroundWorker.DoWork, AddressOf _FormLoadingBackgroundWorker_DoWork
        RemoveHandler _formLoadingBackgroundWorker.RunWorkerCompleted, AddressOf _FormLoadingBackgroundWorker_RunWorkerCompleted
    End Sub

    ''' <summary>
    ''' Runs on a worker thread. On failure the exception is passed on to RunWorkerCompleted in
    ''' e.Error, which reports it, the grids stay unbound and
    ''' _feeInputInitializationInfo stays Nothing.
    ''' </summary>
    Private Sub _FormLoadingBackgroundWorker_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs)
        Try
            Dim initializationInfo = _receiptService.GetFeeStructuresListInitializationInfo()
            e.Result = initializationInfo
        Catch ex As Exception

            'Failed to load info - gracefully fail and keep app running
            RemoveHandler _formLoadingBackgroundWorker.DoWork, AddressOf _FormLoadingBackgroundWorker_DoWork
            ' Throw with no argument keeps the original stack trace, which RunWorkerCompleted
            ' shows through e.Error.ToString().
            Throw
        End Try
    End Sub

#End Region

#Region "Functions"

    ''' <summary>
    ''' Marks the shared info as an edit of the given row object and opens the dialog modally. Call
    ''' this only after loading has succeeded, because the shared info is Nothing before that.
    ''' </summary>
    Private Sub _EditFeeInputRecord(ByVal selectedFeeInput As Common.POCO.FeeInput)
        _feeInputInitializationInfo.IsNew = False
        _feeInputInitializationInfo.FeeInput = selectedFeeInput
        Dim editFeeInputForm As New EditFeeInput(_feeInputInitializationInfo)
        editFeeInputForm.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' The first argument is False here and True in ButtonAddFeeStructure_Click, where a new object
    ''' is passed.
    ''' </summary>
    Private Sub _EditFeeStructureRecord(ByVal selectedFeeStructure As Common.POCO.FeeStructure)
        Dim editFeeStructureForm As New EditFeeStructure(False, selectedFeeStructure)
        editFeeStructureForm.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Does a linear scan over the data rows using Equals and returns the first matching index as
    ''' the row handle. It returns Integer.MinValue when row is Nothing or no row matches; for
    ''' example, with three rows and a match on the second, it returns 1.
    ''' </summary>
    Private Function _FindFeeInputRowHandleByRowObject(ByVal row As Common.POCO.FeeInput) As Integer
        If row IsNot Nothing Then
            For i As Integer = 0 To GridViewFeeInputs.DataRowCount - 1
                If row.Equals(GridViewFeeInputs.GetRow(i)) Then Return i
            Next
        End If
        Return Integer.MinValue
    End Function

    ''' <summary>
    ''' Same scan for the fee structures view; ButtonAddFeeStructure_Click uses it to focus a newly
    ''' added row.
    ''' </summary>
    Private Function _FindFeeStructureRowHandleByRowObject(ByVal row As Common.POCO.FeeStructure) As Integer
        If row IsNot Nothing Then
            For i As Integer = 0 To GridViewFeeStructures.DataRowCount - 1
                If row.Equals(GridViewFeeStructures.GetRow(i)) Then Return i
            Next
        End If
        Return Integer.MinValue
    End Function

    ''' <summary>
    ''' Matches on the visible caption, so it compares against the active localizer's text for the
    ''' id; it returns the first match, or Nothing when no caption matches.
    ''' </summary>
    Private Function _GetItemByStringId(ByVal popupMenu As DevExpress.Utils.Menu.DXPopupMenu, ByVal id As GridStringId) As DevExpress.Utils.Menu.DXMenuItem
        For Each item As DevExpress.Utils.Menu.DXMenuItem In popupMenu.Items
            If item.Caption = GridLocalizer.Active.GetLocalizedString(id) Then
                Return item
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Asks the user to confirm, then asks the service to delete. If validation items come back,
    ''' the fee structure is either offered for deactivation (when CanDisable) or the items are
    ''' shown. Only an empty result removes the grid row.
    ''' </summary>
    Private Sub _HandleFeeStructureDelete(ByVal rowHandle As Integer, ByVal selectedItem As Common.POCO.FeeStructure)
        Dim deleteDialogResult = MessageBox.Show("Are you sure you want to permanently delete this Fee Structure and all associated Fee Items?", "Delete Fee Structure", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
        If deleteDialogResult = DialogResult.Yes Then
            Dim deleteResult = _receiptService.DeleteFeeStructure(selectedItem.FeeStructureId)
            If deleteResult.ValidationItems.Any() Then
                ' Button2 makes No the default answer to the deactivation question.
                If deleteResult.CanDisable Then
                    Dim disableDialogResult = MessageBox.Show("This Fee Structure contains fee items that are used in transactions and cannot be deleted. Would you like to make it inactive?", "Deactivate Fee Structure", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
                    If disableDialogResult = DialogResult.Yes Then
                        ' The object is saved with IsActive False, and then the cell is set so the
                        ' grid matches without a reload.
                        selectedItem.IsActive = False
                        _receiptService.SaveFeeStructure(selectedItem, False)
                        GridViewFeeStructures.SetRowCellValue(rowHandle, GridViewFeeStructures.Columns("IsActive"), False)
                    End If
                Else
                    Dim displayMessageForm As New DisplayValidationResultsForm(deleteResult.ValidationItems)
                    displayMessageForm = New DisplayValidationResultsForm(deleteResult.ValidationItems)
                    displayMessageForm.ShowDialog(Me)
                End If
            Else
                ' Removes the row from the grid without a reload, since the service reported no
                ' blocking items.
                GridViewFeeStructures.DeleteRow(rowHandle)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the editor only when the hit test lands on a row or one of its cells, so double clicks
    ''' on headers or empty space do nothing.
    ''' </summary>
    Private Sub _HandleFeeInputRowDoubleClick(ByVal gridView As DevExpress.XtraGrid.Views.Grid.GridView, ByVal cursorPosition As Point)
        Dim hitInfo As GridHitInfo

        hitInfo = gridView.CalcHitInfo(cursorPosition)
        If hitInfo.InRow OrElse hitInfo.InRowCell Then
            Dim rowHandle As Integer = hitInfo.RowHandle
            Dim selectedRow As Common.POCO.FeeInput = TryCast(GridViewFeeInputs.GetRow(rowHandle), Common.POCO.FeeInput)
            If selectedRow IsNot Nothing Then
                _EditFeeInputRecord(selectedRow)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same hit-test rule as for fee inputs, applied to the fee structures view.
    ''' </summary>
    Private Sub _HandleFeeStructureRowDoubleClick(ByVal gridView As DevExpress.XtraGrid.Views.Grid.GridView, ByVal cursorPosition As Point)
        Dim hitInfo As GridHitInfo

        hitInfo = gridView.CalcHitInfo(cursorPosition)
        If hitInfo.InRow OrElse hitInfo.InRowCell Then
            Dim rowHandle As Integer = hitInfo.RowHandle
            Dim selectedRow As Common.POCO.FeeStructure = TryCast(GridViewFeeStructures.GetRow(rowHandle), Common.POCO.FeeStructure)
            If selectedRow IsNot Nothing Then
                _EditFeeStructureRecord(selectedRow)
            End If
        End If
    End Sub

    Private Sub _HideGridMenuItems(ByVal e As PopupMenuShowingEventArgs)
        XtraGridHelper.HideNonUsedContextMenuItems(e)
    End Sub

    ''' <summary>
    ''' Tab moves focus one row down and wraps from the last row to the first; e.Handled stops the
    ''' grid's default Tab handling. For example, with five rows, a focused handle of 4 becomes 0
    ''' and a focused handle of 2 becomes 3.
    ''' </summary>
    Private Sub _ProcessGridKey(ByVal e As KeyEventArgs, ByVal gridControl As GridControl, ByVal gridView As DevExpress.XtraGrid.Views.Grid.GridView)
        If e.KeyCode = Keys.Tab Then
            Dim view = TryCast(gridControl.FocusedView, ColumnView)
            If view IsNot Nothing Then
                If view.FocusedRowHandle = gridView.RowCount - 1 Then
                    view.FocusedRowHandle = 0
                Else
                    view.FocusedRowHandle += 1
                End If
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Replaces the data source with a fresh list from the service, so row objects held from before
    ''' the reload are no longer the grid's rows.
    ''' </summary>
    Private Sub _RefreshFeeInputsGrid()
        Dim feeInputs As List(Of Common.POCO.FeeInput) = _receiptService.GetFeeInputs()
        Me.GridControlFeeInputs.DataSource = feeInputs
        Me.GridViewFeeInputs.BestFitColumns()
    End Sub

    Private Sub _RefreshFeeStructuresGrid()
        Dim feeStructures As List(Of Common.POCO.FeeStructure) = _receiptService.GetFeeStructures()
        Me.GridControlFeeStructures.DataSource = feeStructures
        Me.GridViewFeeStructures.BestFitColumns()
    End Sub

    ''' <summary>
    ''' Copies six fields into the row's cells, looked up by column field name, so the column names
    ''' must match these strings.
    ''' </summary>
    Private Sub _UpdateFeeInputGridRowFromFeeInput(ByVal feeStructure As Common.POCO.FeeInput,
                                                    ByVal rowHandleToUpdate As Integer)
        Me.GridViewFeeInputs.SetRowCellValue(rowHandleToUpdate, Me.GridViewFeeInputs.Columns("Code"), feeStructure.Code)
        Me.GridViewFeeInputs.SetRowCellValue(rowHandleToUpdate, Me.GridViewFeeInputs.Columns("Name"), feeStructure.Name)
        Me.GridViewFeeInputs.SetRowCellValue(rowHandleToUpdate, Me.GridViewFeeInputs.Columns("PRIAName"), feeStructure.PRIAName)
        Me.GridViewFeeInputs.SetRowCellValue(rowHandleToUpdate, Me.GridViewFeeInputs.Columns("SortOrder"), feeStructure.SortOrder)
        Me.GridViewFeeInputs.SetRowCellValue(rowHandleToUpdate, Me.GridViewFeeInputs.Columns("Type"), feeStructure.Type)
        Me.GridViewFeeInputs.SetRowCellValue(rowHandleToUpdate, Me.GridViewFeeInputs.Columns("InternalType"), feeStructure.InternalType)
    End Sub

    ''' <summary>
    ''' Only IsActive and Name are written back; other fee structure fields are left as the grid
    ''' already shows them.
    ''' </summary>
    Private Sub _UpdateFeeStructureGridRowFromFeeStructure(ByVal feeStructure As Common.POCO.FeeStructure,
                                                    ByVal rowHandleToUpdate As Integer)
        Me.GridViewFeeStructures.SetRowCellValue(rowHandleToUpdate, GridViewFeeStructures.Columns("IsActive"), feeStructure.IsActive)
        Me.GridViewFeeStructures.SetRowCellValue(rowHandleToUpdate, GridViewFeeStructures.Columns("Name"), feeStructure.Name)
    End Sub

#End Region

#Region "Event Handlers"

    ''' <summary>
    ''' After OK, the whole list is reloaded from the service and focus goes to the row whose
    ''' FeeInputId matches the shared info's FeeInput. If no row matches, FirstOrDefault gives
    ''' Nothing and the finder returns Integer.MinValue.
    ''' </summary>
    Private Sub ButtonAddFeeInput_Click(ByVal sender As Object, ByVal e As EventArgs)
        _feeInputInitializationInfo.IsNew = True
        _feeInputInitializationInfo.FeeInput = New Common.POCO.FeeInput()
        Dim editFeeInputForm As New EditFeeInput(_feeInputInitializationInfo)
        If editFeeInputForm.ShowDialog(Me) = DialogResult.OK Then
            _RefreshFeeInputsGrid()
            GridViewFeeInputs.FocusedRowHandle = _FindFeeInputRowHandleByRowObject(
                TryCast(GridViewFeeInputs.DataSource, List(Of Common.POCO.FeeInput)).FirstOrDefault(Function(m) m.FeeInputId = _feeInputInitializationInfo.FeeInput.FeeInputId))
        End If
    End Sub

    ''' <summary>
    ''' A new structure starts as active. On OK it is appended to the bound list, and then the grid
    ''' is rebound to a new list sorted by Name. The new object is located by Equals and focused;
    ''' for example, with existing names B and C, a new A ends up at row 0.
    ''' </summary>
    Private Sub ButtonAddFeeStructure_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonAddFeeStructure.Click
        Dim newFeeStructure As New Common.POCO.FeeStructure() With {.IsActive = True}
        Dim editFeeStructureForm As New EditFeeStructure(True, newFeeStructure)
        Dim dialogResult = editFeeStructureForm.ShowDialog(Me)
        If dialogResult = DialogResult.OK Then
            Dim dataSource As List(Of Common.POCO.FeeStructure) = GridViewFeeStructures.DataSource
            dataSource.Add(newFeeStructure)

            Me.GridControlFeeStructures.DataSource = (From m In dataSource Order By m.Name Select m).ToList()
            Dim rowIndex = _FindFeeStructureRowHandleByRowObject(newFeeStructure)

            GridViewFeeStructures.FocusedRowHandle = rowIndex
        End If
    End Sub

    Private Sub ButtonExportFeeStructures_Click(sender As Object, e As EventArgs) Handles ButtonExportFeeStructures.Click
        Dim saveFileDialog As New SaveFileDialog
        saveFileDialog.Filter = XML_FILE_FILTER
        saveFileDialog.DefaultExt = "xml"

        ' The selection reset below runs after both success and failure, but not when the dialog
        ' is cancelled.
        If saveFileDialog.ShowDialog() = DialogResult.OK Then
            Try
                Dim _receiptService As New ReceiptService(SqlConnectionString)
                Dim feeStructureIds As New List(Of Integer)
                Dim filename = saveFileDialog.FileName

                ' Only selected rows that are active contribute ids. For example, if three rows
                ' are selected and one of them is inactive, two ids are exported.
                Dim selectedFeeStructureHandles = GridViewFeeStructures.GetSelectedRows()
                For Each selectedFeeStructureHandle As Integer In selectedFeeStructureHandles
                    Dim selectedFeeStructure = TryCast(GridViewFeeStructures.GetRow(selectedFeeStructureHandle), Common.POCO.FeeStructure)
                    If selectedFeeStructure.IsActive Then
                        feeStructureIds.Add(selectedFeeStructure.FeeStructureId)
                    End If
                Next

                Dim dataToExport = _receiptService.GetFeeInputSetupDataForExport(feeStructureIds)
                Dim xmlString = dataToExport.ToXml()

                ' Passing the string through XmlDocument means it must parse as XML, and a parse
                ' failure lands in the Catch below.
                Dim xmlDocument = New XmlDocument()
                xmlDocument.LoadXml(xmlString)
                xmlDocument.Save(filename)
                Dim successDisplayMessage = System.Windows.Forms.MessageBox.Show("Export Complete", "Fee Structure Export", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
            Catch ex As Exception
                Dim unexpectedExceptionMessage = String.Format("Exception Occurred: {0}", ex.ToString())
                Dim failureDisplayMessage = System.Windows.Forms.MessageBox.Show(unexpectedExceptionMessage, "Fee Structure Export", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
            End Try

            ' Clearing the selection and selecting row 0 raises SelectionChanged, which resets the
            ' export button state.
            GridViewFeeStructures.ClearSelection()
            GridViewFeeStructures.SelectRow(0)
        End If
    End Sub

    ''' <summary>
    ''' The schema is read first, and any schema read messages, file load failures and validation
    ''' messages all go into _importValidationErrors. The file is deserialized only when that list
    ''' is empty; otherwise every message is shown as a failed validation item.
    ''' </summary>
    Private Sub ButtonImportFeeStructures_Click(sender As Object, e As EventArgs) Handles ButtonImportFeeStructures.Click
        Dim openFileDialog As New OpenFileDialog()
        openFileDialog.RestoreDirectory = True
        openFileDialog.Filter = XML_FILE_FILTER
        openFileDialog.DefaultExt = "xml"
        If openFileDialog.ShowDialog() = DialogResult.OK Then
            Dim filename = openFileDialog.FileName
            _importValidationErrors = New List(Of String)

            ' The relative path resolves against the process's current directory.
            Using xmlSchemaReader As XmlReader = XmlReader.Create("XMLSchemas\FeeSetupExport.xsd")
                Dim xmlSchemaSet = New XmlSchemaSet()
                xmlSchemaSet.Add(XmlSchema.Read(xmlSchemaReader, Sub(xmlValidationSender, xmlValidationEventArgs)
                                                                     _importValidationErrors.Add(xmlValidationEventArgs.Message)
                                                                 End Sub
                                                ))

                ' With XmlResolver set to Nothing, the document does not fetch external resources
                ' such as DTDs or entities while loading.
                Dim xmlDocument = New XmlDocument() With {.Schemas = xmlSchemaSet, .XmlResolver = Nothing}
                Try
                    ' FileShare.Delete lets other processes delete or rename the file while it is
                    ' open, but not open it for reading or writing.
                    Using fileStream As FileStream = New FileStream(filename, FileMode.Open, FileAccess.Read, FileShare.Delete)  'Open the file as read-only in shared mode
                        xmlDocument.Load(fileStream)
                        ' Passing a handler makes Validate report each schema error to the list
                        ' instead of throwing on the first one.
                        xmlDocument.Validate(Sub(xmlValidationSender, xmlValidationEventArgs)
                                                 _importValidationErrors.Add(xmlValidationEventArgs.Message)
                                             End Sub)
                    End Using
                Catch ex As Exception
                    Dim errorMessage As New StringBuilder()
                    errorMessage.AppendLine("There was an error trying to read the selected xml file. Details are below.")
                    errorMessage.AppendLine()
                    errorMessage.Append(ex.ToString())
                    _importValidationErrors.Add(errorMessage.ToString())
                End Try
            End Using

            ' The file is read a second time here, by path, for deserialization.
            If _importValidationErrors.Count = 0 Then
                Dim serializer As New XmlSerializer(GetType(FeeSetupExport))
                Dim feeExportData As FeeSetupExport
                Using reader As TextReader = New StreamReader(filename)
                    feeExportData = DirectCast(serializer.Deserialize(reader), FeeSetupExport)
                End Using

                ' ImportFeeStructuresForm is not in the program's files (the button is disabled in New).
                'Dim importFeeStructureForm As New ImportFeeStructuresForm(feeExportData)
                'importFeeStructureForm.ShowDialog()
                ' Both grids are reloaded from the service after the import dialog closes,
                ' whatever its result.
                _RefreshFeeStructuresGrid()
                _RefreshFeeInputsGrid()
            Else
                ' Each collected message is wrapped as a Failed validation item so the shared
                ' results dialog can list them all.
                Dim validationItemsForDisplay As New List(Of ValidationItem)()

                For Each validationError In _importValidationErrors
                    validationItemsForDisplay.Add(New ValidationItem() With {.Severity = BrateNo.Common.Enums.ErrorSeverity.Failed,
                                                                             .Message = validationError
                                                                            })
                Next

                Dim failureDisplayMessage = New DisplayValidationResultsForm(validationItemsForDisplay)
                failureDisplayMessage.ShowDialog()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Both grids share the Tab wrap-around logic in _ProcessGridKey.
    ''' </summary>
    Private Sub GridControlFeeInputs_ProcessGridKey(ByVal sender As Object, ByVal e As KeyEventArgs) _
        Handles GridControlFeeInputs.ProcessGridKey
        _ProcessGridKey(e, Me.GridControlFeeInputs, Me.GridViewFeeInputs)
    End Sub

    Private Sub GridControlFeeStructures_ProcessGridKey(ByVal sender As Object, ByVal e As KeyEventArgs) _
        Handles GridControlFeeStructures.ProcessGridKey
        _ProcessGridKey(e, Me.GridControlFeeStructures, Me.GridViewFeeStructures)
    End Sub

    ''' <summary>
    ''' The Handles clause, not the method name, ties this to the fee structures view; both views
    ''' trim their context menus the same way.
    ''' </summary>
    Private Sub GridViewAdjustmentTypes_PopupMenuShowing(ByVal sender As Object, ByVal e As PopupMenuShowingEventArgs) Handles GridViewFeeStructures.PopupMenuShowing
        _HideGridMenuItems(e)
    End Sub

    ''' <summary>
    ''' MousePosition is in screen coordinates, so it is converted to grid client coordinates before
    ''' the hit test. The row object is read before the dialog opens, and its cells are rewritten
    ''' from that same object after the dialog closes.
    ''' </summary>
    Private Sub GridViewFeeInputs_DoubleClick(sender As Object, e As EventArgs) Handles GridViewFeeInputs.DoubleClick
        Dim gridView As DevExpress.XtraGrid.Views.Grid.GridView = DirectCast(sender, DevExpress.XtraGrid.Views.Grid.GridView)

        Dim cursorPosition As Point = gridView.GridControl.PointToClient(MousePosition)
        Dim hitInfo As GridHitInfo = gridView.CalcHitInfo(cursorPosition)
        Dim rowHandleToUpdate As Integer = hitInfo.RowHandle

        Dim selectedRow As Common.POCO.FeeInput = TryCast(gridView.GetRow(rowHandleToUpdate), Common.POCO.FeeInput)
        _HandleFeeInputRowDoubleClick(gridView, cursorPosition)
        ' When no row object was found at the click point, nothing is written back.
        If selectedRow IsNot Nothing Then
            _UpdateFeeInputGridRowFromFeeInput(selectedRow, hitInfo.RowHandle)
        End If
    End Sub

    Private Sub GridViewFeeInputs_PopupMenuShowing(ByVal sender As Object, ByVal e As PopupMenuShowingEventArgs) Handles GridViewFeeInputs.PopupMenuShowing
        _HideGridMenuItems(e)
    End Sub

    ''' <summary>
    ''' Same flow as the fee input double click: hit test, edit through the helper, then write
    ''' IsActive and Name back from the row object.
    ''' </summary>
    Private Sub GridViewFeeStructures_DoubleClick(sender As Object, e As EventArgs) Handles GridViewFeeStructures.DoubleClick
        Dim gridView As DevExpress.XtraGrid.Views.Grid.GridView = DirectCast(sender, DevExpress.XtraGrid.Views.Grid.GridView)

        Dim cursorPosition As Point = gridView.GridControl.PointToClient(MousePosition)
        Dim hitInfo As GridHitInfo = gridView.CalcHitInfo(cursorPosition)
        Dim rowHandleToUpdate As Integer = hitInfo.RowHandle

        Dim selectedRow As Common.POCO.FeeStructure = TryCast(gridView.GetRow(rowHandleToUpdate), Common.POCO.FeeStructure)
        _HandleFeeStructureRowDoubleClick(gridView, cursorPosition)
        If selectedRow IsNot Nothing Then
            _UpdateFeeStructureGridRowFromFeeStructure(selectedRow, hitInfo.RowHandle)
        End If
    End Sub

    ''' <summary>
    ''' Export stays available only while at least one fee structure row is selected.
    ''' </summary>
    Private Sub GridViewFeeStructures_SelectionChanged(sender As Object, e As SelectionChangedEventArgs) Handles GridViewFeeStructures.SelectionChanged
        Me.ButtonExportFeeStructures.Enabled = GridViewFeeStructures.SelectedRowsCount > 0
    End Sub

    ''' <summary>
    ''' Acts on the focused row. A button Tag of 3 deletes and a Tag of 2 edits; other tags do
    ''' nothing.
    ''' </summary>
    Private Sub RepositoryItemButtonEditControlsFeeInput_ButtonPressed(sender As Object, e As ButtonPressedEventArgs) Handles RepositoryItemButtonEditControlsFeeInput.ButtonPressed
        Dim focusedRowHandle As Integer = GridViewFeeInputs.FocusedRowHandle
        Dim selectedItem As Common.POCO.FeeInput = TryCast(GridViewFeeInputs.GetRow(focusedRowHandle), Common.POCO.FeeInput)

        If CInt(e.Button.Tag) = 3 Then
            Dim deleteDialogMessage = String.Format("Are you sure you want to delete the {0} Fee Input?", selectedItem.Name)
            Dim deleteDialogResult As DialogResult = MessageBox.Show(Me, deleteDialogMessage, "Delete Fee Input", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
            If deleteDialogResult = DialogResult.OK Then
                ' The service returns validation items, and an empty result means the fee input
                ' was deleted, so only then is the grid row removed.
                Dim deleteAttemptValidationResults = _receiptService.DeleteFeeInput(selectedItem.FeeInputId, selectedItem.Code)
                If deleteAttemptValidationResults.Any() Then
                    Dim displayMessageForm As New DisplayValidationResultsForm(deleteAttemptValidationResults)
                    displayMessageForm.ShowDialog(Me)
                Else
                    GridViewFeeInputs.DeleteRow(focusedRowHandle)
                End If
            End If
        ElseIf CInt(e.Button.Tag) = 2 Then
            _EditFeeInputRecord(selectedItem)
            ' The cells are rewritten from the same object the dialog received, after the dialog
            ' closes.
            _UpdateFeeInputGridRowFromFeeInput(selectedItem, focusedRowHandle)
        End If
    End Sub

    ''' <summary>
    ''' Uses the same Tag scheme as the fee input buttons, where 3 deletes and 2 edits, on the
    ''' focused fee structure row.
    ''' </summary>
    Private Sub RepositoryItemButtonEditControlsFeeStructure_ButtonPressed(sender As Object, e As ButtonPressedEventArgs) Handles RepositoryItemButtonEditControlsFeeStructure.ButtonPressed
        Dim focusedRowHandle As Integer = GridViewFeeStructures.FocusedRowHandle
        Dim selectedItem As Common.POCO.FeeStructure = TryCast(GridViewFeeStructures.GetRow(focusedRowHandle), Common.POCO.FeeStructure)

        If CInt(e.Button.Tag) = 3 Then
            _HandleFeeStructureDelete(focusedRowHandle, selectedItem)
        ElseIf CInt(e.Button.Tag) = 2 Then
            _EditFeeStructureRecord(selectedItem)
            _UpdateFeeStructureGridRowFromFeeStructure(selectedItem, focusedRowHandle)
        End If
    End Sub

#End Region

End Class
End Namespace
