' Binds the atmosphere element of a weather RSS feed to four string properties, reading them from
' the element's attributes. Only the element is qualified by the feed namespace. Nothing here
' converts or checks the values.
Imports System.Xml.Serialization

Namespace BrateNo.Common
    ''' <summary>
    '''Yahoo Weather atmosphere element
    ''' </summary>
    <XmlType(AnonymousType:=True, Namespace:="http://xml.weather.yahoo.com/ns/rss/1.0"),
    XmlRoot(Namespace:="http://xml.weather.yahoo.com/ns/rss/1.0", IsNullable:=False)>
    Public Class atmosphere
        ''' <summary>
        ''' Strings accept empty or non-numeric attribute text without a parse error, leaving number
        ''' conversion to callers.
        ''' </summary>
        Private _pressure As String

        Private _visibility As String

        Private _rising As String

        Private _humidity As String

        ''' <summary>
        ''' XmlAttribute without a namespace reads an unqualified attribute, so the attribute name
        ''' must match the property name exactly even though the element itself is namespaced.
        ''' </summary>
        <XmlAttribute()> _
        Public Property pressure() As String
            Get
                Return Me._pressure
            End Get
            Set(value As String)
                Me._pressure = value
            End Set
        End Property

        <XmlAttribute()> _
        Public Property visibility() As String
            Get
                Return Me._visibility
            End Get
            Set(value As String)
                Me._visibility = value
            End Set
        End Property

        <XmlAttribute()> _
        Public Property rising() As String
            Get
                Return Me._rising
            End Get
            Set(value As String)
                Me._rising = value
            End Set
        End Property

        <XmlAttribute()> _
        Public Property humidity() As String
            Get
                Return Me._humidity
            End Get
            Set(value As String)
                Me._humidity = value
            End Set
        End Property
    End Class

End Namespace
