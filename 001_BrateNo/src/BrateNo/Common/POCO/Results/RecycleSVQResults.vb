' Outcome of an SVQ recycle: success flag, error text and created file name.
Namespace BrateNo.Common.POCO.Results

    Public Class RecycleSVQResults
        Public Property WasSuccessful As Boolean
        Public Property ErrorMessage As String
        Public Property CreatedFileName As String

    End Class
End Namespace
