' Maps an instruments root holding repeated instrument elements, each with name and group
' attributes, with no wrapper element around the list.
Imports System.Xml.Serialization

Namespace BrateNo.Common.iDocSync
<XmlType(AnonymousType:=True)>
<XmlRoot("instruments")>
Public Class iDocExportInstruments

    <XmlElement("instrument")>
    Public Property Instruments As List(Of Instrument)

End Class

<XmlType(AnonymousType:=True)>
Public Class Instrument

    <XmlAttribute("name")>
    Public Property Name As String

    <XmlAttribute("group")>
    Public Property Group As String

End Class

End Namespace
