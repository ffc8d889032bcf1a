' Maps an XML weather report of current conditions onto objects that XmlSerializer fills in during
' deserialization. The top-level class holds one object per reported part, such as temperature,
' humidity, pressure, wind, clouds, precipitation, weather and last update. Smaller classes turn
' XML attributes into String properties. The serializer decides the shape by a fixed rule: a
' property marked XmlAttribute reads an attribute with the same name, and any other property reads
' a child element with the same name. The classes hold only data, so a reader has no order of
' calls to follow.
Imports System.Xml.Serialization

Namespace BrateNo.Common.OpenWeatherMapAPI.CurrentConditions
    ''' <summary>
    ''' No XmlRoot attribute is set here, so when XmlSerializer is built for this type the root
    ''' element name defaults to the class name "current". Each property that has no attribute
    ''' marker maps to a child element with the same name.
    ''' </summary>
    Public Class current

        Private _city As currentCity

        Private _temperature As currentTemperature

        Private _humidity As currentHumidity

        Private _pressure As currentPressure

        Private _wind As currentWind

        Private _clouds As currentClouds

        ''' <summary>
        ''' Unlike its siblings, visibility takes the text content of its element as a plain String
        ''' rather than a typed object. The text is kept exactly as it appears, and an absent
        ''' element leaves Nothing.
        ''' </summary>
        Private _visibility As String

        Private _precipitation As currentPrecipitation

        Private _weather As currentWeather

        Private _lastupdate As currentLastupdate

        ''' <summary>
        ''' A child element missing from the input leaves its property Nothing. Check a property
        ''' before reading its members, because that case throws a NullReferenceException.
        ''' </summary>
        Public Property city() As currentCity
            Get
                Return Me._city
            End Get
            Set
                Me._city = value
            End Set
        End Property

        Public Property temperature() As currentTemperature
            Get
                Return Me._temperature
            End Get
            Set
                Me._temperature = value
            End Set
        End Property

        Public Property humidity() As currentHumidity
            Get
                Return Me._humidity
            End Get
            Set
                Me._humidity = value
            End Set
        End Property

        Public Property pressure() As currentPressure
            Get
                Return Me._pressure
            End Get
            Set
                Me._pressure = value
            End Set
        End Property

        Public Property wind() As currentWind
            Get
                Return Me._wind
            End Get
            Set
                Me._wind = value
            End Set
        End Property

        Public Property clouds() As currentClouds
            Get
                Return Me._clouds
            End Get
            Set
                Me._clouds = value
            End Set
        End Property

        Public Property visibility() As String
            Get
                Return Me._visibility
            End Get
            Set
                Me._visibility = value
            End Set
        End Property

        Public Property precipitation() As currentPrecipitation
            Get
                Return Me._precipitation
            End Get
            Set
                Me._precipitation = value
            End Set
        End Property

        Public Property weather() As currentWeather
            Get
                Return Me._weather
            End Get
            Set
                Me._weather = value
            End Set
        End Property

        Public Property lastupdate() As currentLastupdate
            Get
                Return Me._lastupdate
            End Get
            Set
                Me._lastupdate = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' AnonymousType:=True keeps these helper classes from being emitted as named schema types.
    ''' Each XmlAttribute property reads the attribute of the same name on the enclosing element,
    ''' for example lat="..." instead of a child &lt;lat&gt; element.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)>
    Public Class currentCityCoord

        ''' <summary>
        ''' Coordinates stay as raw strings, so no numeric parsing and no culture rules apply while
        ''' deserializing. Converting them is left to whoever reads them.
        ''' </summary>
        Private _lat As String

        Private _lon As String

        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property lat() As String
            Get
                Return Me._lat
            End Get
            Set
                Me._lat = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property lon() As String
            Get
                Return Me._lon
            End Get
            Set
                Me._lon = value
            End Set
        End Property
    End Class

    <System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)>
    Public Class currentCitySun

        Private _set As String

        Private _rise As String

        ''' <summary>
        ''' The brackets escape the VB keyword Set. The serialized attribute name is still "set".
        ''' </summary>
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

    ''' <summary>
    ''' The clouds element carries its data only as name and value attributes. Both stay unparsed
    ''' strings.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)>
    Public Class currentClouds

        Private _name As String

        Private _value As String

        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property name() As String
            Get
                Return Me._name
            End Get
            Set
                Me._name = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property value() As String
            Get
                Return Me._value
            End Get
            Set
                Me._value = value
            End Set
        End Property
    End Class

    <System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)>
    Public Class currentHumidity

        ''' <summary>
        ''' The unit is kept apart from the value so callers can read the value in its stated unit.
        ''' Nothing here converts between units.
        ''' </summary>
        Private _unit As String

        Private _value As String

        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property unit() As String
            Get
                Return Me._unit
            End Get
            Set
                Me._unit = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property value() As String
            Get
                Return Me._value
            End Get
            Set
                Me._value = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' The update time is read from the value attribute as text. No date parsing happens here.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)>
    Public Class currentLastupdate

        Private _value As String

        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property value() As String
            Get
                Return Me._value
            End Get
            Set
                Me._value = value
            End Set
        End Property
    End Class

    <System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)>
    Public Class currentPrecipitation

        Private _mode As String

        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property mode() As String
            Get
                Return Me._mode
            End Get
            Set
                Me._mode = value
            End Set
        End Property
    End Class

    <System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)>
    Public Class currentPressure

        Private _unit As String

        Private _value As String

        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property unit() As String
            Get
                Return Me._unit
            End Get
            Set
                Me._unit = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property value() As String
            Get
                Return Me._value
            End Get
            Set
                Me._value = value
            End Set
        End Property
    End Class

    <System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)>
    Public Class currentTemperature

        ''' <summary>
        ''' The current, min and max temperatures are separate attributes of one element, all
        ''' sharing the single unit attribute.
        ''' </summary>
        Private _unit As String

        Private _max As String

        Private _min As String

        Private _value As String

        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property unit() As String
            Get
                Return Me._unit
            End Get
            Set
                Me._unit = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property max() As String
            Get
                Return Me._max
            End Get
            Set
                Me._max = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property min() As String
            Get
                Return Me._min
            End Get
            Set
                Me._min = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property value() As String
            Get
                Return Me._value
            End Get
            Set
                Me._value = value
            End Set
        End Property
    End Class

    <System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)>
    Public Class currentWeather

        Private _value As String

        Private _icon As String

        ''' <summary>
        ''' number is the only non-String field in this file. XmlSerializer parses it with XML
        ''' integer rules: a missing attribute leaves 0, and non-integer text makes Deserialize
        ''' throw an InvalidOperationException.
        ''' </summary>
        Private _number As Integer

        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property value() As String
            Get
                Return Me._value
            End Get
            Set
                Me._value = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property icon() As String
            Get
                Return Me._icon
            End Get
            Set
                Me._icon = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property number() As Integer
            Get
                Return Me._number
            End Get
            Set
                Me._number = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Unlike the other helper classes, none of these properties carries XmlAttribute. Speed, gusts
    ''' and direction are therefore read as child elements of wind, and only the speed object inside
    ''' reads attributes.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)>
    Public Class currentWind

        Private _speed As currentWindSpeed

        Private _gusts As String

        Private _direction As currentWindDirection

        Public Property speed() As currentWindSpeed
            Get
                Return Me._speed
            End Get
            Set
                Me._speed = value
            End Set
        End Property

        ''' <summary>
        ''' gusts takes the text content of a &lt;gusts&gt; child element. An empty element gives an
        ''' empty string, and a missing one gives Nothing.
        ''' </summary>
        Public Property gusts() As String
            Get
                Return Me._gusts
            End Get
            Set
                Me._gusts = value
            End Set
        End Property

        Public Property direction() As currentWindDirection
            Get
                Return Me._direction
            End Get
            Set
                Me._direction = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' The speed element pairs a name attribute with a value attribute. Both stay as strings, so
    ''' callers parse the value themselves.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)>
    Public Class currentWindSpeed

        Private _name As String

        Private _value As String

        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property name() As String
            Get
                Return Me._name
            End Get
            Set
                Me._name = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property value() As String
            Get
                Return Me._value
            End Get
            Set
                Me._value = value
            End Set
        End Property
    End Class
End Namespace
