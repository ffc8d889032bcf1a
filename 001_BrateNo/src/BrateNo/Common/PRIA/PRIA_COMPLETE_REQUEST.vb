' Describes one REFERENCE_STAMP element for XmlSerializer as five string attributes whose XML
' names match the property names, leading underscores included. The long class name follows the
' element path it sits under. Because the type is anonymous, that class name never appears in the
' XML.
Imports System
Imports System.ComponentModel
Imports System.Xml.Serialization


Namespace BrateNo.Common.PRIA
<System.Serializable()> _
<System.ComponentModel.DesignerCategoryAttribute("code")> _
<System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)> _
Partial Public Class REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPRIA_DOCUMENTRECORDABLE_DOCUMENT_ASSOCIATED_DOCUMENTREFERENCE_STAMP

    Private __Document_Sequence_Identifier As String

    Private __PageNumber As String

    Private __Type As String

    Private __X As String

    Private __Y As String

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property _Document_Sequence_Identifier() As String
        Get
            Return Me.__Document_Sequence_Identifier
        End Get
        Set(value As String)
            Me.__Document_Sequence_Identifier = value
        End Set
    End Property

    ''' <summary>
    ''' Kept as text rather than a number, so a value such as "2" passes through unchanged, and
    ''' nothing here checks that it is numeric or in range. _X and _Y are handled the same way.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property _PageNumber() As String
        Get
            Return Me.__PageNumber
        End Get
        Set(value As String)
            Me.__PageNumber = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property _Type() As String
        Get
            Return Me.__Type
        End Get
        Set(value As String)
            Me.__Type = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property _X() As String
        Get
            Return Me.__X
        End Get
        Set(value As String)
            Me.__X = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property _Y() As String
        Get
            Return Me.__Y
        End Get
        Set(value As String)
            Me.__Y = value
        End Set
    End Property
End Class
End Namespace
