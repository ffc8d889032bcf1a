' Maps a settings XML fragment onto objects for XmlSerializer: one Connections element holding
' repeated Connection children. Each child carries its name, server, database and default flag as
' XML attributes rather than child elements. The root has no namespace. Code that reads settings
' goes Connections.Connection to reach each entry.
Imports System.Xml.Serialization

Namespace BrateNo.Common.POCO.BratenoSettings
''' <summary>
''' AnonymousType keeps the type out of any schema as a named type, and IsNullable False means
''' Nothing is not written as an xsi:nil root.
''' </summary>
<XmlTypeAttribute(AnonymousType:=True), XmlRootAttribute([Namespace]:="", IsNullable:=False)> _
Public Class Connections
    Private _Connection As List(Of ConnectionsConnection)

    ''' <summary>
    ''' Connection elements sit directly under the root with no wrapping list element; _Connection
    ''' starts as Nothing because nothing here creates it.
    ''' </summary>
    <XmlElementAttribute("Connection")> _
    Public Property Connection() As List(Of ConnectionsConnection)
        Get
            Return Me._Connection
        End Get
        Set
            Me._Connection = Value
        End Set
    End Property
End Class

''' <summary>
''' Each instance is one Connection element; all four values are read from and written to
''' attributes.
''' </summary>
<XmlTypeAttribute(AnonymousType:=True)> _
Public Class ConnectionsConnection
    Inherits Object

    Private _Name As String
    Private _Server As String
    Private _Database As String
    Private _Default As String


    <XmlAttributeAttribute()> _
    Public Overloads Property Name() As String
        Get
            Return Me._Name
        End Get
        Set
            Me._Name = Value
        End Set
    End Property

    <XmlAttributeAttribute()> _
    Public Overloads Property Server() As String
        Get
            Return Me._Server
        End Get
        Set
            Me._Server = Value
        End Set
    End Property

    <XmlAttributeAttribute()> _
    Public Overloads Property Database() As String
        Get
            Return Me._Database
        End Get
        Set
            Me._Database = Value
        End Set
    End Property

    ''' <summary>
    ''' Default is a string as stored in the XML, so callers compare its text rather than reading a
    ''' Boolean.
    ''' </summary>
    <XmlAttributeAttribute()> _
    Public Overloads Property [Default]() As String
        Get
            Return Me._Default
        End Get
        Set
            Me._Default = Value
        End Set
    End Property
End Class
End Namespace
