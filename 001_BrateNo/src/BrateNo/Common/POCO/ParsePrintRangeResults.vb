' Bundles a display string with the list of page numbers to print.
Namespace BrateNo.Common.POCO
    Public Class ParsePrintRangeResults
        Public Property DisplayString As String
        Public Property PagesToPrint As List(Of Integer)
    End Class
End Namespace
