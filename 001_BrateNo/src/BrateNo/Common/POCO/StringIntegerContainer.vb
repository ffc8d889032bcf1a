' Pairs a description string with an integer value; the parameterless constructor leaves them
' Nothing and zero.
Namespace BrateNo.Common.POCO
Public Class StringIntegerContainer

    Public Sub New(description As String, value As Integer)

        Me.StringValue = description
        Me.IntegerValue = value

    End Sub

    Public Sub New()

    End Sub

    Public Property StringValue As String
    Public Property IntegerValue As Integer

End Class
End Namespace
