' Defines the data shapes for syncing documents and historical index listings. Sync and export
' runs report their counters and error lists through result objects. Listing and image records
' serialize to XML as attributes under the listings and images roots. In-memory index and image
' models keep storage-only fields out of the XML, and small response objects pair a document with
' its legals or report images removed.
Imports BrateNo.Common.POCO.PriteVik
Imports Newtonsoft.Json
Imports BrateNo.Common.Models
Imports System.Xml.Serialization
Imports System.ComponentModel.DataAnnotations
Imports BrateNo.Common.POCO

Namespace BrateNo.Common.iDocSync
    <Serializable>
    Public Class iDocSyncResults
        ''' <summary>
        ''' Both error lists start empty, so a run can append messages without a null check.
        ''' </summary>
        Public Property DocumentErrors As List(Of String) = New List(Of String)
        Public Property ListingErrors As List(Of String) = New List(Of String)
        Public Property DocumentsProcessed As Integer
        Public Property DocumentsSynced As Integer
        Public Property ListingsProcessed As Integer
        Public Property ListingsSynced As Integer
        Public Property LastDocumentSyncTime As DateTime?
        Public Property LastHistoricalIndexSyncTime As DateTime?
    End Class

    <Serializable>
    Public Class iDocHistoricalIndexExportResults
        ''' <summary>
        ''' Starts empty, so export errors can be added directly.
        ''' </summary>
        Public Property Errors As List(Of String) = New List(Of String)
        Public Property ExportedDocumentCount As Integer
        Public Property ExportedImageCount As Integer
    End Class

    <Serializable>
    <XmlRoot("images")>
    Public Class HistoricalIndexImages
        ''' <summary>
        ''' With no wrapper element, each list item is written as its own image element directly
        ''' under the images root.
        ''' </summary>
        <XmlElement("image")>
        Public Property Images As List(Of HistoricalIndexImageRecord)
    End Class

    <Serializable>
    Public Class HistoricalIndexImageRecord
        ''' <summary>
        ''' All four values are strings, so each is written verbatim as a text attribute on the
        ''' image element.
        ''' </summary>
        <XmlAttribute("id")>
        Public Property HistoricalIndexListingId As String
        <XmlAttribute("relative_path")>
        Public Property RelativePath As String
        <XmlAttribute("filename")>
        Public Property FileName As String
        <XmlAttribute("pagenumber")>
        Public Property PageNumber As String
    End Class

    <Serializable>
    <XmlRoot("listings")>
    Public Class HistoricalIndexListings
        <XmlElement("listing")>
        Public Property Listings As List(Of HistoricalIndexExportListing)
    End Class

    <Serializable>
    Public Class HistoricalIndexExportListing
        <XmlAttribute("id")>
        Public Property HistoricalIndexListingId As String
        <XmlAttribute("name")>
        Public Property Name As String
        <XmlAttribute("parentid")>
        Public Property ParentId As Integer
        ''' <summary>
        ''' XmlSerializer's Specified pattern: the parentid attribute is written only when ParentId
        ''' is above zero, so ParentId 0 omits it and ParentId 7 writes parentid="7".
        ''' </summary>
        Public ReadOnly Property ParentIdSpecified As Boolean
            Get
                Return Me.ParentId > 0
            End Get
        End Property
        ''' <summary>
        ''' A string, so whatever text is set is written as-is, unlike the Boolean Restricted on
        ''' HistoricalIndex.
        ''' </summary>
        <XmlAttribute("restricted")>
        Public Property IsRestricted As String
    End Class

    Public Class HistoricalIndex
        Public Property MelriBexListingId As Integer
        Public Property Name As String
        Public Property ParentId As Integer?
        Public Property Restricted As Boolean
        Public Property Removed As Boolean
        Public Property LastModDate As DateTime?
        ''' <summary>
        ''' Each image becomes a sibling Image element inside the index element, not a child of a
        ''' list wrapper.
        ''' </summary>
        <XmlElement("Image")>
        Public Property Images As List(Of HistoricalIndexImage)
    End Class

    ''' <summary>
    ''' Marked anonymous, so no named schema type is emitted; only Filename and Page appear in XML,
    ''' as attributes.
    ''' </summary>
    <XmlType(AnonymousType:=True)>
    Public Class HistoricalIndexImage
        <XmlAttribute>
        Public Property Filename As String
        <XmlAttribute>
        Public Property Page As String
        ''' <summary>
        ''' The XmlIgnore fields are neither written nor read by XmlSerializer, so after
        ''' deserialization they keep their default values.
        ''' </summary>
        <XmlIgnore>
        Public Property HistoricalIndexListingId As Integer
        <XmlIgnore>
        Public Property RelativePath As String
        <XmlIgnore>
        Public Property LastModified As DateTime?
        <XmlIgnore>
        Public Property HistoricalIndexImageId As Integer
    End Class

    Public Class UpdateIDMParentObjectResponse
        Public Property ErrorMessage As String
        Public Property ImagesRemoved As Integer
        ''' <summary>
        ''' Starts empty so removed images can be added directly.
        ''' </summary>
        Public Property ImagesRemovedList As List(Of iDocSyncImageInfo) = New List(Of iDocSyncImageInfo)
        Public Property RelatedDocumentParentNotFound As Boolean
    End Class

    Public Class DocumentWithLegalsResult
        Public Property Document As Document
        ''' <summary>
        ''' Not initialized, so it stays Nothing until assigned; check it before iterating.
        ''' </summary>
        Public Property Legals As List(Of DocumentLegal)
    End Class
End Namespace
