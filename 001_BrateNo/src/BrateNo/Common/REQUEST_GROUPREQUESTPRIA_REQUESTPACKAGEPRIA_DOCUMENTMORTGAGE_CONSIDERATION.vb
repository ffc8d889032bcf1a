' Maps mortgage consideration amounts and an identifier to XML attributes. The amounts stay
' strings, so no number format is checked here.
Imports System.Xml.Serialization

Namespace BrateNo.Common
Public Class REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPRIA_DOCUMENTMORTGAGE_CONSIDERATION

    <XmlAttribute()>
    Public Property HELOCInitialAdvanceAmount As String

    <XmlAttribute()>
    Public Property OriginalLoanAmount As String

    <XmlAttribute()>
    Public Property _ID As String

End Class
End Namespace
