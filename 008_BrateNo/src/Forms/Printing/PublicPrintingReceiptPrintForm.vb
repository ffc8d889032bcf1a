' Implements a print dialog that lets the user choose between printing a receipt or images, and
' pick a printer, paper source and paper size. On load it preselects the receipt option from a
' stored workstation setting, then fills the printer list. Choosing a printer refills the paper
' source and size lists from that printer's capabilities. The caller should set
' AllowReceiptPrinting and PrinterDef before showing the form, because the load step reads both.
' The caller reads PrinterDef afterwards to get the final choices.
Imports System.Drawing.Printing
Namespace BrateNo.Forms.Printing
Public Class PublicPrintingReceiptPrintForm

    Private _printDef As New PrinterDefinition 'This will set prints to default... user must manually change printers
    Private _allowReceiptPrinting As Boolean
    Public ReadOnly Property PrintReceipt() As Boolean
        Get
            PrintReceipt = RadioButtonPrintReceipt.Checked
        End Get
    End Property

    Public ReadOnly Property PrintImages() As Boolean
        Get
            PrintImages = RadioButtonPrintImages.Checked
        End Get
    End Property

    Public Property PrintForm() As Boolean

    ''' <summary>
    ''' The getter always copies the current combo box text into the definition before returning it,
    ''' so callers see the on-screen choice even if the Print button was never clicked.
    ''' </summary>
    Public Property PrinterDef() As PrinterDefinition
        Get
            'Since the drop downs cause an auto set, ensure the values are updated from the drop downs first'
            _printDef.PrinterName = cboPrinters.Text
            _printDef.PaperSource = cboPaperSources.Text
            _printDef.PaperSize = cboPaperSizes.Text

            Return _printDef
        End Get
        Set(ByVal value As PrinterDefinition)
            _printDef = value
        End Set
    End Property

    Public Property AllowReceiptPrinting() As Boolean
        Get
            Return _allowReceiptPrinting
        End Get
        Set(ByVal value As Boolean)
            ' Unchecking both receipt radio buttons makes PrintReceipt return False. Setting the
            ' property to True does not re-enable the buttons.
            If value = False Then
                RadioButtonPrintReceipt.Checked = False
                RadioButtonPrintReceiptOff.Checked = False
                RadioButtonPrintReceipt.Enabled = False
                RadioButtonPrintReceiptOff.Enabled = False
            End If
            _allowReceiptPrinting = value
        End Set
    End Property

    Private Sub ButtonPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonPrint.Click
        ' Closing through this button keeps the chosen values in the stored definition.
        _printDef.PrinterName = cboPrinters.Text
        _printDef.PaperSource = cboPaperSources.Text
        _printDef.PaperSize = cboPaperSizes.Text
        Close()
    End Sub

    Private Sub PublicPrintingReceiptPrintForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' Settings load first, so the receipt radio button is set before the printer list triggers
        ' any paper reloads.
        _LoadSettings()
        _LoadPrinters()
    End Sub

    Private Sub cboPrinters_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboPrinters.SelectedIndexChanged
        _LoadPaperSources()
        _LoadPaperSizes()
    End Sub

#Region "Private Methods"

    Private Sub _LoadSettings()
        ' The stored per-workstation option is only consulted when receipt printing is allowed, so
        ' disabled radio buttons are never checked again.
        If AllowReceiptPrinting = True Then
            Dim objUtilitySvc As New Services.UtilitiesService(SqlConnectionString)
            Dim objOptionCriteria As New BrateNo.Common.Criteria.OptionCriteria("print_receipt_onnew")
            objOptionCriteria.WorkstationName = GetMachineName()
            RadioButtonPrintReceipt.Checked = objUtilitySvc.GetBooleanOption(objOptionCriteria)
        End If
    End Sub

    Private Sub _LoadPrinters()

        ' BeginUpdate and EndUpdate suppress redrawing while the list is rebuilt.
        Me.cboPrinters.BeginUpdate()
        Me.cboPrinters.Items.Clear()

        For Each strPrinterName As String In PrinterSettings.InstalledPrinters
            Me.cboPrinters.Items.Add(strPrinterName)
        Next

        'Set the text field to either the last printer selected or the default printer
        If String.IsNullOrWhiteSpace(_printDef.PrinterName) Then
            Dim myPrinter As New PrinterSettings()
            Me.cboPrinters.Text = myPrinter.PrinterName
        Else
            Me.cboPrinters.Text = _printDef.PrinterName
        End If

        Me.cboPrinters.EndUpdate()
    End Sub

    Private Sub _LoadPaperSources()
        Dim myPrinter As New PrinterSettings()
        Me.cboPaperSources.Items.Clear()
        ' Assigning the name makes PaperSources report the trays of the chosen printer rather than
        ' the default printer.
        myPrinter.PrinterName = Me.cboPrinters.Text

        For Each ps As System.Drawing.Printing.PaperSource In myPrinter.PaperSources
            Me.cboPaperSources.Items.Add(ps.SourceName)
        Next

        ' A printer with no sources leaves the box empty instead of applying a default.
        If Me.cboPaperSources.Items.Count > 0 Then
            If String.IsNullOrWhiteSpace(_printDef.PaperSource) Then
                Me.cboPaperSources.Text = myPrinter.DefaultPageSettings.PaperSource.SourceName
            Else
                Me.cboPaperSources.Text = _printDef.PaperSource
            End If
        End If
    End Sub

    Private Sub _LoadPaperSizes()
        Me.cboPaperSizes.Items.Clear()
        Dim myPrinter As New PrinterSettings()

        myPrinter.PrinterName = Me.cboPrinters.Text

        For Each Size As Object In myPrinter.PaperSizes
            Me.cboPaperSizes.Items.Add(Size.PaperName)
        Next

        If Me.cboPaperSizes.Items.Count > 0 Then
            ' The first size is selected before the preferred or default paper name is applied
            ' over it.
            Me.cboPaperSizes.SelectedIndex = 0
            If String.IsNullOrWhiteSpace(_printDef.PaperSize) Then
                Me.cboPaperSizes.Text = myPrinter.DefaultPageSettings.PaperSize.PaperName
            Else
                Me.cboPaperSizes.Text = _printDef.PaperSize
            End If
        End If
    End Sub

#End Region 'Private Methods

End Class
End Namespace
