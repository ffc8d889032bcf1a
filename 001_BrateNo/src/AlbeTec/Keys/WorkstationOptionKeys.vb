Namespace AlbeTec.Keys
''' <summary>
''' Key values used in Workstation Options (Settings related to a specific workstation)
''' </summary>
Public Module WorkstationOptionKeys
    ''' <summary>
    ''' Kept per workstation, so the same user can have different zoom levels or printers on
    ''' different machines. Zoom is split by area: _bv, _hi, and the unsuffixed default_zoom for
    ''' Documents.
    ''' </summary>
    Public Const BookVaultDefaultZoom As String = "default_zoom_bv" 'custom default % zoom based on workstation for BookVault (used in initial zoom mode)
    Public Const DocumentsDefaultZoom As String = "default_zoom" 'custom default % zoom based on workstation for Documents (used in initial zoom mode)
    Public Const DocumentLabelPriner As String = "doc_label_printer" ' document label printer
    Public Const FormsPrinter As String = "doc_forms_printer" 'Saves the default form printer down per user(WS specific)
    Public Const HistoricalIndexDefaultZoom As String = "default_zoom_hi" 'custom default % zoom based on workstation for Historical Index (used in initial zoom mode)
    Public Const ReceiptPrinter As String = "receipt_printer" 'receipt (thermal) printer
    Public Const PublicPrintingPrinter As String = "PublicPrintingPrinter" 'printer for Publicprinting
    Public Const PrintReceiptOnNew As String = "print_receipt_onnew" 'workstation specific setting for printing the receipt when new adjustment is clicked
End Module
End Namespace
