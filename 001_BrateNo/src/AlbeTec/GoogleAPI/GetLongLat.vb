' Describes one result of a geocoding XML response as plain XmlSerializer-bound data classes: its
' type, formatted address, place id, repeated address components and a geometry block. During
' deserialization the result holds the geometry, and the geometry holds a point location, a
' viewport and a bounds box. Each box has a southwest and a northeast corner, and each corner or
' point has decimal lat and lng values. The classes share no state and need no call order, because
' each property only stores what the serializer sets. An element missing from the XML leaves its
' property at Nothing, or at 0 for decimals.
Imports System.Xml.Serialization

Namespace BrateNo.Common.GoogleAPI
    ''' <summary>
    ''' AnonymousType tells the serializer this class has no named schema type of its own, so it
    ''' binds purely by the element and property names below.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)>
    Public Class GeocodeResponseResult
        Private _type As String

        Private _formatted_address As String

        Private _address_component() As GeocodeResponseResultAddress_component

        Private _geometry As GeocodeResponseResultGeometry

        Private _place_id As String

        ''' <summary>
        ''' Holds a single string, unlike the type array on address components, so a result's type
        ''' is kept as one value.
        ''' </summary>
        Public Property type() As String
            Get
                Return Me._type
            End Get
            Set
                Me._type = Value
            End Set
        End Property

        Public Property formatted_address() As String
            Get
                Return Me._formatted_address
            End Get
            Set
                Me._formatted_address = Value
            End Set
        End Property

        ''' <summary>
        ''' There is no wrapper element, so each repeated address_component child becomes one array
        ''' entry in document order. With none present the array stays Nothing rather than empty, so
        ''' callers must check it before looping.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("address_component")>
        Public Property address_component() As GeocodeResponseResultAddress_component()
            Get
                Return Me._address_component
            End Get
            Set
                Me._address_component = Value
            End Set
        End Property

        Public Property geometry() As GeocodeResponseResultGeometry
            Get
                Return Me._geometry
            End Get
            Set
                Me._geometry = Value
            End Set
        End Property

        Public Property place_id() As String
            Get
                Return Me._place_id
            End Get
            Set
                Me._place_id = Value
            End Set
        End Property
    End Class

    <System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)>
    Public Class GeocodeResponseResultAddress_component

        Private _long_name As String

        Private _short_name As String

        Private _type() As String

        Public Property long_name() As String
            Get
                Return Me._long_name
            End Get
            Set
                Me._long_name = Value
            End Set
        End Property

        Public Property short_name() As String
            Get
                Return Me._short_name
            End Get
            Set
                Me._short_name = Value
            End Set
        End Property

        ''' <summary>
        ''' Repeated type children of one component are collected into this array in order, and it
        ''' stays Nothing when the component has none.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("type")>
        Public Property type() As String()
            Get
                Return Me._type
            End Get
            Set
                Me._type = Value
            End Set
        End Property
    End Class

    <System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)>
    Public Class GeocodeResponseResultGeometry

        ''' <summary>
        ''' A geometry without a location element leaves this unset, so it must be checked for
        ''' Nothing before reading lat or lng.
        ''' </summary>
        Private _location As GeocodeResponseResultGeometryLocation

        Private _location_type As String

        Private _viewport As GeocodeResponseResultGeometryViewport

        ''' <summary>
        ''' Shaped like the viewport but kept separate, this stays Nothing when the XML has no
        ''' bounds element, so callers cannot rely on it the way they rely on location.
        ''' </summary>
        Private _bounds As GeocodeResponseResultGeometryBounds

        Public Property location() As GeocodeResponseResultGeometryLocation
            Get
                Return Me._location
            End Get
            Set
                Me._location = Value
            End Set
        End Property

        Public Property location_type() As String
            Get
                Return Me._location_type
            End Get
            Set
                Me._location_type = Value
            End Set
        End Property

        Public Property viewport() As GeocodeResponseResultGeometryViewport
            Get
                Return Me._viewport
            End Get
            Set
                Me._viewport = Value
            End Set
        End Property

        Public Property bounds() As GeocodeResponseResultGeometryBounds
            Get
                Return Me._bounds
            End Get
            Set
                Me._bounds = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Bounds and viewport each use their own corner classes, so a corner object from one cannot be
    ''' assigned to the other even though the fields match.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)>
    Public Class GeocodeResponseResultGeometryBounds

        Private _southwest As GeocodeResponseResultGeometryBoundsSouthwest

        Private _northeast As GeocodeResponseResultGeometryBoundsNortheast

        Public Property southwest() As GeocodeResponseResultGeometryBoundsSouthwest
            Get
                Return Me._southwest
            End Get
            Set
                Me._southwest = Value
            End Set
        End Property

        Public Property northeast() As GeocodeResponseResultGeometryBoundsNortheast
            Get
                Return Me._northeast
            End Get
            Set
                Me._northeast = Value
            End Set
        End Property
    End Class

    <System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)>
    Public Class GeocodeResponseResultGeometryBoundsNortheast

        ''' <summary>
        ''' Decimal keeps coordinate text digit for digit, so 12.3456789 stays exactly that value
        ''' where Double could round it, and the serializer throws if the text is not a valid
        ''' decimal.
        ''' </summary>
        Private _lat As Decimal

        Private _lng As Decimal

        Public Property lat() As Decimal
            Get
                Return Me._lat
            End Get
            Set
                Me._lat = Value
            End Set
        End Property

        Public Property lng() As Decimal
            Get
                Return Me._lng
            End Get
            Set
                Me._lng = Value
            End Set
        End Property
    End Class

    <System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)>
    Public Class GeocodeResponseResultGeometryBoundsSouthwest

        Private _lat As Decimal

        Private _lng As Decimal

        Public Property lat() As Decimal
            Get
                Return Me._lat
            End Get
            Set
                Me._lat = Value
            End Set
        End Property

        Public Property lng() As Decimal
            Get
                Return Me._lng
            End Get
            Set
                Me._lng = Value
            End Set
        End Property
    End Class

    <System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)>
    Public Class GeocodeResponseResultGeometryLocation

        ''' <summary>
        ''' A missing lat or lng element leaves 0 here, which is also a valid coordinate, so an
        ''' absent value and a real zero read the same.
        ''' </summary>
        Private _lat As Decimal

        Private _lng As Decimal

        Public Property lat() As Decimal
            Get
                Return Me._lat
            End Get
            Set
                Me._lat = Value
            End Set
        End Property

        Public Property lng() As Decimal
            Get
                Return Me._lng
            End Get
            Set
                Me._lng = Value
            End Set
        End Property
    End Class

    <System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)>
    Public Class GeocodeResponseResultGeometryViewport

        ''' <summary>
        ''' Nothing in these classes checks that the southwest corner actually lies below and left
        ''' of the northeast one; the values are stored as read.
        ''' </summary>
        Private _southwest As GeocodeResponseResultGeometryViewportSouthwest

        Private _northeast As GeocodeResponseResultGeometryViewportNortheast

        Public Property southwest() As GeocodeResponseResultGeometryViewportSouthwest
            Get
                Return Me._southwest
            End Get
            Set
                Me._southwest = Value
            End Set
        End Property

        Public Property northeast() As GeocodeResponseResultGeometryViewportNortheast
            Get
                Return Me._northeast
            End Get
            Set
                Me._northeast = Value
            End Set
        End Property
    End Class

    <System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)>
    Public Class GeocodeResponseResultGeometryViewportNortheast

        Private _lat As Decimal

        Private _lng As Decimal

        Public Property lat() As Decimal
            Get
                Return Me._lat
            End Get
            Set
                Me._lat = Value
            End Set
        End Property

        Public Property lng() As Decimal
            Get
                Return Me._lng
            End Get
            Set
                Me._lng = Value
            End Set
        End Property
    End Class

    <System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)>
    Public Class GeocodeResponseResultGeometryViewportSouthwest

        Private _lat As Decimal

        Private _lng As Decimal

        Public Property lat() As Decimal
            Get
                Return Me._lat
            End Get
            Set
                Me._lat = Value
            End Set
        End Property

        Public Property lng() As Decimal
            Get
                Return Me._lng
            End Get
            Set
                Me._lng = Value
            End Set
        End Property
    End Class

End Namespace
