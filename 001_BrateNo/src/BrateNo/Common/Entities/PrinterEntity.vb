' Data holder for one printer's settings keyed by PrinterId, with every setting stored as a
' free-form String.
Namespace BrateNo.Common.Entities
    Public Class PrinterEntity
        Public Property PrinterId As Integer
        Public Property Printer As String
        Public Property PrintGroup As String
        Public Property Bin As String
        Public Property Orientation As String
        Public Property PaperSize As String
    End Class
End Namespace
