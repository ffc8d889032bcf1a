Imports BrateNo.Common.Core
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Events
Imports BrateNo.Services

Namespace BrateNo.Forms.Printing
''' <summary>
''' Submits a print queue from the cart: the name the prints are called out under and any notes
''' are kept on the queue, which takes the status given (a public cart's queue becomes
''' OpenPublic, waiting at the counter), with who submitted it and when. The workstation's next
''' open queue then starts empty.
''' </summary>
Public Class SubmitPrintQueueForm
    Private ReadOnly _printQueue As PrintQueueEntity
    Private ReadOnly _submittedStatus As BrateNo.Common.Enums.PrintQueueStatuses

    Public Sub New(printQueue As PrintQueueEntity, submittedStatus As BrateNo.Common.Enums.PrintQueueStatuses)
        InitializeComponent()
        _printQueue = printQueue
        _submittedStatus = submittedStatus
        LabelTotalDisplay.Text = FormatCurrency(_printQueue.PrintQueueItems.Sum(Function(item) item.Amount.GetValueOrDefault(0D)))
        LabelItemsDisplay.Text = _printQueue.PrintQueueItems.Count.ToString()
    End Sub

    Private Sub ButtonSubmit_Click(sender As Object, e As EventArgs) Handles ButtonSubmit.Click
        _printQueue.ConfirmationName = TextBoxConfirmationName.Text.Trim
        _printQueue.Notes = TextBoxNotes.Text
        _printQueue.PrintQueueStatusID = _submittedStatus
        _printQueue.SubmittedDate = Now
        _printQueue.SubmittedByID = CurrentUser.UserID
        Dim service As New PrintQueueService(SqlConnectionString)
        service.SavePrintQueueEntity(_printQueue)
        AlbeTecModule.BrateNoEventAggregator.GetEvent(Of PublicPrintQueueUpdated).Publish(CInt(_printQueue.PrintQueueID))
        DialogResult = DialogResult.OK
        Close()
    End Sub
End Class
End Namespace
