' Models an outgoing request as an object tree that XmlSerializer turns into nested XML. The
' REQUEST_GROUP root carries the party blocks and a REQUEST, which leads through PRIA_REQUEST to a
' PACKAGE that holds the documents and one PAYMENT. Child objects become child elements named
' after their properties, and string properties marked as attributes become attributes. No class
' here creates its children, so a caller must build and assign every level before serializing. Any
' reference or string left Nothing is left out of the output.
Imports System
Imports System.Collections.Generic
Imports System.Xml.Serialization

Namespace BrateNo.Common.PRIA
<System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)> _
Partial Public Class REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPAYMENT

    ''' <summary>
    ''' Attributes of the PAYMENT element. The class fills in no defaults, so an unset field
    ''' produces no attribute at all rather than an empty one.
    ''' </summary>
    Private __AccountIdentifier As String

    ''' <summary>
    ''' Held as text, so a value such as "25.00" is written exactly as given, and nothing here
    ''' rounds, formats or validates it as a number.
    ''' </summary>
    Private __Amount As String

    Private __MethodType As String

    Private __ReferenceIdentifier As String

    ''' <summary>
    ''' Each property name, leading underscore included, is the exact attribute name on the wire, so
    ''' renaming a property changes the XML produced and read.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property _AccountIdentifier() As String
        Get
            Return Me.__AccountIdentifier
        End Get
        Set(value As String)
            Me.__AccountIdentifier = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property _Amount() As String
        Get
            Return Me.__Amount
        End Get
        Set(value As String)
            Me.__Amount = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property _MethodType() As String
        Get
            Return Me.__MethodType
        End Get
        Set(value As String)
            Me.__MethodType = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property _ReferenceIdentifier() As String
        Get
            Return Me.__ReferenceIdentifier
        End Get
        Set(value As String)
            Me.__ReferenceIdentifier = value
        End Set
    End Property
End Class
<System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)>
<System.Xml.Serialization.XmlRootAttribute([Namespace]:="", IsNullable:=False)>
Partial Public Class REQUEST_GROUP

    ''' <summary>
    ''' The root element takes the class name, REQUEST_GROUP. With an empty namespace and IsNullable
    ''' False, it is written without a namespace and never as a nil element.
    ''' </summary>
    Private _REQUESTING_PARTY As REQUEST_GROUPREQUESTING_PARTY

    Private _RECEIVING_PARTY As REQUEST_GROUPRECEIVING_PARTY

    Private _SUBMITTING_PARTY As REQUEST_GROUPSUBMITTING_PARTY

    Private _REQUEST As REQUEST_GROUPREQUEST

    Private _PRIAVersionIdentifier As String

    ''' <summary>
    ''' The four child elements come out in declaration order: REQUESTING_PARTY, RECEIVING_PARTY,
    ''' SUBMITTING_PARTY, then REQUEST. Moving a property can change that order in the output.
    ''' </summary>
    Public Property REQUESTING_PARTY() As REQUEST_GROUPREQUESTING_PARTY
        Get
            Return Me._REQUESTING_PARTY
        End Get
        Set(value As REQUEST_GROUPREQUESTING_PARTY)
            Me._REQUESTING_PARTY = value
        End Set
    End Property

    Public Property RECEIVING_PARTY() As REQUEST_GROUPRECEIVING_PARTY
        Get
            Return Me._RECEIVING_PARTY
        End Get
        Set(value As REQUEST_GROUPRECEIVING_PARTY)
            Me._RECEIVING_PARTY = value
        End Set
    End Property

    Public Property SUBMITTING_PARTY() As REQUEST_GROUPSUBMITTING_PARTY
        Get
            Return Me._SUBMITTING_PARTY
        End Get
        Set(value As REQUEST_GROUPSUBMITTING_PARTY)
            Me._SUBMITTING_PARTY = value
        End Set
    End Property

    Public Property REQUEST() As REQUEST_GROUPREQUEST
        Get
            Return Me._REQUEST
        End Get
        Set(value As REQUEST_GROUPREQUEST)
            Me._REQUEST = value
        End Set
    End Property

    ''' <summary>
    ''' Becomes an attribute on the root element. When it is left Nothing, the root is written
    ''' without it.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>
    Public Property PRIAVersionIdentifier() As String
        Get
            Return Me._PRIAVersionIdentifier
        End Get
        Set(value As String)
            Me._PRIAVersionIdentifier = value
        End Set
    End Property
End Class

<System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)> _
Partial Public Class REQUEST_GROUPRECEIVING_PARTY

    ''' <summary>
    ''' This is the class's only member, so RECEIVING_PARTY serializes as an empty element that
    ''' carries just the _Identifier attribute.
    ''' </summary>
    Private __Identifier As String

    <System.Xml.Serialization.XmlAttributeAttribute()>
    Public Property _Identifier() As String
        Get
            Return Me.__Identifier
        End Get
        Set(value As String)
            Me.__Identifier = value
        End Set
    End Property
End Class

<System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)> _
Partial Public Class REQUEST_GROUPREQUEST

    ''' <summary>
    ''' Links REQUEST to the PRIA_REQUEST and PACKAGE chain. Each level must be assigned before the
    ''' package's documents can be reached or added.
    ''' </summary>
    Private _PRIA_REQUEST As REQUEST_GROUPREQUESTPRIA_REQUEST

    Private _InternalAccountIdentifier As String

    ''' <summary>
    ''' Stored as a string, so whatever date-time text the caller sets is sent as is, with no format
    ''' applied or checked.
    ''' </summary>
    Private _RequestDateTime As String

    Public Property PRIA_REQUEST() As REQUEST_GROUPREQUESTPRIA_REQUEST
        Get
            Return Me._PRIA_REQUEST
        End Get
        Set(value As REQUEST_GROUPREQUESTPRIA_REQUEST)
            Me._PRIA_REQUEST = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>
    Public Property InternalAccountIdentifier() As String
        Get
            Return Me._InternalAccountIdentifier
        End Get
        Set(value As String)
            Me._InternalAccountIdentifier = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>
    Public Property RequestDateTime() As String
        Get
            Return Me._RequestDateTime
        End Get
        Set(value As String)
            Me._RequestDateTime = value
        End Set
    End Property
End Class

<System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)> _
Partial Public Class REQUEST_GROUPREQUESTING_PARTY

    ''' <summary>
    ''' CONTACT_DETAIL is this class's only child element. The seven address strings below are
    ''' attributes on the REQUESTING_PARTY element itself.
    ''' </summary>
    Private _CONTACT_DETAIL As REQUEST_GROUPREQUESTING_PARTYCONTACT_DETAIL

    Private __City As String

    Private __Country As String

    Private __Name As String

    Private __PostalCode As String

    Private __State As String

    Private __StreetAddress As String

    ''' <summary>
    ''' A separate attribute from _StreetAddress. Leaving it Nothing omits it instead of writing an
    ''' empty value.
    ''' </summary>
    Private __StreetAddress2 As String

    Public Property CONTACT_DETAIL() As REQUEST_GROUPREQUESTING_PARTYCONTACT_DETAIL
        Get
            Return Me._CONTACT_DETAIL
        End Get
        Set(value As REQUEST_GROUPREQUESTING_PARTYCONTACT_DETAIL)
            Me._CONTACT_DETAIL = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property _City() As String
        Get
            Return Me.__City
        End Get
        Set(value As String)
            Me.__City = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property _Country() As String
        Get
            Return Me.__Country
        End Get
        Set(value As String)
            Me.__Country = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property _Name() As String
        Get
            Return Me.__Name
        End Get
        Set(value As String)
            Me.__Name = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property _PostalCode() As String
        Get
            Return Me.__PostalCode
        End Get
        Set(value As String)
            Me.__PostalCode = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property _State() As String
        Get
            Return Me.__State
        End Get
        Set(value As String)
            Me.__State = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property _StreetAddress() As String
        Get
            Return Me.__StreetAddress
        End Get
        Set(value As String)
            Me.__StreetAddress = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property _StreetAddress2() As String
        Get
            Return Me.__StreetAddress2
        End Get
        Set(value As String)
            Me.__StreetAddress2 = value
        End Set
    End Property
End Class

<System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)> _
Partial Public Class REQUEST_GROUPREQUESTING_PARTYCONTACT_DETAIL

    ''' <summary>
    ''' Nesting runs from REQUESTING_PARTY to CONTACT_DETAIL to CONTACT_POINT, with at most one of
    ''' each, because neither property is a collection.
    ''' </summary>
    Private _CONTACT_POINT As REQUEST_GROUPREQUESTING_PARTYCONTACT_DETAILCONTACT_POINT

    Private __Name As String

    Public Property CONTACT_POINT() As REQUEST_GROUPREQUESTING_PARTYCONTACT_DETAILCONTACT_POINT
        Get
            Return Me._CONTACT_POINT
        End Get
        Set(value As REQUEST_GROUPREQUESTING_PARTYCONTACT_DETAILCONTACT_POINT)
            Me._CONTACT_POINT = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>
    Public Property _Name() As String
        Get
            Return Me.__Name
        End Get
        Set(value As String)
            Me.__Name = value
        End Set
    End Property
End Class

<System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)> _
Partial Public Class REQUEST_GROUPREQUESTING_PARTYCONTACT_DETAILCONTACT_POINT

    ''' <summary>
    ''' The four strings are attributes of a single CONTACT_POINT element. Nothing in this class
    ''' ties _TypeOtherDescription to the value of _Type.
    ''' </summary>
    Private __RoleType As String

    Private __Type As String

    Private __TypeOtherDescription As String

    Private __Value As String

    <System.Xml.Serialization.XmlAttributeAttribute()>
    Public Property _RoleType() As String
        Get
            Return Me.__RoleType
        End Get
        Set(value As String)
            Me.__RoleType = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>
    Public Property _Type() As String
        Get
            Return Me.__Type
        End Get
        Set(value As String)
            Me.__Type = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>
    Public Property _TypeOtherDescription() As String
        Get
            Return Me.__TypeOtherDescription
        End Get
        Set(value As String)
            Me.__TypeOtherDescription = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>
    Public Property _Value() As String
        Get
            Return Me.__Value
        End Get
        Set(value As String)
            Me.__Value = value
        End Set
    End Property
End Class

<System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)> _
Partial Public Class REQUEST_GROUPREQUESTPRIA_REQUEST

    ''' <summary>
    ''' PRIA_REQUEST wraps at most one PACKAGE element and has no attributes of its own.
    ''' </summary>
    Private _PACKAGE As REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGE

    Public Property PACKAGE() As REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGE
        Get
            Return Me._PACKAGE
        End Get
        Set(value As REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGE)
            Me._PACKAGE = value
        End Set
    End Property
End Class

<System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)> _
Partial Public Class REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGE

    ''' <summary>
    ''' The list starts as Nothing. A caller must assign a new List before adding documents, or the
    ''' Add call throws a NullReferenceException.
    ''' </summary>
    Private _PRIA_DOCUMENT As List(Of REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPRIA_DOCUMENT)

    Private _PAYMENT As REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPAYMENT

    Private __Comment As String

    Private __Identifier As String

    Private __PrevPackageID As String

    ''' <summary>
    ''' Naming the item element drops the wrapper, so each list entry becomes a sibling
    ''' PRIA_DOCUMENT element under PACKAGE, in list order. A Nothing or empty list writes no
    ''' PRIA_DOCUMENT at all.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("PRIA_DOCUMENT")> _
    Public Property PRIA_DOCUMENT() As List(Of REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPRIA_DOCUMENT)
        Get
            Return Me._PRIA_DOCUMENT
        End Get
        Set(value As List(Of REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPRIA_DOCUMENT))
            Me._PRIA_DOCUMENT = value
        End Set
    End Property

    ''' <summary>
    ''' Allows at most one PAYMENT element per package, because this is a single reference rather
    ''' than a list.
    ''' </summary>
    Public Property PAYMENT() As REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPAYMENT
        Get
            Return Me._PAYMENT
        End Get
        Set(value As REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPAYMENT)
            Me._PAYMENT = value
        End Set
    End Property

    ''' <summary>
    ''' _Comment, _Identifier and _PrevPackageID are written on the PACKAGE start tag, ahead of the
    ''' PRIA_DOCUMENT and PAYMENT children, whatever order the properties are declared in.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>
    Public Property _Comment() As String
        Get
            Return Me.__Comment
        End Get
        Set(value As String)
            Me.__Comment = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>
    Public Property _Identifier() As String
        Get
            Return Me.__Identifier
        End Get
        Set(value As String)
            Me.__Identifier = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>
    Public Property _PrevPackageID() As String
        Get
            Return Me.__PrevPackageID
        End Get
        Set(value As String)
            Me.__PrevPackageID = value
        End Set
    End Property
End Class

End Namespace
