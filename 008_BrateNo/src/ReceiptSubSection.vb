' Serializable named section of a receipt layout holding a top offset and an ArrayList of layout
' items.
Namespace BrateNo
<Serializable> _
Public Class ReceiptSubSection
    Private mName As String
    Private mTop As Integer
    Private mItems As New ArrayList
    Public Sub New()
    End Sub
    Public Property Name() As String
        Get
            Return Me.mName
        End Get
        Set(ByVal value As String)
            Me.mName = value
        End Set
    End Property
    Public Property Top() As Integer
        Get
            Return Me.mTop
        End Get
        Set(ByVal value As Integer)
            Me.mTop = value
        End Set
    End Property
    ''' <summary>
    ''' Tells XmlSerializer that entries of the untyped ArrayList are ReceiptLayoutItem objects, so
    ''' they serialize and deserialize as that type.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItem(GetType(ReceiptLayoutItem))> _
    Public Property Items() As ArrayList
        Get
            Return mItems
        End Get
        Set(ByVal value As ArrayList)
            mItems = value
        End Set
    End Property
End Class
End Namespace
