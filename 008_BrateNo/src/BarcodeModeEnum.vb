Namespace BrateNo
''' <summary>
''' How a batch reads its barcodes; each page carries its own.
''' </summary>
Public Enum BarcodeModeEnum
    BarcodePerPage
End Enum
End Namespace
