' Maps the response document as a tree of anonymous XML types rooted at `RESPONSE_GROUP` in the
' empty namespace. To reach the package identifier, deserialization walks `RESPONSE`,
' `RESPONSE_DATA`, `PRIA_RESPONSE` and then `PACKAGE`. `STATUS` carries a description and any
' recording errors. Every value stays a string, so parsing falls to callers. An element absent
' from the input leaves its property Nothing, so callers must check each level before reading
' deeper.
Imports System.Xml.Serialization

Namespace BrateNo.Common.PRIA
<System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True),
 System.Xml.Serialization.XmlRootAttribute([Namespace]:="", IsNullable:=False)>
Public Class RESPONSE_GROUP

    Public Property RESPONSE() As RESPONSE_GROUPRESPONSE

    Public Property STATUS As RESPONSE_GROUPSTATUS

    <System.Xml.Serialization.XmlAttributeAttribute()>
    Public Property PRIAVersionIdentifier As String

End Class

<System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)>
Public Class RESPONSE_GROUPRESPONSE

    Public Property RESPONSE_DATA As RESPONSE_GROUPRESPONSERESPONSE_DATA

    ''' <summary>
    ''' Kept as raw text, so no date format is enforced when reading.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>
    Public Property ResponseDateTime As String
End Class

<System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)>
Public Class RESPONSE_GROUPRESPONSERESPONSE_DATA

    Public Property PRIA_RESPONSE() As RESPONSE_GROUPRESPONSERESPONSE_DATAPRIA_RESPONSE

End Class

<System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)>
Public Class RESPONSE_GROUPRESPONSERESPONSE_DATAPRIA_RESPONSE

    Public Property PACKAGE() As RESPONSE_GROUPRESPONSERESPONSE_DATAPRIA_RESPONSEPACKAGE

    <System.Xml.Serialization.XmlAttributeAttribute()>
    Public Property _Type As String

End Class

<System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)>
Public Class RESPONSE_GROUPRESPONSERESPONSE_DATAPRIA_RESPONSEPACKAGE

    <System.Xml.Serialization.XmlAttributeAttribute()>
    Public Property _Identifier As String

End Class

<System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)>
Public Class RESPONSE_GROUPSTATUS

    ''' <summary>
    ''' Errors are read from repeated `RECORDING_ERROR` siblings directly under `STATUS`, not from a
    ''' container element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("RECORDING_ERROR")>
    Public Property RECORDING_ERROR As List(Of RESPONSE_GROUPSTATUSRECORDING_ERROR)

    <System.Xml.Serialization.XmlAttributeAttribute()>
    Public Property _Description As String

End Class

<System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)>
Public Class RESPONSE_GROUPSTATUSRECORDING_ERROR

    <System.Xml.Serialization.XmlAttributeAttribute()>
    Public Property _Description As String

    <System.Xml.Serialization.XmlAttributeAttribute()>
    Public Property _TypeOtherDescription As String

End Class
End Namespace
