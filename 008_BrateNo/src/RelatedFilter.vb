' Plain data holders for related-document lookups and for township/range/section and metes
' filters, with nearly every value held as a string.
Namespace BrateNo
Public Class RelatedFilter

    Public Property DocNumber As String
    Public Property Book As String
    Public Property Page As String
    Public Property VolCert As String
End Class

Public Class RelatedDetails
    ''' <summary>
    ''' DocID is the only numeric member; Book and Page stay text, so leading zeros or letters are
    ''' kept.
    ''' </summary>
    Public Property DocID As Integer
    Public Property DocNumber As String
    Public Property Instrument As String
    Public Property Book As String
    Public Property Page As String
End Class


Public Class TRSFilter
    Public Property Township As String
    Public Property Range As String
    Public Property Section As String
    Public Property Description As String
    Public Property Lot As String
End Class

''' <summary>
''' MetesFilter shares Section, Lot and Description with TRSFilter but uses abstract number and
''' survey name in place of township and range.
''' </summary>
Public Class MetesFilter
    Public Property Section As String
    Public Property AbstractNumber As String
    Public Property SurveyName As String
    Public Property Lot As String
    Public Property Description As String
End Class
End Namespace
