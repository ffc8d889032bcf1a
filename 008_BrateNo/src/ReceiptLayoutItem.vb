' Serializable description of one positioned text item on a receipt layout: size, location, text,
' horizontal alignment and font. XML serialization skips the Font itself and carries it instead
' through FontInfo, written as the "Font" element, whose setter rebuilds the Font. Value and ID
' are runtime-only and left out of binary serialization, and ID is also left out of XML.
Imports System.Drawing.Printing

Namespace BrateNo
<Serializable> _
Public Class ReceiptLayoutItem
    Private mSize As Size
    Private mLocation As Point
    Private mFont As Font
    Private mText As String
    Private mHAlign As HorizontalAlignment
    Private mFontInfo As ReceiptFont

    <NonSerialized()> _
    Private mValue As String
    <NonSerialized()> _
    Private mID As String

    <Xml.Serialization.XmlIgnore()> _
    Public Property Font() As Font
        Get
            Return Me.mFont
        End Get
        Set(ByVal value As Font)
            Me.mFont = value
        End Set
    End Property
    <System.ComponentModel.Browsable(False), Xml.Serialization.XmlElement("Font")> _
    Public Property FontInfo() As ReceiptFont
        Get
            ' Builds a fresh ReceiptFont from the current Font on every read, so changes to the
            ' returned object do not reach the item; reading it with no Font set fails in the
            ' ReceiptFont constructor.
            Return New ReceiptFont(Me.mFont)
        End Get
        Set(ByVal value As ReceiptFont)
            mFontInfo = value
            mFont = mFontInfo.ToFont
        End Set
    End Property
    Public Property Size() As Size
        Get
            Return Me.mSize
        End Get
        Set(ByVal value As Size)
            Me.mSize = value
        End Set
    End Property

    Public Property Location() As Point
        Get
            Return Me.mLocation
        End Get
        Set(ByVal value As Point)
            Me.mLocation = value
        End Set
    End Property

    Public Property Text() As String
        Get
            Return Me.mText
        End Get
        Set(ByVal value As String)
            Me.mText = value
        End Set
    End Property

    Public Property HAlignment() As HorizontalAlignment
        Get
            Return Me.mHAlign
        End Get
        Set(ByVal value As HorizontalAlignment)
            Me.mHAlign = value
        End Set
    End Property

    Friend Property Value() As String
        Get
            Return mValue
        End Get
        Set(value As String)
            mValue = value
        End Set
    End Property

    <Xml.Serialization.XmlIgnore(), System.ComponentModel.ReadOnly(True),
        System.ComponentModel.ParenthesizePropertyName(True)>
    Public Property ID() As String
        Get
            Return mID
        End Get
        Set(value As String)
            mID = value
        End Set
    End Property
End Class
End Namespace
