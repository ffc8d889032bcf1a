' Extends the grid-to-Excel export arguments with an outcome, an Exception and a RowCount, on one
' object.
Imports BrateNo.Common.Arguments

Namespace BrateNo.Common.POCO.Results
    Public Class GridExportToExcelResults
        Inherits GridExportToExcelArgs
        Public Sub New()
            MyBase.New()
        End Sub

        Public Property Exception As Exception
        Public Property RowCount As Integer
    End Class
End Namespace
