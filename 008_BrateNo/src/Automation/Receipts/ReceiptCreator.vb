' Keeps the inputs and outputs of receipt creation and runs a print-queue step.
' PrintLimitedPrintQueueLabels shows a print dialog, then passes the dialog to
' _ValidatePrinterSettings, which calls _ValidatePrinter to check the workstation's stored
' settings for each printer the user chose. Any missing settings are shown together in one error
' box, and the receipt is printed only when its printer is configured. The user's choices come
' back in a Response.
Imports BrateNo.Forms.Printing

Namespace BrateNo.Automation.Receipts
Public Class ReceiptCreator
    Private Const MISSING_PRINTER_SETTINGS_VALIDATION_TITLE As String = "Missing Printer Settings"

    Private _returnCustomer As EnumsAndStructs.CustomerInfo = New EnumsAndStructs.CustomerInfo
    Private _customer As EnumsAndStructs.CustomerInfo = New EnumsAndStructs.CustomerInfo
    Private _createdReceiptId As Integer
    ''' <summary>
    ''' ReadOnly fixes only the list reference, so the output property hands out this same list and
    ''' callers can change its contents.
    ''' </summary>
    Private ReadOnly _createdReceiptDocumentIds As New List(Of Integer)

#Region "Inputs"
    Public Property DepartmentId As Integer
    Public Property ReceiptSource As ReceiptSources
    Public Property InstrumentId As Integer
    Public Property PromptToPrintLabels As Boolean

    Public Property ReturnCustomer As EnumsAndStructs.CustomerInfo
        Get
            Return _returnCustomer
        End Get
        Set(ByVal value As EnumsAndStructs.CustomerInfo)
            _returnCustomer = value
        End Set
    End Property

    Public Property Customer As EnumsAndStructs.CustomerInfo
        Get
            Return _customer
        End Get
        Set(ByVal value As EnumsAndStructs.CustomerInfo)
            _customer = value
        End Set
    End Property

#End Region

#Region "Outputs"
    Public ReadOnly Property CreatedReceiptId As Integer
        Get
            Return _createdReceiptId
        End Get
    End Property

    Public ReadOnly Property CreatedReceiptDocumentIds As List(Of Integer)
        Get
            ' Returns the live list rather than a copy.
            Return _createdReceiptDocumentIds
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Success is set to True and never changed here, so a cancelled dialog still returns Success
    ''' True, with both print flags left False.
    ''' </summary>
    Private Function PrintLimitedPrintQueueLabels() As Response
        Dim result As New Response With {.Success = True}

        Using printForm As New PublicPrintingReceiptPrintForm() With {.Text = "Print Queue"}

            Dim PrintLabels As Boolean = False
            If printForm.ShowDialog() = DialogResult.OK Then

                ' The flags start True because the validator only sets the flags for outputs the
                ' user selected, so unselected outputs count as valid.
                Dim labelPrinterValid As Boolean = True, receiptPrinterValid As Boolean = True, formPrinterValid As Boolean = True

                Dim validationMessages = _ValidatePrinterSettings(printForm, labelPrinterValid, receiptPrinterValid, formPrinterValid)

                If validationMessages.Any Then
                    Dim validationMessageString = String.Empty
                    ' Each message is followed by two newlines, so with two messages A and B the
                    ' result is A, blank line, B, plus a trailing blank line.
                    validationMessageString = validationMessages.Aggregate(validationMessageString,
                                                       Function(current, errorMessage) current + errorMessage + System.Environment.NewLine + System.Environment.NewLine)

                    ' Strips the trailing CR and LF characters left after the last message.
                    validationMessageString = validationMessageString.TrimEnd(ControlChars.Cr, ControlChars.Lf)

                    MessageBox.Show(validationMessageString, MISSING_PRINTER_SETTINGS_VALIDATION_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If

                If printForm.PrintReceipt And receiptPrinterValid Then
                    ' Uses whatever id CreatedReceiptId holds when the dialog closes.
                    PrintReceipt(CreatedReceiptId)
                End If

                result.PrintImages = printForm.PrintImages
                result.PrintReceipt = printForm.PrintReceipt


            End If
        End Using

        Return result
    End Function

    ''' <summary>
    ''' printForm is typed Object, so PrintLabels and PrintReceipt are read by late binding and
    ''' converted with CBool.
    ''' </summary>
    Private Function _ValidatePrinterSettings(printForm As Object, ByRef docLabelPrinterValid As Boolean, ByRef receiptPrinterValid As Boolean, ByRef formPrinterValid As Boolean) As List(Of String)
        Dim formPrintErrorMessages = New List(Of String)
        If CBool(printForm.PrintLabels) Then

            docLabelPrinterValid = _ValidatePrinter("doc_label_printer")

            If Not docLabelPrinterValid Then
                formPrintErrorMessages.Add("Labels could not be printed.  Label printer settings have not been configured for this workstation.")
            End If
        End If

        If CBool(printForm.PrintReceipt) Then

            receiptPrinterValid = _ValidatePrinter("receipt_printer")

            If Not receiptPrinterValid Then
                formPrintErrorMessages.Add("The receipt could not be printed.  Receipt printer settings have not been configured for this workstation.")
            End If
        End If

        Return formPrintErrorMessages
    End Function

    ''' <summary>
    ''' Loads the workstation's option for printerType into a PrinterDefinition. The printer counts
    ''' as configured only when both the printer name and the paper source are non-empty.
    ''' </summary>
    Private Function _ValidatePrinter(printerType As String) As Boolean
        Dim printer = True
        Dim printerOptionXml = AppOptions.GetOptionByWorkstation(printerType)

        Dim prnUtilPrtr As New PrinterDefinition
        prnUtilPrtr.SetValue(printerOptionXml)

        If prnUtilPrtr Is Nothing OrElse prnUtilPrtr.PrinterName Is Nothing OrElse prnUtilPrtr.PaperSource Is Nothing OrElse prnUtilPrtr.PrinterName = "" OrElse prnUtilPrtr.PaperSource = "" Then
            printer = False
        End If

        Return printer
    End Function

    ''' <summary>
    ''' Returned by PrintLimitedPrintQueueLabels, with PrintImages and PrintReceipt copied from the
    ''' dialog only when the user pressed OK.
    ''' </summary>
    Public Structure Response
        Public PrintImages As Boolean
        Public PrintReceipt As Boolean
        Public Success As Boolean
    End Structure
End Class
End Namespace
