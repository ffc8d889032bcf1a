Imports System.Text
Imports BrateNo.Forms.DocumentImages
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.Core
Imports BrateNo.Common.POCO
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Events
Imports BrateNo.Forms.Printing
Imports BrateNo.Services

Namespace BrateNo.Forms.Printing
Public Class PublicPrintingPrintDocumentForm
    Private _publicPrintingDepartmentId As Integer
    Private _publicPrintingInstrumentId As Integer
    Private ReadOnly _documentsConsideredForPrinting As List(Of PrintingDocument)

    Public Sub New(documentsConsideredForPrinting As List(Of PrintingDocument))
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' The department and instrument IDs are loaded before the radio buttons change below,
        ' since each change recalculates the fee using them.
        _InitializePublicPrintingGlobals()

        'Add any initialization after the InitializeComponent() call.
        _documentsConsideredForPrinting = documentsConsideredForPrinting

        ' With a single document, both document options are locked on Selected Documents;
        ' otherwise Selected Documents is the default.
        If _documentsConsideredForPrinting.Count = 1 Then
            RadioButtonAllDocuments.Checked = False
            RadioButtonAllDocuments.Enabled = False
            RadioButtonSelectedDocuments.Checked = True
            RadioButtonSelectedDocuments.Enabled = False
        Else
            RadioButtonSelectedDocuments.Checked = True
        End If
    End Sub

#Region "Event Handlers"
    Private Sub ButtonAddToQueue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAddToQueue.Click
        'If a page range is selected validate page range entered
        'Value is valid add to cart and show cart
        'If pagerange is not valid show messagebox and throw focus back on textbox. 
        If RadioButtonPageRange.Checked AndAlso String.IsNullOrWhiteSpace(TextBoxPageRange.Text) Then
            MessageBox.Show(Me, "Please enter the page range to print.", "Print Queue", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            ' The Add To Queue button closes the dialog with OK by default; resetting DialogResult
            ' to None keeps it open so the user can type a range.
            DialogResult = DialogResult.None
            Exit Sub
        End If

        Dim documentsAddedToQueue As Boolean = _AddDocumentsToPrintQueue()

        If documentsAddedToQueue = True Then
            _ShowCartForm()
        End If
    End Sub

    Private Sub CheckBoxCertified_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxCertified.CheckedChanged
        _CalculateAndDisplayFee()
    End Sub

    Private Sub RadioButtonAllDocuments_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonAllDocuments.CheckedChanged
        _CalculateAndDisplayFee()
    End Sub

    Private Sub RadioButtonAllPages_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonAllPages.CheckedChanged
        _CalculateAndDisplayFee()
    End Sub

    Private Sub RadioButtonSelectedDocuments_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonSelectedDocuments.CheckedChanged
        _CalculateAndDisplayFee()
    End Sub

    Private Sub RadioButtonPageRange_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonPageRange.CheckedChanged
        'Enable page range textbox if specific page checked
        'Turn focus on textbox on enable otherwise revert to full page range.
        TextBoxPageRange.Enabled = RadioButtonPageRange.Checked
        If TextBoxPageRange.Enabled Then TextBoxPageRange.Focus()
        _CalculateAndDisplayFee()
    End Sub

    Private Sub TextBoxPageRange_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxPageRange.Enter
        'If textbox IsNullOrempty show value of fee as 0.00 otherwise ignore
        If String.IsNullOrWhiteSpace(TextBoxPageRange.Text) Then LabelFeeAmountDisplay.Text = "$0.00"
    End Sub

    Private Sub TextBoxPageRange_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxPageRange.TextChanged
        ' Any edit clears the shown fee until the box is left and the range is parsed again.
        LabelFeeAmountDisplay.Text = "$0.00"
    End Sub

    Private Sub TextBoxPageRange_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxPageRange.Leave
        'Validate page range parse range string using the helper methods in the utilities class in common
        Dim utilitiesService As New UtilitiesService(SqlConnectionString)
        Dim documentsSelectedForPrinting = _GetDocumentsToPrintBasedOnFormOptions()
        ' The largest page count among the selected documents bounds the range that the parser
        ' accepts.
        Dim highestNumberOfPages As Integer = documentsSelectedForPrinting.Select(Function(item) item.Pages.Count).DefaultIfEmpty(0).Max()

        Dim result As ParsePrintRangeResults = utilitiesService.ParsePrintRangeStringIntoPagesToPrint(TextBoxPageRange.Text, highestNumberOfPages)
        'If validated Calculate fee based on value as well and display on the panel on the form
        TextBoxPageRange.Text = result.DisplayString
        _CalculateAndDisplayFee()
    End Sub
#End Region

#Region "Methods"
    Private Function _AddDocumentsToPrintQueue() As Boolean
        'This function ammends, or takes and existing print queue and adds documents to be printed
        Dim printService As New PrintQueueService(SqlConnectionString)
        Dim printQueue = printService.GetOpenPrintQueueEntity(CurrentUser.UserID, GetMachineName())
        Dim documentsAdded As Boolean = False
        Dim notAdded As Boolean = False
        ' This also refreshes PagesToPrintCount on each document, which the loop below relies on
        ' to skip documents with nothing to print.
        _CalculateAndDisplayFee()
        ' An ID of 0 means no open queue exists yet, so this new queue takes the current user and
        ' workstation.
        If printQueue.PrintQueueID = 0 Then
            'First Print Job add User ID and Workstation
            printQueue.UserID = CurrentUser.UserID
            printQueue.Workstation = GetMachineName()
            printQueue.PrintQueueStatusID = 1
        End If
        Dim documentsToPrint = _GetDocumentsToPrintBasedOnFormOptions()
        Dim log As New StringBuilder
        log.AppendLine("The following documents contained no images and therefore were not added to the queue:")
        log.AppendLine(String.Empty)
        For Each document In documentsToPrint
            ' Documents with no pages, or where every page is private, extra or outside the range,
            ' are only listed in the message.
            If document.Pages.Any AndAlso document.PagesToPrintCount > 0 Then
                ' For example, DocumentNumber "A100" and Instrument "DEED" give the description
                ' "Doc# A100 DEED".
                Dim newItem = New PrintQueueItemEntity With {.Amount = document.PublicPrintingFeeAmount,
                    .Pages = If(RadioButtonAllPages.Checked, "All", TextBoxPageRange.Text),
                    .NumberOfPages = document.PagesToPrintCount,
                    .DateStamp = Now(), .RequiresCertification = CheckBoxCertified.Checked,
                    .Description = String.Format("Doc# {0}", document.DocumentNumber & " " & document.Instrument), .ItemID = document.DocumentId,
                    .ItemTypeId = BrateNo.Common.Enums.PublicPrintingItemTypes.Document}
                printQueue.PrintQueueItems.Add(newItem)
                documentsAdded = True
            Else
                log.AppendLine(String.Format("Document Number: {0}", document.DocumentNumber))
                notAdded = True
            End If
        Next

        ' The queue is saved and the update published even when no item was added.
        printService.SavePrintQueueEntity(printQueue)
        BrateNoEventAggregator.GetEvent(Of PublicPrintQueueUpdated).Publish(CInt(printQueue.PrintQueueID))

        'if one or more of the documents were not added, notify the user.
        If notAdded Then MessageBox.Show(Me, log.ToString, "Print Queue", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)

        ' True only when at least one item was added; the cart opens only then.
        Return documentsAdded
    End Function

    ''' <summary>
    ''' The Nothing check matters because InitializeComponent sets RadioButtonAllPages.Checked,
    ''' which raises this handler before the constructor assigns the document list.
    ''' </summary>
    Private Sub _CalculateAndDisplayFee()
        'If there is a valid list of documents passed in and there is at least one document calculate the fee
        If _documentsConsideredForPrinting IsNot Nothing AndAlso _documentsConsideredForPrinting.Count > 0 Then
            Dim arguments As New CalculatePublicPrintingFeeArgs
            Dim documentsToPrint = _GetDocumentsToPrintBasedOnFormOptions()
            ' Page counts must be refreshed here, before the fee is requested, because they depend
            ' on the current page and document options.
            _SetNumberOfPagesToPrintOnPrintingDocuments()
            arguments.Certified = CheckBoxCertified.Checked
            arguments.DocumentsToPrint = documentsToPrint
            arguments.Pages = If(RadioButtonAllPages.Checked, "All", TextBoxPageRange.Text)
            arguments.PublicPrintingDepartmentId = _publicPrintingDepartmentId
            arguments.PublicPrintingInstrumentId = _publicPrintingInstrumentId

            Dim printService As New PrintQueueService(SqlConnectionString)
            Dim fee = printService.CalculatePublicPrintingFeesForPrintJob(arguments)
            LabelFeeAmountDisplay.Text = FormatCurrency(fee)
        End If
    End Sub

    Private Function _GetDocumentsToPrintBasedOnFormOptions() As List(Of PrintingDocument)
        'Select what docuemnts to return based on radio button seletion
        Dim selectedDocuments As New List(Of PrintingDocument)
        ' If neither document option is checked, an empty list is returned.
        If RadioButtonAllDocuments.Checked Then
            selectedDocuments.AddRange(_documentsConsideredForPrinting)
        ElseIf RadioButtonSelectedDocuments.Checked Then
            selectedDocuments = (From document In _documentsConsideredForPrinting Where document.Selected).ToList
        End If

        Return selectedDocuments
    End Function

    Private Sub _InitializePublicPrintingGlobals()
        'Get public printing properties from options
        Dim optionValue As String
        Dim utilities As New UtilitiesService(SqlConnectionString)

        optionValue = utilities.GetOption(New OptionCriteria With {.OptionKey = "public_printing_department"})
        ' A missing or non-numeric option leaves the ID at 0.
        If IsNumeric(optionValue) Then _publicPrintingDepartmentId = CInt(optionValue)

        optionValue = utilities.GetOption(New OptionCriteria With {.OptionKey = "public_printing_instrument"})
        If IsNumeric(optionValue) Then _publicPrintingInstrumentId = CInt(optionValue)
    End Sub

    Private Sub _SetNumberOfPagesToPrintOnPrintingDocuments()
        'Get the Number of pages to print set the page numbers on the printing documents object when user ipdates the form options.
        Dim documentsWithPages = _GetDocumentsToPrintBasedOnFormOptions()

        For Each document In documentsWithPages
            Dim count As Integer = 0
            For Each image In document.Pages
                If _ShouldIncludeImage(image) Then count += 1
            Next
            document.PagesToPrintCount = count
        Next
    End Sub

    ''' <summary>
    ''' An open cart window is refreshed and focused instead of opening a second one.
    ''' </summary>
    Private Sub _ShowCartForm()
        'SHow Cart Form
        For Each openForm In Application.OpenForms
            If TypeOf openForm Is PublicPrintingCartForm Then
                DirectCast(openForm, PublicPrintingCartForm).RefreshData()

                DirectCast(openForm, PublicPrintingCartForm).Focus()
                Exit Sub
            End If
        Next

        Dim cartForm = New PublicPrintingCartForm(True)
        cartForm.Show(MainForm)
    End Sub

    ''' <summary>
    ''' Private and extra images are never included; otherwise All Pages includes every image and a
    ''' range includes only listed page numbers.
    ''' </summary>
    Private Function _ShouldIncludeImage(image As PrintImageInfo) As Boolean
        Dim shouldIncludeImage As Boolean

        If RadioButtonAllPages.Checked Then
            'add all document images
            If image.IsPrivate = False AndAlso image.IsExtra = False Then
                shouldIncludeImage = True
            End If
        ElseIf Not String.IsNullOrWhiteSpace(TextBoxPageRange.Text) Then
            'add a specific page range
            Dim utilitiesService As New UtilitiesService(SqlConnectionString)
            ' Here the bound is the largest page count among all documents considered, not just
            ' the selected ones.
            Dim highestNumberOfPages As Integer = _documentsConsideredForPrinting.Max(Function(item) item.Pages.Count)
            ' The range text is parsed again for each image, so every image is checked against the
            ' latest text.
            Dim range = utilitiesService.ParsePrintRangeStringIntoPagesToPrint(TextBoxPageRange.Text, highestNumberOfPages)
            If range.PagesToPrint.Count > 0 Then
                If range.PagesToPrint.Contains(image.PageNumber) Then
                    If image.IsPrivate = False AndAlso image.IsExtra = False Then
                        shouldIncludeImage = True
                    End If
                End If
            End If
        End If

        Return shouldIncludeImage
    End Function
#End Region

End Class
End Namespace
