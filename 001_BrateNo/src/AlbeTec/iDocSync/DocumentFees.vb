Imports System.Xml.Serialization

Namespace AlbeTec.iDocSync
''' <summary>
''' Represents the &lt;fees/&gt; container element in the output file
''' </summary>
<XmlType(AnonymousType:=True)>
Public Class DocumentFees
    ''' <summary>
    ''' Total is written exactly as the text given, so the amount format is set by whoever fills it.
    ''' </summary>
    <XmlAttributeAttribute()>
    Public Property Total As String

    <XmlIgnore()>
    Public Property DocumentId As Integer
End Class

End Namespace
