Imports System.Xml.Serialization

Namespace BrateNo
''' <summary>
''' The first receipt layout file format: the whole layout XML-serialized, with a details and a
''' payments section and the items outside them. CustomLayouts.ReceiptLayout.OpenV1 reads these
''' files to convert them to the current format.
''' </summary>
<Serializable> _
Public Class ReceiptLayout
    Public Property DisplayName As String
    Public Property Width As Integer
    Public Property Height As Integer
    Public Property LeftMargin As Integer
    Public Property TopMargin As Integer
    Public Property DetailSection As New ReceiptSubSection
    Public Property PaymentSection As New ReceiptSubSection

    ''' <summary>
    ''' Every element must be a ReceiptLayoutItem, or XML serialization of the list fails.
    ''' </summary>
    <XmlArrayItem(GetType(ReceiptLayoutItem))> _
    Public Property ReceiptItems As New ArrayList

    ''' <summary>
    ''' Replaces every value of this layout with the file's; a file that is not a layout of this
    ''' format throws.
    ''' </summary>
    Public Sub Open(ByVal filename As String)
        Dim serializer As New XmlSerializer(GetType(ReceiptLayout))
        Dim loaded As ReceiptLayout
        Using reader As New IO.FileStream(filename, IO.FileMode.Open, IO.FileAccess.Read)
            loaded = DirectCast(serializer.Deserialize(reader), ReceiptLayout)
        End Using
        DisplayName = loaded.DisplayName
        Width = loaded.Width
        Height = loaded.Height
        LeftMargin = loaded.LeftMargin
        TopMargin = loaded.TopMargin
        DetailSection = loaded.DetailSection
        PaymentSection = loaded.PaymentSection
        ReceiptItems = loaded.ReceiptItems
    End Sub
End Class
End Namespace
