' Maps an XML weather forecast document, rooted at <weatherdata>, onto objects that XmlSerializer
' fills in. The root object holds the location, credit, meta and sun blocks plus a list of
' forecast periods, and each period is read from a <time> element. Some fields are parsed into
' Integer or Decimal while others are kept as Object, and the chosen type sets how much parsing
' happens and which input makes Deserialize fail.
Imports System.Xml.Serialization

Namespace BrateNo.Common.OpenWeatherMapAPI.Forecast

    ''' <summary>
    ''' The XmlRoot attribute requires the document element to be &lt;weatherdata&gt; with no
    ''' namespace, and Deserialize throws on any other root. IsNullable:=False means the root is
    ''' never written with xsi:nil.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True),
     System.Xml.Serialization.XmlRootAttribute(Namespace:="", IsNullable:=False)>
    Public Class weatherdata

        Private _location As weatherdataLocation

        ''' <summary>
        ''' Properties typed as Object receive whatever the serializer builds for untyped content,
        ''' often raw XML nodes, so callers must inspect and cast them before use.
        ''' </summary>
        Private _credit As Object

        Private _meta As weatherdataMeta

        Private _sun As weatherdataSun

        Private _forecast As List(Of weatherdataTime)

        Public Property location() As weatherdataLocation
            Get
                Return Me._location
            End Get
            Set
                Me._location = value
            End Set
        End Property

        Public Property credit() As Object
            Get
                Return Me._credit
            End Get
            Set
                Me._credit = value
            End Set
        End Property

        Public Property meta() As weatherdataMeta
            Get
                Return Me._meta
            End Get
            Set
                Me._meta = value
            End Set
        End Property

        Public Property sun() As weatherdataSun
            Get
                Return Me._sun
            End Get
            Set
                Me._sun = value
            End Set
        End Property

        ''' <summary>
        ''' XmlArrayItem makes &lt;forecast&gt; a wrapper element whose &lt;time&gt; children each
        ''' become one weatherdataTime. For example, &lt;forecast&gt;&lt;time .../&gt;&lt;time
        ''' .../&gt;&lt;/forecast&gt; yields a list of Count 2. A document without &lt;forecast&gt;
        ''' leaves the list Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("time", IsNullable:=False)>
        Public Property forecast() As List(Of weatherdataTime)
            Get
                Return Me._forecast
            End Get
            Set
                Me._forecast = value
            End Set
        End Property
    End Class

    <System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)>
    Public Class weatherdataLocation

        Private _name As String

        Private _type As Object

        Private _country As String

        Private _timezone As Object

        ''' <summary>
        ''' The location element contains a second, nested &lt;location&gt; element. That inner
        ''' element carries the geographic attributes.
        ''' </summary>
        Private _location As weatherdataLocationLocation

        Public Property name() As String
            Get
                Return Me._name
            End Get
            Set
                Me._name = value
            End Set
        End Property

        Public Property type() As Object
            Get
                Return Me._type
            End Get
            Set
                Me._type = value
            End Set
        End Property

        Public Property country() As String
            Get
                Return Me._country
            End Get
            Set
                Me._country = value
            End Set
        End Property

        Public Property timezone() As Object
            Get
                Return Me._timezone
            End Get
            Set
                Me._timezone = value
            End Set
        End Property

        Public Property location() As weatherdataLocationLocation
            Get
                Return Me._location
            End Get
            Set
                Me._location = value
            End Set
        End Property
    End Class

    <System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)>
    Public Class weatherdataLocationLocation

        ''' <summary>
        ''' Unlike the String fields, these typed attributes are parsed with invariant XML number
        ''' rules regardless of machine culture. For example, longitude="10.75" becomes 10.75D,
        ''' while "10,75" or text that is not a number makes Deserialize throw. A missing attribute
        ''' leaves 0.
        ''' </summary>
        Private _geobaseid As Integer

        Private _geobase As String

        Private _longitude As Decimal

        Private _latitude As Decimal

        Private _altitude As Integer

        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property geobaseid() As Integer
            Get
                Return Me._geobaseid
            End Get
            Set
                Me._geobaseid = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property geobase() As String
            Get
                Return Me._geobase
            End Get
            Set
                Me._geobase = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property longitude() As Decimal
            Get
                Return Me._longitude
            End Get
            Set
                Me._longitude = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property latitude() As Decimal
            Get
                Return Me._latitude
            End Get
            Set
                Me._latitude = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property altitude() As Integer
            Get
                Return Me._altitude
            End Get
            Set
                Me._altitude = value
            End Set
        End Property
    End Class

    <System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)>
    Public Class weatherdataMeta

        ''' <summary>
        ''' The update times are typed as Object, so no date parsing happens and callers must read
        ''' the raw content themselves.
        ''' </summary>
        Private _lastupdate As Object

        ''' <summary>
        ''' calctime is parsed as a Decimal from element text, using the same invariant number rules
        ''' as the location attributes.
        ''' </summary>
        Private _calctime As Decimal

        Private _nextupdate As Object

        Public Property lastupdate() As Object
            Get
                Return Me._lastupdate
            End Get
            Set
                Me._lastupdate = value
            End Set
        End Property

        Public Property calctime() As Decimal
            Get
                Return Me._calctime
            End Get
            Set
                Me._calctime = value
            End Set
        End Property

        Public Property nextupdate() As Object
            Get
                Return Me._nextupdate
            End Get
            Set
                Me._nextupdate = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' This class reads the same rise and set attribute shape as the sun data for current
    ''' conditions. [set] escapes the VB keyword, and the attribute name stays "set".
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)>
    Public Class weatherdataSun

        Private _set As String

        Private _rise As String

        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property [set]() As String
            Get
                Return Me._set
            End Get
            Set
                Me._set = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property rise() As String
            Get
                Return Me._rise
            End Get
            Set
                Me._rise = value
            End Set
        End Property
    End Class

End Namespace
