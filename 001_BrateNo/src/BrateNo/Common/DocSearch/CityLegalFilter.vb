' Legal-description filter by city and subdivision, with block and a lot-to-lot range.
Namespace BrateNo.Common.DocSearch
Public Class CityLegalFilter
    Public Property CityID As Integer?
    Public Property SubdivisionID As Integer?
    ''' <summary>
    ''' Defaults to an empty string rather than Nothing.
    ''' </summary>
    Public Property SubdivisonText As String = ""
    Public Property Block As String
    Public Property Lot As String
    Public Property LotTo As String
End Class
End Namespace
