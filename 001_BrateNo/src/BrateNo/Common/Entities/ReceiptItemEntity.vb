' Describes one receipt line: nullable links to receipt, document, instrument and department, plus
' charge total and ordering.
Namespace BrateNo.Common.Entities
Public Class ReceiptItemEntity

    Public Property ReceiptItemId As Integer
    Public Property ReceiptId As Integer?
    Public Property DocumentId As Integer?
    Public Property InstrumentId As Integer?
    Public Property Description As String
    Public Property ChargeTotal As Decimal?
    Public Property SortOrder As Integer?
    Public Property DepartmentId As Integer?
    ''' <summary>
    ''' These are not nullable, so they default to False.
    ''' </summary>
    Public Property OverrideCharges As Boolean
    Public Property NoCharges As Boolean

End Class
End Namespace
