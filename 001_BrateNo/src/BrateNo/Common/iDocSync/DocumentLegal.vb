' Holds one legal-description row of a document for XmlSerializer, which writes some fields as
' attributes and others as elements. Other code reaches it through the protected legal, city and
' subdivision interfaces. The database keys, sort order and city id stay out of the XML. The
' read-only aliases pass the same values to the single document export under different names.
Imports System.Xml.Serialization
Imports BrateNo.Common.Interfaces

Namespace BrateNo.Common.iDocSync
<XmlType(AnonymousType:=True)>
Public Class DocumentLegal
    Implements IProtectedLegal
    Implements IProtectedCity
    Implements IProtectedSubdivision
    <XmlIgnoreAttribute>
    Public Property DocumentID As Integer

    <XmlIgnoreAttribute>
    Public Property SortOrder As Integer

    ''' <summary>
    ''' With no access modifier, VB makes this property Public like the others. It is written as a
    ''' CityName attribute but implements no interface member.
    ''' </summary>
    <XmlAttribute>
    Property CityName As String

    <XmlAttribute>
    Property SubdivisionName As String

    <XmlAttribute>
    Public Property Lot As String Implements IProtectedLegal.Lot

    <XmlAttribute>
    Public Property Block As String Implements IProtectedLegal.Block

    ''' <summary>
    ''' Township, Range, Section, Notes and the three custom fields carry no attribute, so
    ''' XmlSerializer writes them as child elements rather than attributes.
    ''' </summary>
    Public Property Township As String

    Public Property Range As String

    Public Property Section As String

    <XmlAttribute>
    Public Property Legal As String

    Public Property Notes As String

    Public Property Custom1 As String

    Public Property Custom2 As String

    Public Property Custom3 As String

    <XmlAttribute>
    Public Property AbstractNumber As String Implements IProtectedLegal.AbstractNumber

    <XmlAttribute>
    Public Property SurveyName As String Implements IProtectedLegal.SurveyName

    <XmlAttribute>
    Public Property LegalCompare As String

    <XmlAttribute>
    Public Property Page As String

    <XmlIgnoreAttribute>
    Public Property LegalId As Integer

    <XmlIgnoreAttribute>
    Public Property CityId As Integer? Implements IProtectedCity.CityId

    ''' <summary>
    ''' Unlike CityId, this nullable id has no ignore attribute, so it goes into the XML as an
    ''' element.
    ''' </summary>
    Public Property SubdivisionId As Integer? Implements IProtectedSubdivision.SubdivisionId

    ' The single document export names the city, subdivision, legal and legal compare fields
    ' City, Subdivision, Description and LegalMatrix.
    <XmlIgnoreAttribute>
    Public ReadOnly Property City As String
        Get
            Return CityName
        End Get
    End Property
    <XmlIgnoreAttribute>
    Public ReadOnly Property Subdivision As String
        Get
            Return SubdivisionName
        End Get
    End Property
    <XmlIgnoreAttribute>
    Public ReadOnly Property Description As String
        Get
            Return Legal
        End Get
    End Property
    <XmlIgnoreAttribute>
    Public ReadOnly Property LegalMatrix As String
        Get
            Return LegalCompare
        End Get
    End Property
End Class
End Namespace
