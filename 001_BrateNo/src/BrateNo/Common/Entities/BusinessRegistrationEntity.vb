' Carries a business registration record: business and mailing address fields, contact numbers and
' optional dates, with no validation or logic of its own.
Namespace BrateNo.Common.Entities
Public Class BusinessRegistrationEntity
    Public Property BusinessRegistrationID As Integer
    Public Property DocumentID As Integer?
    Public Property BusinessType As String
    Public Property BusinessName As String
    Public Property BusinessAddress As String
    Public Property BusinessCity As String
    Public Property BusinessState As String
    Public Property BusinessZip As String
    Public Property Phone As String
    Public Property Fax As String
    Public Property MailAddress As String
    Public Property MailCity As String
    Public Property MailState As String
    Public Property MailZip As String
    Public Property ExpirationDate As Date?
    Public Property DissolutionDate As Date?

    ''' <summary>
    ''' Sets all twelve string properties to empty strings so they start out non-Nothing; the
    ''' integer ID stays zero and the nullable ID and dates stay Nothing.
    ''' </summary>
    Public Sub New()
        BusinessType = String.Empty
        BusinessName = String.Empty
        BusinessAddress = String.Empty
        BusinessCity = String.Empty
        BusinessState = String.Empty
        BusinessZip = String.Empty
        Phone = String.Empty
        Fax = String.Empty
        MailAddress = String.Empty
        MailCity = String.Empty
        MailState = String.Empty
        MailZip = String.Empty
    End Sub
End Class
End Namespace
