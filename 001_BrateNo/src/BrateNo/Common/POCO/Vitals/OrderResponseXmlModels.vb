' Describes an order response for XmlSerializer: a root OrderResponse element with VitalsOrderId
' and StatusId attributes, a Requests wrapper of Request elements and a Fees wrapper of Fee
' elements. Each Request carries its own id and status as attributes, Notes and RecorderDocumentId
' as child elements, and a RejectionReasons wrapper of RejectionReason strings; each Fee is just
' two attributes. Serializing or deserializing OrderResponse walks all three classes, so renaming
' a property changes its XML name unless an element or attribute name is set explicitly.
Imports System
Imports System.Collections.Generic
Imports System.Xml.Serialization

Namespace BrateNo.Common.POCO.Vitals

    ''' <summary>
    ''' Both members map to attributes, so a Fee element with description and value attributes fills
    ''' these two strings directly, with no numeric conversion of value.
    ''' </summary>
    <System.SerializableAttribute(),
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)>
    Public Class OrderResponseFee

        Private _description As String

        Private _value As String

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property description() As String
            Get
                Return Me._description
            End Get
            Set(value As String)
                Me._description = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property value() As String
            Get
                Return Me._value
            End Get
            Set(value As String)
                Me._value = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Notes and RecorderDocumentId have no XML attribute, so they become child elements named
    ''' after the properties, while the request id and status sit as attributes on the Request
    ''' element.
    ''' </summary>
    <System.SerializableAttribute(),
     XmlTypeAttribute(AnonymousType:=True)>
    Public Class OrderResponseRequestResponse

        Private _Notes As String

        Private _RecorderDocumentId As String

        ''' <summary>
        ''' IsNullable True on the item means a Nothing entry is written as a RejectionReason
        ''' element marked xsi:nil instead of being left out.
        ''' </summary>
        Private _RejectionReasons As System.Collections.Generic.List(Of String)

        Private _VitalsOrderRequestId As String

        Private _StatusId As String

        '''<remarks/>
        Public Property Notes() As String
            Get
                Return Me._Notes
            End Get
            Set(value As String)
                Me._Notes = value
            End Set
        End Property

        '''<remarks/>
        Public Property RecorderDocumentId() As String
            Get
                Return Me._RecorderDocumentId
            End Get
            Set(value As String)
                Me._RecorderDocumentId = value
            End Set
        End Property

        '''<remarks/>
        <XmlArrayItemAttribute("RejectionReason", IsNullable:=True)>
        Public Property RejectionReasons() As System.Collections.Generic.List(Of String)
            Get
                Return Me._RejectionReasons
            End Get
            Set(value As System.Collections.Generic.List(Of String))
                Me._RejectionReasons = value
            End Set
        End Property

        '''<remarks/>
        <XmlAttributeAttribute()>
        Public Property VitalsOrderRequestId() As String
            Get
                Return Me._VitalsOrderRequestId
            End Get
            Set(value As String)
                Me._VitalsOrderRequestId = value
            End Set
        End Property

        '''<remarks/>
        <XmlAttributeAttribute()>
        Public Property StatusId() As String
            Get
                Return Me._StatusId
            End Get
            Set(value As String)
                Me._StatusId = value
            End Set
        End Property


    End Class

    ''' <summary>
    ''' The empty Namespace on XmlRoot keeps the root element outside any XML namespace, and the
    ''' root element name falls back to the class name OrderResponse.
    ''' </summary>
    <System.SerializableAttribute(),
     XmlTypeAttribute(AnonymousType:=True),
     XmlRootAttribute([Namespace]:="", IsNullable:=False)>
    Public Class OrderResponse

        ''' <summary>
        ''' List fields start as Nothing and stay Nothing after deserialization when the XML lacks
        ''' the Requests or Fees wrapper, so callers should check before iterating.
        ''' </summary>
        Private _Requests As List(Of OrderResponseRequestResponse)

        Private _VitalsOrderId As String

        Private _StatusId As String

        Private _Fees As List(Of OrderResponseFee)

        '''<remarks/>
        <XmlArrayItemAttribute("Request", IsNullable:=False)>
        Public Property Requests() As List(Of OrderResponseRequestResponse)
            Get
                Return Me._Requests
            End Get
            Set(value As List(Of OrderResponseRequestResponse))
                Me._Requests = value
            End Set
        End Property

        '''<remarks/>
        <XmlAttributeAttribute()>
        Public Property VitalsOrderId() As String
            Get
                Return Me._VitalsOrderId
            End Get
            Set(value As String)
                Me._VitalsOrderId = value
            End Set
        End Property

        '''<remarks/>
        <XmlAttributeAttribute()>
        Public Property StatusId() As String
            Get
                Return Me._StatusId
            End Get
            Set(value As String)
                Me._StatusId = value
            End Set
        End Property

        '''<remarks/>
        <XmlArrayItemAttribute("Fee", IsNullable:=False)>
        Public Property Fees() As List(Of OrderResponseFee)
            Get
                Return Me._Fees
            End Get
            Set(value As List(Of OrderResponseFee))
                Me._Fees = value
            End Set
        End Property

    End Class

End Namespace
