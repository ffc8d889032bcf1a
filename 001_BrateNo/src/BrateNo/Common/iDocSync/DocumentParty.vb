' Holds one party of a document (name, address, type and sort) for XML serialization, where each
' of these values becomes an attribute of the element. City and State also satisfy the party
' address interface. PartyInformation satisfies the party interface but stays out of the XML,
' together with the two ids.
Imports System.Xml.Serialization
Imports BrateNo.Common.Interfaces

Namespace BrateNo.Common.iDocSync
<XmlType(AnonymousType:=True)>
Public Class DocumentParty
    Implements IProtectedParty
    Implements IProtectedPartyAddress

    <XmlIgnoreAttribute>
    Public Property DocumentID As Integer

    <XmlAttribute>
    Public Property PartyName As String

    <XmlAttribute>
    Public Property AddressLine1 As String

    <XmlAttribute>
    Public Property AddressLine2 As String

    <XmlAttribute>
    Public Property City As String Implements IProtectedPartyAddress.City

    <XmlAttribute>
    Public Property State As String Implements IProtectedPartyAddress.State

    <XmlAttribute>
    Public Property ZipCode As String

    ''' <summary>
    ''' Type and Sort are kept as plain text, so nothing here checks their values or ordering.
    ''' </summary>
    <XmlAttribute>
    Public Property Type As String

    <XmlAttribute>
    Public Property Sort As String

    <XmlIgnoreAttribute>
    Public Property PartyId As Integer

    <XmlIgnoreAttribute>
    Public Property PartyInformation As String Implements IProtectedParty.PartyInformation

    ' The single document export names the party fields Name, Address1, Address2 and Zip.
    <XmlIgnoreAttribute>
    Public ReadOnly Property Name As String
        Get
            ' Each alias only returns its backing property, so changing PartyName, AddressLine1,
            ' AddressLine2 or ZipCode changes the export value too.
            Return PartyName
        End Get
    End Property
    <XmlIgnoreAttribute>
    Public ReadOnly Property Address1 As String
        Get
            Return AddressLine1
        End Get
    End Property
    <XmlIgnoreAttribute>
    Public ReadOnly Property Address2 As String
        Get
            Return AddressLine2
        End Get
    End Property
    <XmlIgnoreAttribute>
    Public ReadOnly Property Zip As String
        Get
            Return ZipCode
        End Get
    End Property
End Class
End Namespace
