Namespace BrateNo.Common.Reports.POCO
    ''' <summary>
    ''' One row of the business registration report's data: the registration, its document and its
    ''' first owner.
    ''' </summary>
    Public Class spGetBusinessRegistrationReportDataResult
        Public Property BusinessRegistrationID As Integer
        Public Property DocID As Integer?
        Public Property DocumentNumber As String
        Public Property InstrumentName As String
        Public Property BusinessName As String
        Public Property BusinessType As String
        Public Property BusinessAddress As String
        Public Property BusinessCity As String
        Public Property BusinessState As String
        Public Property BusinessZip As String
        Public Property MailAddress As String
        Public Property MailCity As String
        Public Property MailState As String
        Public Property MailZip As String
        Public Property Phone As String
        Public Property Fax As String
        Public Property DissolutionDate As Date?
        Public Property ExpirationDate As Date?
        Public Property FirstOwnerFirstName As String
        Public Property FirstOwnerLastName As String
        Public Property FirstOwnerAddress As String
        Public Property FirstOwnerCity As String
        Public Property FirstOwnerState As String
        Public Property FirstOwnerPhone As String
    End Class
End Namespace
