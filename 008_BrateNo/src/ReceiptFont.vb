' Serializable font description that can round-trip a Font. One constructor copies the family
' name, point size and style flags out of a Font, and ToFont rebuilds an equivalent Font measured
' in points.
Namespace BrateNo
<Serializable> _
Public Class ReceiptFont
    Private mTest As Font
    Private mName As String
    Private mSize As Single
    Private mBold As Boolean
    Private mItalic As Boolean
    Private mStrikeout As Boolean
    Private mUnderline As Boolean

    Public Property FontName() As String
        Get
            Return mName
        End Get
        Set(ByVal value As String)
            mName = value
        End Set
    End Property
    Public Property Size() As Single
        Get
            Return mSize
        End Get
        Set(ByVal value As Single)
            mSize = value
        End Set
    End Property
    Public Property Bold() As Boolean
        Get
            Return mBold
        End Get
        Set(ByVal value As Boolean)
            mBold = value
        End Set
    End Property
    Public Property Italic() As Boolean
        Get
            Return mItalic
        End Get
        Set(ByVal value As Boolean)
            mItalic = value
        End Set
    End Property
    Public Property Strikeout() As Boolean
        Get
            Return mStrikeout
        End Get
        Set(ByVal value As Boolean)
            mStrikeout = value
        End Set
    End Property
    Public Property Underline() As Boolean
        Get
            Return mUnderline
        End Get
        Set(ByVal value As Boolean)
            mUnderline = value
        End Set
    End Property
    ''' <summary>
    ''' Defaults to 13-point Tahoma with no style flags; these hold unless the properties are later
    ''' set.
    ''' </summary>
    Friend Sub New()
        mName = "Tahoma"
        mSize = 13
        mBold = False
        mItalic = False
        mStrikeout = False
        mUnderline = False
    End Sub

    Friend Sub New(ByVal val As Font)
        ' Requires a non-null Font; a Nothing argument fails on the first member access.
        mName = val.FontFamily.Name
        ' SizeInPoints is used rather than Size, so a font measured in pixels or other units is
        ' stored in points, matching the GraphicsUnit.Point used by ToFont.
        mSize = val.SizeInPoints
        mBold = val.Bold
        mItalic = val.Italic
        mStrikeout = val.Strikeout
        mUnderline = val.Underline
    End Sub

    Friend Function ToFont() As Font
        ' Each FontStyle flag is added at most once, so the sum equals a bitwise Or.
        Dim fStyle As FontStyle = FontStyle.Regular
        If mBold Then fStyle += FontStyle.Bold
        If mItalic Then fStyle += FontStyle.Italic
        If mStrikeout Then fStyle += FontStyle.Strikeout
        If mUnderline Then fStyle += FontStyle.Underline
        ' mSize is read as points, so a stored 13 yields a 13-point font whatever the target
        ' device.
        Return New Font(mName, mSize, fStyle, GraphicsUnit.Point)
    End Function
End Class
End Namespace
