' Shows the current user's open public print queue for this machine in a grid. From it the user
' can remove single items, clear the whole queue or submit it, and the form's height follows the
' number of rows. The queue entity loaded from the print-queue service is the shared state: the
' grid binds to its item list, and _SetValues recomputes the total, the empty note, the button
' states and the height after each change. The form fades in on activation and fades out through
' _CloseForm on deactivation. The _formOpening, _formClosing and _showingDialog flags keep the two
' fades and any open dialog from cutting across each other, and an optional timer holds the form
' open at first.
Imports DevExpress.XtraGrid.Columns

Namespace BrateNo.Forms.Printing
Public Class PublicPrintingCartForm

#Region "Variables"
    ''' <summary>
    ''' Height for a queue with zero or one row; _ResizeForm adds each further row's height plus 5
    ''' pixels.
    ''' </summary>
    Private Const MIN_FORM_HEIGHT As Integer = 164
    Private _printQueueId As Integer
    Private _printQueue As BrateNo.Common.Entities.PrintQueueEntity
    ''' <summary>
    ''' Set while a message box or child form is open, so the Deactivate event that a modal dialog
    ''' raises does not fade and close the cart.
    ''' </summary>
    Private _showingDialog As Boolean
    ''' <summary>
    ''' True during a fade-in (and during the startup delay): Activated then skips its fade, and a
    ''' running fade-out loop in _CloseForm stops.
    ''' </summary>
    Private _formOpening As Boolean
    ''' <summary>
    ''' Keeps _CloseForm from starting a second fade-out while one is already running.
    ''' </summary>
    Private _formClosing As Boolean
    ''' <summary>
    ''' While enabled, Deactivate cannot close the form; its Tick closes the form if it is not
    ''' active.
    ''' </summary>
    Private WithEvents DelayTimer As New Timer()

#End Region

#Region "Constructor"
    Public Sub New(showWithTimer As Boolean)
        InitializeComponent()
        Dim printQSvc As New Services.PrintQueueService(SqlConnectionString)
        _printQueue = printQSvc.GetOpenPrintQueueEntity(CurrentUser.UserID, GetMachineName())
        PrintQueueGridControl.DataSource = _printQueue.PrintQueueItems
        _SetValues()

        ' With the timer, _formOpening stays True for 4000 ms, so Activated skips the fade-in
        ' during that time.
        If showWithTimer Then
            _formOpening = True
            DelayTimer.Interval = 4000
            DelayTimer.Enabled = True
        End If
    End Sub
#End Region

#Region "RefreshGrid"
    Private Sub PublicPrintingCartForm_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        _SetValues()
        If _formOpening Or _showingDialog Then Return
        _formOpening = True
        _formClosing = False
        Dim increment As Double = 0.00
        ' Opacity climbs from 0 in steps of 0.02 with 5 ms sleeps, so about 50 steps run on the UI
        ' thread before the form is fully visible.
        Do Until increment > 1
            Me.Opacity = increment
            Me.Refresh()
            Threading.Thread.Sleep(5)
            increment += 0.02
        Loop

        _formOpening = False

    End Sub
#End Region

#Region "ClearButton_Click - Deletes the print queue and its items"
    Private Sub ClearButton_Click(sender As Object, e As EventArgs) Handles ClearButton.Click
        ' Set before the message box so the deactivation it causes does not close the form.
        _showingDialog = True
        DelayTimer.Enabled = False
        Dim msg As String = "Are you sure you want to remove all items from your print queue?"
        Dim result As DialogResult = MessageBox.Show(Me, msg, "Clear Queue", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
        If result = DialogResult.OK Then
            Dim service As New Services.PrintQueueService(SqlConnectionString)
            service.DeletePrintQueue(_printQueue.PrintQueueID)
            ' An empty entity replaces the deleted queue, so the grid, total and buttons show an
            ' empty cart.
            _printQueue = New BrateNo.Common.Entities.PrintQueueEntity
            _SetValues()
            PrintQueueGridControl.DataSource = _printQueue.PrintQueueItems
            BrateNo.Common.Core.AlbeTecModule.BrateNoEventAggregator.GetEvent(Of BrateNo.Common.Events.PublicPrintQueueUpdated).Publish(CInt(_printQueue.PrintQueueID))
        End If
        DelayTimer.Enabled = True
    End Sub
#End Region

#Region "SubmitQueueButton_Click"
    Private Sub SubmitQueueButton_Click(sender As Object, e As EventArgs) Handles SubmitQueueButton.Click
        _showingDialog = True
        DelayTimer.Enabled = False
        ' On OK the dialog flag is cleared first, because _CloseForm returns at once while it is
        ' set.
        Using printing As New SubmitPrintQueueForm(_printQueue, BrateNo.Common.Enums.PrintQueueStatuses.OpenPublic)
            If (printing.ShowDialog(Me) = DialogResult.OK) Then
                _showingDialog = False
                _CloseForm()
                Return
            End If
        End Using
        DelayTimer.Enabled = True
    End Sub
#End Region

#Region "RepositoryItemButtonEditControls_ButtonPressed  - Removes a specific item from the quque"
    Private Sub RepositoryItemButtonEditControls_ButtonPressed(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RepositoryItemButtonEditControls.ButtonPressed
        Dim row As Integer = PrintQueueGridView.FocusedRowHandle
        Dim printQueueItem As BrateNo.Common.Entities.PrintQueueItemEntity = TryCast(PrintQueueGridView.GetRow(row), BrateNo.Common.Entities.PrintQueueItemEntity)
        _showingDialog = True
        DelayTimer.Enabled = False

        ' Only the button tagged 3 removes the item; for any other button the handler just
        ' re-enables the timer and clears the dialog flag.
        If CInt(e.Button.Tag) = 3 Then
            Dim msg As String = String.Format("Are you sure you want to remove {0} from your print queue?", printQueueItem.Description)
            Dim result As DialogResult = MessageBox.Show(Me, msg, "Remove Queue Item", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
            Dim rowCount As Integer = PrintQueueGridView.DataRowCount
            If (result = DialogResult.OK) Then
                Dim service As New Services.PrintQueueService(SqlConnectionString)
                ' The item is found in the bound in-memory list by PrintQueueItemID, so the same
                ' object can be removed after the database delete; with no match nothing is
                ' deleted or published.
                Dim item As BrateNo.Common.Entities.PrintQueueItemEntity = _printQueue.PrintQueueItems.Where(Function(x) x.PrintQueueItemID = printQueueItem.PrintQueueItemID).FirstOrDefault
                If Not item Is Nothing Then
                    service.DeletePrintQueueItem(printQueueItem)
                    BrateNo.Common.Core.AlbeTecModule.BrateNoEventAggregator.GetEvent(Of BrateNo.Common.Events.PublicPrintQueueUpdated).Publish(CInt(_printQueue.PrintQueueID))
                    _printQueue.PrintQueueItems.Remove(item)
                End If
                ' RefreshData lets the grid drop the removed row before _SetValues measures the
                ' new row count.
                PrintQueueGridView.RefreshData()
                _SetValues()
            End If
        End If
        DelayTimer.Enabled = True
        _showingDialog = False
    End Sub
#End Region

#Region "HyperLinkRepositoryItem_Click - Reviews selected print queue items"
   
    Private Sub HyperLinkRepositoryItem_Click(sender As Object, e As EventArgs) Handles HyperLinkRepositoryItem.Click
        Dim row As Integer = PrintQueueGridView.FocusedRowHandle
        Dim printQueueItem As BrateNo.Common.Entities.PrintQueueItemEntity = TryCast(PrintQueueGridView.GetRow(row), BrateNo.Common.Entities.PrintQueueItemEntity)
        ' A document item's ItemID is the document's id.
        FormOpenAndClose.OpenDocument(printQueueItem.ItemID)
    End Sub
#End Region


#Region "PublicPrintingCartForm_Deactivate -- Closes the form when deactivate"
    Private Sub PublicPrintingCartForm_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        ' Losing focus closes the cart only when no dialog is open and the startup timer is not
        ' running.
        If Not _showingDialog And Not DelayTimer.Enabled Then _CloseForm()
    End Sub
#End Region

#Region "Close Button"
    Private Sub CloseButton_Click(sender As Object, e As EventArgs) Handles CloseButton.Click
        DelayTimer.Enabled = False
        Me.Close()
    End Sub
#End Region

#Region "DelayTimer_Tick - Restting Formclosing"
    Private Sub DelayTimer_Tick(sender As Object, e As EventArgs) Handles DelayTimer.Tick
        _showingDialog = False
        _formClosing = False
        _formOpening = False
        ' Once the delay ends, all flags are cleared and the form fades out unless the user has
        ' since made it the active form.
        If Form.ActiveForm IsNot Me Then _CloseForm()
        DelayTimer.Dispose()
    End Sub

    ''' <summary>
    ''' Hovering brings an inactive form forward at full opacity. Both flags stay set while DoEvents
    ''' runs pending messages, so Activated skips its fade and a running fade-out loop exits.
    ''' </summary>
    Private Sub PublicPrintingCartForm_MouseEnter(sender As Object, e As EventArgs) Handles Me.MouseEnter
        _formClosing = True
        _formOpening = True
        If Form.ActiveForm IsNot Me Then
            Me.Activate()
            Me.Opacity = 1
        End If
        Application.DoEvents()
        _formClosing = False
        _formOpening = False
    End Sub
#End Region

 
#Region "Method - Supporting Methods"
    ''' <summary>
    ''' Reloads the open queue from the database and rebinds the grid, dropping the in-memory state.
    ''' </summary>
    Public Sub RefreshData()
        Dim printQSvc As New Services.PrintQueueService(SqlConnectionString)
        _printQueue = printQSvc.GetOpenPrintQueueEntity(CurrentUser.UserID, GetMachineName())
        PrintQueueGridControl.DataSource = _printQueue.PrintQueueItems
        _SetValues()
    End Sub

    ''' <summary>
    ''' Shows the queue's total, the empty-queue note when it holds no items (Clear and Submit then
    ''' have nothing to act on), and fits the form to its rows.
    ''' </summary>
    Private Sub _SetValues()
        Dim hasItems As Boolean = _printQueue.PrintQueueItems.Any
        ' Items without an Amount count as zero; for example 2.50, none and 1.00 give 3.50, shown
        ' as currency.
        TotalPriceLabel.Text = FormatCurrency(_printQueue.PrintQueueItems.Sum(Function(item) item.Amount.GetValueOrDefault(0D)))
        EmptyQueueLabel.Visible = Not hasItems
        SubmitQueueButton.Enabled = hasItems
        ClearButton.Enabled = hasItems
        _ResizeForm()
    End Sub

    Private Sub _CloseForm()
        ' Returns without fading while a dialog is open or a fade-out is already running.
        If (_formClosing Or _showingDialog) Then Return
        _formClosing = True
        DelayTimer.Enabled = False
        Dim opacity As Double = 1.0
        Do Until opacity < 0
            ' A fade-in that starts during the fade stops the loop early, and the form still
            ' closes at its current opacity.
            If _formOpening Then Exit Do
            Me.Opacity = opacity
            Me.Refresh()
            Threading.Thread.Sleep(5)
            opacity += -0.02
        Loop
        Me.Close()
    End Sub

    Private Sub _ResizeForm()
        Dim newHeight As Single = MIN_FORM_HEIGHT
        If PrintQueueGridView.DataRowCount > 0 Then
            Dim rowHeight As Integer = GetRowHeight(PrintQueueGridView, 0)
            ' Row 0's height stands for every row; for example 3 rows of height 20 give 164 + 20*2
            ' + 5*2 = 214.
            newHeight += (rowHeight * (PrintQueueGridView.DataRowCount - 1)) + (5 * (PrintQueueGridView.DataRowCount - 1))
        End If
        Me.Height = CInt(newHeight)
    End Sub

    Private Function GetViewInfo(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView) As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridViewInfo
        ' Reads the view's non-public ViewInfo property by reflection, looking only at members
        ' declared on the view's own runtime type.
        Dim pi As Reflection.PropertyInfo = view.GetType().GetProperty("ViewInfo", Reflection.BindingFlags.DeclaredOnly Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Return TryCast(pi.GetValue(view, Nothing), DevExpress.XtraGrid.Views.Grid.ViewInfo.GridViewInfo)
    End Function

    Private Function GetRowHeight(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal rowHandle As Integer) As Integer
        Dim viewInfo As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridViewInfo = GetViewInfo(view)
        Using g As Global.System.Drawing.Graphics = Me.CreateGraphics()
            ' The row height is measured with a Graphics created from this form and disposed after
            ' the call.
            Return viewInfo.CalcRowHeight(g, rowHandle, 0)
        End Using
    End Function

#End Region

End Class
End Namespace
