Imports System.Data.SqlClient
Imports System.Net.Http
Imports System.Runtime.Serialization.Formatters.Soap
Imports System.Web
Imports System.Xml.Serialization
Imports Newtonsoft.Json
Imports Renci.SshNet
Imports Newtonsoft.Json.Serialization

Namespace BrateNo.Common.iDocSync
''' <summary>
''' A property left as Nothing is omitted from the element.
''' </summary>
Public Class GovernmentLot
    <XmlAttribute("township")>
    Public Property Township As String
    <XmlAttribute("range")>
    Public Property Range As String
    <XmlAttribute("section")>
    Public Property Section As String
    <XmlAttribute("lot")>
    Public Property Lot As String
    <XmlAttribute("legalcompare")>
    Public Property LegalCompare As String
End Class
''' <summary>
''' XmlElement on the list drops the wrapper, so each lot is a governmentlot element directly under
''' governmentlots.
''' </summary>
<XmlRoot("governmentlots")>
Public Class GovernmentLots
    <XmlElement("governmentlot")>
    Public Property Lots As List(Of GovernmentLot)
End Class
End Namespace
