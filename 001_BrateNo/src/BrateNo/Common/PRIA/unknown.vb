' These classes give XmlSerializer the shape of a legal description element that holds repeated
' parcel identification children, each carrying two string attributes.
Imports Newtonsoft.Json
Imports System.ComponentModel.DataAnnotations.Schema
Imports System.ComponentModel.DataAnnotations
Imports System.Web
Namespace BrateNo.Common.PRIA

    <System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)> _
    Public Class REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPRIA_MELRIBEXPERTY_LEGAL_DESCRIPTION
        Inherits Object

        Private _PARCEL_IDENTIFICATION As List(Of REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPRIA_MELRIBEXPERTY_LEGAL_DESCRIPTIONPARCEL_IDENTIFICATION)

        ''' <summary>
        ''' Because XmlElementAttribute is placed on a List, each PARCEL_IDENTIFICATION child is
        ''' read as an item directly under the legal description, with no wrapping collection
        ''' element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("PARCEL_IDENTIFICATION")> _
        Public Property PARCEL_IDENTIFICATION() As List(Of REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPRIA_MELRIBEXPERTY_LEGAL_DESCRIPTIONPARCEL_IDENTIFICATION)
            Get
                Return Me._PARCEL_IDENTIFICATION
            End Get
            Set(value As List(Of REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPRIA_MELRIBEXPERTY_LEGAL_DESCRIPTIONPARCEL_IDENTIFICATION))
                Me._PARCEL_IDENTIFICATION = value
            End Set
        End Property
    End Class


    <System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)> _
    Public Class REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPRIA_MELRIBEXPERTY_LEGAL_DESCRIPTIONPARCEL_IDENTIFICATION
        Inherits Object

        ''' <summary>
        ''' The backing fields use a double underscore so they do not clash with the
        ''' single-underscore property names.
        ''' </summary>
        Private __ID As String

        Private __Identifier As String

        ''' <summary>
        ''' No attribute name is given, so the XML attribute is named exactly after the property,
        ''' including its leading underscore.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property _ID() As String
            Get
                Return Me.__ID
            End Get
            Set(value As String)
                Me.__ID = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property _Identifier() As String
            Get
                Return Me.__Identifier
            End Get
            Set(value As String)
                Me.__Identifier = value
            End Set
        End Property
    End Class

End Namespace
