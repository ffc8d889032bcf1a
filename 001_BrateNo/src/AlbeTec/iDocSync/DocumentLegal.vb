' Serializes one legal description as sixteen string attributes, each named exactly as its
' property, so renaming a property renames the output attribute. DocumentID, SortOrder and LegalId
' are XmlIgnore'd and never reach the file.
Imports System.Xml.Serialization

Namespace AlbeTec.iDocSync
''' <summary>
''' Represents the &lt;legal/&gt; element embedded in the &lt;legals/&gt; container in the output file
''' </summary>
<XmlType(AnonymousType:=True)>
Public Class DocumentLegal

    <XmlIgnore()>
    Public Property DocumentID As Integer
    ''' <summary>
    ''' SortOrder is not written, so only the order of the list at serialization survives in the
    ''' file.
    ''' </summary>
    <XmlIgnore()>
    Public Property SortOrder As Integer

#Region "Attributes"
    <XmlAttributeAttribute()>
    Public Property City As String

    <XmlAttributeAttribute()>
    Public Property Subdivision As String

    <XmlAttributeAttribute()>
    Public Property Lot As String

    <XmlAttributeAttribute()>
    Public Property Block As String

    <XmlAttributeAttribute()>
    Public Property Township As String

    <XmlAttributeAttribute()>
    Public Property Range As String

    <XmlAttributeAttribute()>
    Public Property Section As String

    <XmlAttributeAttribute()>
    Public Property Description As String

    <XmlAttributeAttribute()>
    Public Property Notes As String

    <XmlAttributeAttribute()>
    Public Property Custom1 As String

    <XmlAttributeAttribute()>
    Public Property Custom2 As String

    <XmlAttributeAttribute()>
    Public Property Custom3 As String

    <XmlAttributeAttribute()>
    Public Property AbstractNumber As String

    <XmlAttributeAttribute()>
    Public Property SurveyName As String

    <XmlAttributeAttribute()>
    Public Property LegalMatrix As String

    <XmlAttributeAttribute()>
    Public Property Page As String

#End Region
    ''' <summary>
    ''' XmlIgnoreAttribute is the full name of XmlIgnore, and both behave alike.
    ''' </summary>
    <XmlIgnoreAttribute()>
    Public Property LegalId As Integer

End Class

End Namespace
