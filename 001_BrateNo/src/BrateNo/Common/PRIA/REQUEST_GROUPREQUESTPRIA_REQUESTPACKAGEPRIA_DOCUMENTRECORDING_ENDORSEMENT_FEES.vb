' Maps an endorsement's fee block to a total amount attribute and its individual fees.
Imports System.Xml.Serialization

Namespace BrateNo.Common.PRIA
<XmlType(AnonymousType:=True)>
Public Class REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPRIA_DOCUMENTRECORDING_ENDORSEMENT_FEES

    ''' <summary>
    ''' Each array item is written as a repeated `_FEE` element with no wrapper. The array is
    ''' Nothing until assigned.
    ''' </summary>
    <XmlElement("_FEE")>
    Public Property _FEE As REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPRIA_DOCUMENTRECORDING_ENDORSEMENT_FEES_FEE()

    <XmlAttribute()>
    Public Property _TotalAmount As String

End Class
End Namespace
