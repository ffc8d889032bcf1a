' Models government lot records as XML, where each lot is a governmentlot element whose fields are
' written as attributes, and all lots are collected under a governmentlots root.
Imports System.Data.SqlClient
Imports System.Net.Http
Imports System.Runtime.Serialization.Formatters.Soap
Imports System.Web
Imports System.Xml.Serialization
Imports Newtonsoft.Json
Imports Renci.SshNet
Imports Newtonsoft.Json.Serialization

Namespace BrateNo.Common.iDocSync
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

    ''' <summary>
    ''' XmlSerializer requires this public parameterless constructor to create instances when it
    ''' reads XML.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' A lot of a township, range and section; the township and range carry their directions.
    ''' </summary>
    Public Sub New(township As String, townshipDirection As String, range As String, rangeDirection As String,
                   section As String, lot As String, legalCompare As String)
        ' The direction is appended with no separator, so township "12" with direction "N" becomes
        ' "12N". Range is built the same way.
        Me.Township = township & townshipDirection
        Me.Range = range & rangeDirection
        Me.Section = section
        Me.Lot = lot
        Me.LegalCompare = legalCompare
    End Sub
End Class
<XmlRoot("governmentlots")>
Public Class GovernmentLots
    ''' <summary>
    ''' XmlElement on the list writes each lot directly under the root, with no wrapping list
    ''' element.
    ''' </summary>
    <XmlElement("governmentlot")>
    Public Property Lots As List(Of GovernmentLot)
End Class
End Namespace
