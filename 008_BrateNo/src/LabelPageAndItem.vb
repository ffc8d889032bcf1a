Imports BrateNoScanner
Imports System.Text.RegularExpressions

Namespace BrateNo
''' <summary>
''' This represents the layout of a single label page
''' </summary>
''' <remarks></remarks>
<Serializable()> _
Public Class LabelPage
    ''' <summary>
    ''' The setter swaps in another table instead of copying into this one, so references taken
    ''' earlier keep pointing at the old table.
    ''' </summary>
    Private mItems As New Hashtable
    Public Property Items() As Hashtable
        Get
            Return mItems
        End Get
        Set(ByVal value As Hashtable)
            mItems = value
        End Set
    End Property
End Class
''' <summary>
''' This represents a a text object on the side page of a label type document
''' </summary>
''' <remarks></remarks>
<Serializable()> _
Public Class LabelItem

    ''' <summary>
    ''' This represents the type of data contained in our text object
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum LabelItemType
        ''' <summary>
        ''' Values are numbered by position. Inserting one in the middle shifts the stored number of
        ''' every later value in binary-serialized data.
        ''' </summary>
        Text
        Barcode
        Box
        Image
        Hidden
    End Enum
    ''' <summary>
    ''' The name of this object
    ''' Not really used.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.CategoryAttribute("Default"), System.ComponentModel.DescriptionAttribute("Not really used.")> _
    Public Property Name() As String
        Get
            Return mName
        End Get
        Set(ByVal value As String)
            mName = value
        End Set
    End Property
    Private mName As String
    ''' <summary>
    ''' The text of this label item
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.CategoryAttribute("Data")> <System.ComponentModel.DescriptionAttribute("The text to display in a text field.")> _
    Public Property Text() As String
        Get
            Return mText
        End Get
        Set(ByVal value As String)
            mText = value
        End Set
    End Property
    Private mText As String
    ''' <summary>
    ''' What type of data is this item pointing to?
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.CategoryAttribute("Data")> <System.ComponentModel.DescriptionAttribute("The type of item.")> _
    Public Property ItemType() As LabelItemType
        Get
            Return mType
        End Get
        Set(ByVal value As LabelItemType)
            mType = value
        End Set
    End Property
    Private mType As LabelItemType
    ''' <summary>
    ''' Where is this item?
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.CategoryAttribute("Layout"), System.ComponentModel.DescriptionAttribute("")>  _
    Public Property Top() As Double
        Get
            Return mTop
        End Get
        Set(ByVal value As Double)
            mTop = value
        End Set
    End Property
    ''' <summary>
    ''' The backing field is Single although the property is Double. A value set here is narrowed
    ''' and reads back with Single precision, about 7 significant digits. Left, Width and Height
    ''' behave the same way.
    ''' </summary>
    Private mTop As Single
    ''' <summary>
    ''' Where is this item?
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.CategoryAttribute("Layout"), System.ComponentModel.DescriptionAttribute("")> _
    Public Property Left() As Double
        Get
            Return mLeft
        End Get
        Set(ByVal value As Double)
            mLeft = value
        End Set
    End Property
    Private mLeft As Single
    ''' <summary>
    ''' How wide is this item?
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.CategoryAttribute("Layout"), System.ComponentModel.DescriptionAttribute("")> _
    Public Property Width() As Double
        Get
            Return mWidth
        End Get
        Set(ByVal value As Double)
            mWidth = value
        End Set
    End Property
    Private mWidth As Single
    ''' <summary>
    ''' How tall is this item?
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.CategoryAttribute("Layout"), System.ComponentModel.DescriptionAttribute("")> _
    Public Property Height() As Double
        Get
            Return mHeight
        End Get
        Set(ByVal value As Double)
            mHeight = value
        End Set
    End Property
    Private mHeight As Single 'How tall is it?
    ''' <summary>
    ''' The name of the font to use
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.CategoryAttribute("Appearance"), System.ComponentModel.DescriptionAttribute("")> _
    Public Property FontFace() As String
        Get
            Return mFontFace
        End Get
        Set(ByVal value As String)
            mFontFace = value
        End Set
    End Property
    Private mFontFace As String
    ''' <summary>
    ''' What size text should we use?
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.CategoryAttribute("Appearance"), System.ComponentModel.DescriptionAttribute("")> _
    Public Property FontSize() As Single
        Get
            Return mFontSize
        End Get
        Set(ByVal value As Single)
            mFontSize = value
        End Set
    End Property
    Private mFontSize As Single
    ''' <summary>
    ''' Should we use bold text?
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.CategoryAttribute("Appearance"), System.ComponentModel.DescriptionAttribute("")> _
    Public Property FontBold() As Boolean
        Get
            Return mFontBold
        End Get
        Set(ByVal value As Boolean)
            mFontBold = value
        End Set
    End Property
    Private mFontBold As Boolean
    ''' <summary>
    ''' Should we use italic text?
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.CategoryAttribute("Appearance"), System.ComponentModel.DescriptionAttribute("")> _
    Public Property FontItalic() As Boolean
        Get
            Return mFontItalic
        End Get
        Set(ByVal value As Boolean)
            mFontItalic = value
        End Set
    End Property
    Private mFontItalic As Boolean
    ''' <summary>
    ''' What color should our text be?
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.CategoryAttribute("Appearance"), System.Xml.Serialization.XmlIgnore(), System.ComponentModel.DescriptionAttribute("The foreground color of this item.")> _
    Public Property FontColor() As Color
        Get
            Return mFontColor
        End Get
        Set(ByVal value As Color)
            mFontColor = value
        End Set
    End Property
    Private mFontColor As Color
    ''' <summary>
    ''' FontColor is excluded from XML above. This Integer is written under the element name
    ''' FontColor instead and carries the full ARGB value, so alpha survives a round trip. Opaque
    ''' red is stored as -65536, because alpha 255 sets the sign bit.
    ''' </summary>
    <System.Xml.Serialization.XmlElement("FontColor"), System.ComponentModel.Browsable(False)> _
    Public Property ForeColorString() As Integer
        Get
            Return mFontColor.ToArgb
        End Get
        Set(ByVal value As Integer)
            mFontColor = Color.FromArgb(value)
        End Set
    End Property
    ''' <summary>
    ''' Field value
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Value() As String
        Get
            Return mValue
        End Get
        Set(ByVal value As String)
            mValue = value
        End Set
    End Property
    Private mValue As String
    ''' <summary>
    ''' This is a collection of key value pairs for force replace
    ''' Where the key is the string and the value is what the string should be replaced with.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property ForceReplace() As Dictionary(Of String, String)
        Get
            ' Not written to XML, so it has to be assigned again after loading. Nothing means no
            ' replacements are made.
            Return _forceReplace
        End Get
        Set(ByVal value As Dictionary(Of String, String))
            _forceReplace = value
        End Set
    End Property
    Private _forceReplace As Dictionary(Of String, String)

    ''' <summary>
    ''' Gets the text to be displayed in the preview designer. (all special strings )
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetPreviewText() As String
        ' The replaced text is written back into the Text field, so the replacements stick and
        ' later calls start from already replaced text. Text must not be Nothing: Regex.Matches
        ' throws ArgumentNullException on it.
        mText = HandleForceReplace(mText)

        ' There are three alternatives. The first is the shortest "[...]" span. The second runs
        ' from "num{" to the nearest "}", and the third from "calc(" greedily to the last
        ' ")". "A [x] B [y]" gives "A XXXX B XXXX", and "num{a} and num{b}" gives
        ' "XXXX and XXXX".
        Dim regexObj As New Regex("\[.*?\]|(num\{)+.*?\}+|(calc\()+.*\)+")
        Dim [String] As String = mText
        For Each match As Match In regexObj.Matches(mText)
            ' String.Replace swaps every occurrence of the matched text, not only this match. A
            ' repeated match therefore finds nothing left to replace.
            [String] = [String].Replace(match.Value, "XXXX")
        Next
        Return [String]
    End Function

    ''' <summary>
    ''' Force replace takes the string passed in and checks if it needs to be replaced.  If it needs to be replaced then it passes our string back with what it needs to be changed to.
    ''' </summary>
    ''' <param name="currentText">The text that is currently on this line item</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function HandleForceReplace(ByVal currentText As String) As String
        If _forceReplace Is Nothing Then Return currentText
        ' Each key is applied to the result of the earlier ones, so a replacement value that
        ' contains another key may be replaced again. The order is the dictionary's enumeration
        ' order. An empty key makes String.Replace throw ArgumentException.
        For Each key As String In _forceReplace.Keys
            currentText = currentText.Replace(key, _forceReplace(key))
        Next
        Return currentText
    End Function

    ''' <summary>
    ''' The field that identifies what we are looking at
    ''' </summary>
    ''' <remarks>This is not currently used in the name or anywhere in the code. it only helps us identify the use of this item on the template.</remarks>
    Public Enum FieldEnum
        DocNumber = 0
        InstrumentType = 1
        Pages = 2
    End Enum

    ''' <summary>
    ''' Image File to be used.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.CategoryAttribute("Appearance"), System.ComponentModel.Description("Filename of an image to embed")> _
    Public Property ImageFile() As String
        Get
            Return _imageFile
        End Get
        Set(ByVal value As String)
            _imageFile = value
        End Set
    End Property
    Private _imageFile As String

    <System.ComponentModel.CategoryAttribute("Appearance"), System.ComponentModel.Description("")> _
    Public Property Alignment() As StringAlignmentLTR = StringAlignmentLTR.Left

End Class
End Namespace
