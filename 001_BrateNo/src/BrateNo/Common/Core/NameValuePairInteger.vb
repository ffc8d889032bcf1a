Namespace BrateNo.Common.Core
    ''' <summary>
    ''' A chosen item of a report filter: the text shown (Name) and the record's id (Value).
    ''' </summary>
    Public Class NameValuePairInteger
        Public Property Name As String
        Public Property Value As Integer
    End Class
End Namespace
