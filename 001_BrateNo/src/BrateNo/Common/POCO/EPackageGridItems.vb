Namespace BrateNo.Common.POCO
''' <summary>
''' A document of an e-package, in its place in the package.
''' </summary>
Public Class EPackageDocumentItem
    Public Property EPackageDocumentId As Integer
    Public Property EPackageId As Integer
    Public Property DocumentId As Integer
    Public Property DocumentNumber As String
    Public Property DocumentSequence As Integer
    Public Property WasCreatedFromHelperImage As Boolean
End Class

''' <summary>
''' A row of the e-package's document grid.
''' </summary>
Public Class EPackageGridDocument
    Public Property DocumentId As Integer
    Public Property DocumentNumber As String
    Public Property InstrumentName As String
    Public Property RecordDateTime As Date?
    Public Property Pages As Integer?
End Class

''' <summary>
''' A row of the e-package's receipt grid.
''' </summary>
Public Class EPackageGridReceipt
    Public Property ReceiptId As Integer
    Public Property ReceiptNumber As String
    Public Property ReceiptDateTime As Date
    Public Property CustomerName As String
    Public Property ChargeTotal As Decimal
End Class
End Namespace
