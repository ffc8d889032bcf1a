Imports System.Xml.Serialization

Namespace AlbeTec.iDocSync
''' <remarks>To avoid conflict with objects loaded from the server, these objects are ONLY to be used when building an export file of documents to be sent to the server</remarks>
<XmlType(AnonymousType:=True)>
<XmlRoot("instruments")>
Public Class iDocExportInstruments

    ''' <summary>
    ''' XmlSerializer needs this public parameterless constructor.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' There is no wrapper element, so each item is an instrument child of the root. A Nothing list
    ''' writes none.
    ''' </summary>
    <XmlElement("instrument")>
    Public Property Instruments As List(Of Instrument)

End Class

End Namespace
