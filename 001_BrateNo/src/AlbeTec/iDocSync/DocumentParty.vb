' Serializes one party as string attributes named after its properties, with DocumentID and
' PartyId held back from the file. Because Sort is a string, ordering by it as text puts "10"
' before "9".
Imports System.Xml.Serialization

Namespace AlbeTec.iDocSync
''' <summary>
''' Represents a party node in the &lt;parties&gt; container
''' </summary>
<XmlType(AnonymousType:=True)>
Public Class DocumentParty

    <XmlIgnore()>
    Public Property DocumentID As Integer

    <XmlAttributeAttribute()>
    Public Property Name As String

    <XmlAttributeAttribute()>
    Public Property Address1 As String

    <XmlAttributeAttribute()>
    Public Property Address2 As String

    <XmlAttributeAttribute()>
    Public Property City As String

    <XmlAttributeAttribute()>
    Public Property State As String

    <XmlAttributeAttribute()>
    Public Property Zip As String

    <XmlAttributeAttribute()>
    Public Property Type As String

    <XmlAttributeAttribute()>
    Public Property Sort As String

    <XmlIgnoreAttribute()>
    Public Property PartyId As Integer

End Class
End Namespace
