' Holds page and instrument totals for one book type as a plain record.
Namespace BrateNo.Common.POCO
    Public Class ReceiptBookTypeRollup
        Public Property BookTypeId As Integer
        Public Property TotalPagesForBook As Integer
        Public Property TotalInstrumentsForBook As Integer

    End Class
End Namespace
