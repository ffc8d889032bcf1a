' These classes give XmlSerializer the shape of one forecast time slot and its readings. A
' weatherdataTime's properties without XML attributes, such as symbol, precipitation and
' temperature, are read as child elements named like the property, and each one becomes a nested
' object. The from and to values are read from attributes on the slot itself. The nested classes
' hold their readings as XML attributes on their own element. Every class is a plain holder with a
' private backing field per property and no logic, so all parsing and range checks come from the
' serializer and the declared .NET types.
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports System.Xml.Serialization
Imports BrateNo.Common.OpenWeatherMapAPI.Forecast

Namespace BrateNo.Common.OpenWeatherMapAPI.Forecast

    ''' <summary>
    ''' One forecast period. AnonymousType:=True marks the type as an anonymous schema type nested
    ''' in its parent element, not a named global type. A child element that is absent in the XML
    ''' leaves its property Nothing, so callers must check before reading, for example,
    ''' temperature.value.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)> _
    Public Class weatherdataTime
        Inherits Object

        Private _symbol As weatherdataTimeSymbol
        Private _precipitation As weatherdataTimePrecipitation
        Private _windDirection As weatherdataTimeWindDirection
        Private _windSpeed As weatherdataTimeWindSpeed
        Private _temperature As weatherdataTimeTemperature
        Private _pressure As weatherdataTimePressure
        Private _humidity As weatherdataTimeHumidity
        Private _clouds As weatherdataTimeClouds
        ''' <summary>
        ''' The period bounds stay as raw strings and are not parsed into dates, so callers get
        ''' exactly the text from the XML and must convert and validate it themselves.
        ''' </summary>
        Private _to As String
        Private _from As String

        ''' <summary>
        ''' With no XmlAttribute here, the serializer maps this property to a child element named
        ''' symbol, and the same holds for the seven properties that follow.
        ''' </summary>
        Public Property symbol() As weatherdataTimeSymbol
            Get
                Return _symbol
            End Get
            Set(value As weatherdataTimeSymbol)
                _symbol = value
            End Set
        End Property

        Public Property precipitation() As weatherdataTimePrecipitation
            Get
                Return _precipitation
            End Get
            Set(value As weatherdataTimePrecipitation)
                _precipitation = value
            End Set
        End Property

        Public Property windDirection() As weatherdataTimeWindDirection
            Get
                Return _windDirection
            End Get
            Set(value As weatherdataTimeWindDirection)
                _windDirection = value
            End Set
        End Property

        Public Property windSpeed() As weatherdataTimeWindSpeed
            Get
                Return _windSpeed
            End Get
            Set(value As weatherdataTimeWindSpeed)
                _windSpeed = value
            End Set
        End Property

        Public Property temperature() As weatherdataTimeTemperature
            Get
                Return _temperature
            End Get
            Set(value As weatherdataTimeTemperature)
                _temperature = value
            End Set
        End Property

        Public Property pressure() As weatherdataTimePressure
            Get
                Return _pressure
            End Get
            Set(value As weatherdataTimePressure)
                _pressure = value
            End Set
        End Property

        Public Property humidity() As weatherdataTimeHumidity
            Get
                Return _humidity
            End Get
            Set(value As weatherdataTimeHumidity)
                _humidity = value
            End Set
        End Property

        Public Property clouds() As weatherdataTimeClouds
            Get
                Return _clouds
            End Get
            Set(value As weatherdataTimeClouds)
                _clouds = value
            End Set
        End Property

        ''' <summary>
        ''' The brackets are needed because To is a Visual Basic keyword. The serializer still uses
        ''' the plain name "to" for the XML attribute.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property [to]() As String
            Get
                Return _to
            End Get
            Set(value As String)
                _to = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property from() As String
            Get
                Return _from
            End Get
            Set(value As String)
                _from = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Atmospheric pressure for the period, read as a numeric value attribute paired with a
    ''' free-text unit attribute.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)> _
    Public Class weatherdataTimePressure
        Inherits Object

        ''' <summary>
        ''' Decimal is parsed by the serializer in invariant XML number format, so a value such as
        ''' "1013.25" reads the same under any culture. If the attribute is absent, the value stays
        ''' 0.
        ''' </summary>
        Private _value As Decimal
        Private _unit As String

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property value() As Decimal
            Get
                Return _value
            End Get
            Set(value As Decimal)
                _value = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property unit() As String
            Get
                Return _unit
            End Get
            Set(value As String)
                _unit = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Wind speed holds both a descriptive name attribute and a numeric mps attribute. They are
    ''' independent, and neither is derived from the other here.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)> _
    Public Class weatherdataTimeWindSpeed
        Inherits Object

        Private _name As String
        Private _mps As Decimal

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property name() As String
            Get
                Return _name
            End Get
            Set(value As String)
                _name = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property mps() As Decimal
            Get
                Return _mps
            End Get
            Set(value As Decimal)
                _mps = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' The temperature element carries max, min and value as separate Decimal attributes. Nothing
    ''' checks that min &lt;= value &lt;= max, and any missing attribute reads as 0, which cannot be
    ''' told apart from a real zero.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)> _
    Public Class weatherdataTimeTemperature
        Inherits Object

        Private _max As Decimal
        Private _min As Decimal
        Private _value As Decimal
        Private _unit As String

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property max() As Decimal
            Get
                Return _max
            End Get
            Set(value As Decimal)
                _max = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property min() As Decimal
            Get
                Return _min
            End Get
            Set(value As Decimal)
                _min = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property value() As Decimal
            Get
                Return _value
            End Get
            Set(value As Decimal)
                _value = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property unit() As String
            Get
                Return _unit
            End Get
            Set(value As String)
                _unit = value
            End Set
        End Property
    End Class

    <System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)> _
    Public Class weatherdataTimeSymbol
        Inherits Object

        Private _name As String
        Private _var As String
        ''' <summary>
        ''' Declared UInt16, so the attribute text must be a whole number from 0 to 65535. A
        ''' negative or fractional number makes deserialization throw.
        ''' </summary>
        Private _number As UInt16

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property name() As String
            Get
                Return _name
            End Get
            Set(value As String)
                _name = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property var() As String
            Get
                Return _var
            End Get
            Set(value As String)
                _var = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property number() As UInt16
            Get
                Return _number
            End Get
            Set(value As UInt16)
                _number = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Precipitation is the one reading whose numeric value may be absent, and the paired
    ''' valueSpecified flag records whether it was present.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)> _
    Public Class weatherdataTimePrecipitation
        Inherits Object

        Private _type As String
        Private _value As Decimal
        Private _valueSpecified As Boolean
        Private _unit As String

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property type() As String
            Get
                Return _type
            End Get
            Set(value As String)
                _type = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property value() As Decimal
            Get
                Return _value
            End Get
            Set(value As Decimal)
                _value = value
            End Set
        End Property

        ''' <summary>
        ''' By XmlSerializer's "&lt;member&gt;Specified" convention, this flag is set True when the
        ''' value attribute is read. When serializing, value is written only if the flag is True,
        ''' which is why the flag is excluded from the XML itself.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property valueSpecified() As Boolean
            Get
                Return _valueSpecified
            End Get
            Set(value As Boolean)
                _valueSpecified = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property unit() As String
            Get
                Return _unit
            End Get
            Set(value As String)
                _unit = value
            End Set
        End Property
    End Class

    <System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)> _
    Public Class weatherdataTimeHumidity
        Inherits Object

        ''' <summary>
        ''' Byte limits humidity to whole numbers 0 to 255. For example, "65" reads fine, but "65.5"
        ''' or "300" makes deserialization throw.
        ''' </summary>
        Private _value As Byte
        Private _unit As String

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property value() As Byte
            Get
                Return _value
            End Get
            Set(value As Byte)
                _value = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property unit() As String
            Get
                Return _unit
            End Get
            Set(value As String)
                _unit = value
            End Set
        End Property
    End Class
End Namespace
