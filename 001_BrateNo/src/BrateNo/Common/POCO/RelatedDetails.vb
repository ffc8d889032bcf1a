Namespace BrateNo.Common.POCO
    ''' <summary>
    ''' A document related to the one shown, as the search side bar lists it.
    ''' </summary>
    Public Class RelatedDetails
        Public Property DocID As Integer
        Public Property DocNumber As String
        Public Property Instrument As String
        Public Property Book As String
        Public Property Volcert As String
        Public Property Page As String
        Public Property Comments As String
    End Class
End Namespace
