' Fee input fields numbered implicitly from a_num at 0. The first fifteen pair short member names
' with readable labels.
Imports System.ComponentModel

Namespace BrateNo.Common.Enums
    Public Enum FeeInputInternalTypes
        ''' <summary>
        ''' a_num is 0, the value an unset variable holds.
        ''' </summary>
        <Description("Assessor Number")> a_num
        <Description("Book")> book
        <Description("Consideration")> cn
        <Description("Document Date")> docdate
        <Description("File Number")> fileno
        <Description("Grantee")> grantee
        <Description("Grantor")> grantor
        <Description("Mortgage Amount")> mtgamount
        <Description("Page")> page
        <Description("Pages")> pages
        <Description("Record Date")> recdate
        <Description("Record Time")> rectime
        <Description("Torrens Certificate")> torrens_cert
        <Description("SVQ")> create_svq
        <Description("Received Date")> rcv_date
''' <summary>
''' The last seven have no Description and take 15 to 21, following rcv_date at 14.
''' </summary>
DocumentDate
ReceivedDate
AssessmentNumber
FileNumber
GrantorSigner
GranteeReceiver
TCertificate
    End Enum
End Namespace
