' Flat record of text values for one export row: an identifier, recording date, grantor and
' grantee name parts with full-name forms, a birth date, county and comments.
Namespace BrateNo.Common.POCO
Public Class DADSExportItem
    Public Property CountyMilitaryDischargeID As String
    ''' <summary>
    ''' Dates are kept as strings, so any parsing or formatting happens outside this class.
    ''' </summary>
    Public Property DateRecorded As String
    Public Property GranteeFirstName As String
    Public Property GranteeMiddleName As String
    Public Property GranteeLastName As String
    Public Property GranteeSuffix As String
    Public Property GrantorFirstName As String
    Public Property GrantorMiddleName As String
    Public Property GrantorLastName As String
    Public Property GrantorSuffix As String
    Public Property VetBirthDate As String
    Public Property CountyName As String
    Public Property Comments As String
    ''' <summary>
    ''' Stored separately from the name parts; nothing here builds it from them.
    ''' </summary>
    Public Property GrantorFullName As String
    Public Property GranteeFullName As String
End Class
End Namespace
