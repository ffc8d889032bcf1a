' Adds an exception and a row count to the inherited export-to-Excel arguments.
Imports AlbeTec.Arguments

Namespace AlbeTec.POCO.Results
    Public Class GridExportToExcelResults
        Inherits GridExportToExcelArgs

        Public Property Exception As Exception
        Public Property RowCount As Integer
    End Class
End Namespace
