' Flat data holder for one business registration row in a report, with business, mailing and
' first-owner contact fields side by side. Dissolution and expiration dates are held as strings,
' so any formatting must happen before they are assigned.
Namespace BrateNo.Common.Reports.POCO
    Public Class BusinessRegistrationReportItem
        Public Property BusinessAddress As String

        Public Property BusinessCity As String

        Public Property BusinessName As String

        Public Property BusinessRegistrationID As Integer

        Public Property BusinessState As String

        Public Property BusinessType As String

        Public Property BusinessZip As String

        Public Property DissolutionDate As String

        Public Property DocumentID As Integer

        Public Property DocumentNumber As String

        Public Property ExpirationDate As String

        Public Property Fax As String

        Public Property FirstOwnerAddress As String

        Public Property FirstOwnerCity As String

        Public Property FirstOwnerFullName As String

        Public Property FirstOwnerPhone As String

        Public Property FirstOwnerState As String

        Public Property InstrumentName As String

        Public Property MailAddress As String

        Public Property MailCity As String

        Public Property MailState As String

        Public Property MailZip As String

        ''' <summary>
        ''' No constructor creates this list, so it is Nothing until a caller assigns one.
        ''' </summary>
        Public Property Owners As List(Of BusinessRegistrationRenewalReportOwnerItem)

        Public Property Phone As String
    End Class
End Namespace
