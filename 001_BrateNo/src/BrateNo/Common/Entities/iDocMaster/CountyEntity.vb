' Holds one county's settings as plain auto-implemented properties with no logic of their own:
' where its database and images live, search and print options, status dates, fees and document
' alert settings. Values only move in and out through property get and set.
Namespace BrateNo.Common.Entities.iDocMaster
Public Class CountyEntity
    Public Property Id As Integer
    Public Property Name As String
    Public Property State As String
    Public Property Key As String
    Public Property DatabaseServer As String
    Public Property DatabaseName As String
    Public Property ImagePath As String
    Public Property AllowBasicSearch As Boolean
    Public Property SearchNotice As String
    Public Property Terms As String
    Public Property DataAvailability As String
    Public Property LastUpdated As Date?
    Public Property ValidatedThrough As Date?
    Public Property IndexedThrough As Date?
    ''' <summary>
    ''' Active is a nullable Boolean, so it has three states: True, False, or Nothing when no value
    ''' has been set.
    ''' </summary>
    Public Property Active As Boolean?
    Public Property DisplayDates As String
    Public Property MoreInfoUrl As String
    Public Property PaymentReportedThrough As Date?
    Public Property WatermarkText As String
    Public Property ExactLegalSearch As Boolean
    ''' <summary>
    ''' Decimal keeps the fee exact in base ten, so it avoids the rounding that Double would add.
    ''' </summary>
    Public Property MonthlyHostingFee As Decimal
    Public Property AchTotalFees As Boolean
    Public Property GisUrl As String
    Public Property RestrictPrintResults As Boolean
    Public Property LicensedForDocumentAlerts As Boolean
    ''' <summary>
    ''' These alert and sync times are nullable Dates and may hold Nothing instead of a date.
    ''' </summary>
    Public Property LastDocAlert As Date?
    Public Property LastiDocSync As Date?
    Public Property LastHistoricalSync As Date?
    Public Property DocAlertExclusions As String
    Public Property OnlySendDocumentAlertsOnValidatedDocuments As Boolean
End Class
End Namespace
