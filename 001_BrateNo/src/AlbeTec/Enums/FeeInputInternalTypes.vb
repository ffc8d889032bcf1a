' Names the internal fee input fields, pairing each short internal member name with a readable
' Description label. Values run explicitly from 0 to 14, so a stored number keeps its meaning if
' members are reordered, and create_svq (13) is labelled simply SVQ.
Imports System.ComponentModel

Namespace AlbeTec.Enums

    Public Enum FeeInputInternalTypes
        <Description("Assessor Number")> a_num = 0
        <Description("Book")> book = 1
        <Description("Consideration")> cn = 2
        <Description("Document Date")> docdate = 3
        <Description("File Number")> fileno = 4
        <Description("Grantee")> grantee = 5
        <Description("Grantor")> grantor = 6
        <Description("Mortgage Amount")> mtgamount = 7
        <Description("Page")> page = 8
        <Description("Pages")> pages = 9
        <Description("Record Date")> recdate = 10
        <Description("Record Time")> rectime = 11
        <Description("Torrens Certificate")> torrens_cert = 12
        <Description("SVQ")> create_svq = 13
        <Description("Received Date")> rcv_date = 14
    End Enum
End Namespace
