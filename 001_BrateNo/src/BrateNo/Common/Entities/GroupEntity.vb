Namespace BrateNo.Common.Entities

    ''' <summary>
    ''' A group groups users
    ''' </summary>
    Public Class GroupEntity
        ''' <summary>
        ''' Plain data holder with no constructor; Name and Description start as Nothing.
        ''' </summary>
        Property GroupID As Integer
        Property Name As String
        Property Description As String
    End Class
End Namespace
