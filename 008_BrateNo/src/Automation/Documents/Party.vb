' Name-and-sort holder whose two-argument constructor fills Name and Sort through their backing
' fields, leaving ID at 0.
Namespace BrateNo.Automation.Documents
Public Class Party
    Public Property ID As Integer
    Public Property Name As String
    Public Property Sort As Integer

    Public Sub New()

    End Sub

    Public Sub New(name As String, sort As Integer)
        _Name = name
        _Sort = sort
    End Sub
End Class
End Namespace
