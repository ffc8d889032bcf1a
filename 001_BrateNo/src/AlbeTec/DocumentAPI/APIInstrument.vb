Imports System.Xml.Serialization

Namespace AlbeTec.DocumentAPI
''' <summary>
''' Maps to XML named "DocumentType". Name reads and writes the "Description" attribute, so the
''' property name and the XML name differ.
''' </summary>
<XmlType("DocumentType")>
Public Class APIInstrument
    ''' <summary>
    ''' The short string Code for this Instrument
    ''' </summary>
    <XmlAttribute("Code")>
    Public Property Code As String
    ''' <summary>
    ''' The Instrument description
    ''' </summary>
    <XmlAttribute("Description")>
    Public Property Name As String
End Class
End Namespace
