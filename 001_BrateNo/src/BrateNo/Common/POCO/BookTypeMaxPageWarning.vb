Namespace BrateNo.Common.POCO
    ''' <summary>
    ''' A book type whose current book the e-recorded documents would fill past its page limit:
    ''' the pages it would reach, its limit, and whether the book rolls over by itself.
    ''' </summary>
    Public Class BookTypeMaxPageWarning
        Public Property BookTypeName As String
        Public Property Pages As Integer?
        Public Property MaxPages As Integer?
        Public Property AutoRoll As Boolean
    End Class
End Namespace
