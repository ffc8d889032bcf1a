' Kinds of eRequest. Unknown is 0 and the default, and the labelled kinds are 1 to 4.
Imports System.ComponentModel

Namespace BrateNo.Common.Enums
    ''' <summary>
    ''' Sequence is used to map records; eRecordBook.field_id
    ''' </summary>
    Public Enum ERequestType
        <Description("Unknown")> Unknown = 0
        <Description("Marriage License")> Marriage = 1
        <Description("Birth Certificate")> BirthCertificate = 2
        <Description("Death Certificate")> DeathCertificate = 3
        <Description("Military Discharge")> MilitaryDischarge = 4
''' <summary>
''' Unlabelled members continue at 5 to 9. Inserting one above them shifts those values.
''' </summary>
PublicRequest
AuthD
Security
Closure
RECORDS
    End Enum
End Namespace
