' Carries one record of an integer Id plus text Name, Value and Type, filled in after
' construction.
Imports System.ComponentModel.DataAnnotations

Namespace BrateNo.Common.POCO.Results
    Public Class ExtendedResult
        Public Sub New()

        End Sub
        Public Property Id As Integer
        Public Property Name As String
        Public Property Value As String
        Public Property Type As String
    End Class
End Namespace
