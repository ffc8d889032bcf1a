' Response shapes for title searches, built for XML serialization. TaxWiseGetTitlesResponse
' carries status strings and a list of TaxWiseSearchResultTitle, written under TitleEntity element
' names. Each result holds text fields that are filled by assigning an entity to Title. Title is
' XmlIgnore, so only the strings reach the XML. TaxwiseTitles is a separate response, serialized
' as TitlesResponse, whose list the constructor always creates.
Imports System.Xml.Serialization

Namespace BrateNo.Common.POCO
Public Class StringStringContainer
    Public Property String1 As String
    Public Property String2 As String

End Class

Public Class TaxWiseGetTitlesResponse
    Implements IDisposable

    Public Property ErrorMessage As String = String.Empty
    Public Property ErrorCode As String = String.Empty
    ''' <summary>
    ''' Success is kept as text and defaults to "False", so a response counts as failed until
    ''' something sets it otherwise.
    ''' </summary>
    Public Property Success As String = "False"
    ''' <summary>
    ''' XmlArrayItem names each list element TitleEntity, which matches the XmlType declared on
    ''' TaxWiseSearchResultTitle.
    ''' </summary>
    <XmlArrayItem("TitleEntity")>
    Public Property Titles As List(Of TaxWiseSearchResultTitle) = New List(Of TaxWiseSearchResultTitle)

    ''' <summary>
    ''' Dispose releases nothing unmanaged. It restores the status defaults and empties the list,
    ''' then sets Titles to Nothing, so any later reader must check Titles for Nothing.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Me.ErrorMessage = String.Empty
        Me.ErrorCode = String.Empty
        Me.Success = "False"
        If Me.Titles IsNot Nothing Then
            Me.Titles.Clear()
            Me.Titles = Nothing
        End If
        Me.Titles = Nothing
    End Sub

End Class
<Serializable()>
<XmlType("TitleEntity")>
Public Class TaxWiseSearchResultTitle

    Public Property TitleId As String = String.Empty
    Public Property Number As String = String.Empty
    Public Property IssueDate As String = String.Empty
    Public Property Color1 As String = String.Empty
    Public Property Color2 As String = String.Empty
    Public Property Make1 As String = String.Empty
    Public Property Year As String = String.Empty
    Public Property Body As String = String.Empty
    Public Property Model As String = String.Empty
    Public Property VIN As String = String.Empty
    Public Property FactoryPrice As String = String.Empty
    Public Property PurchaseDate As String = String.Empty
    Public Property OwnerName As String = String.Empty
    Public Property OwnerName2 As String = String.Empty

    Private _title As Entities.TitleEntity

    ''' <summary>
    ''' The matching title as the titles search reads it; setting it fills the text fields above.
    ''' </summary>
    <XmlIgnore()>
    Public Property Title As Entities.TitleEntity
        Get
            Return _title
        End Get
        Set(value As Entities.TitleEntity)
            _title = value
            ' Assigning Nothing stores the null but returns early, so the text fields keep
            ' whatever values they held before.
            If value Is Nothing Then Return
            TitleId = value.TitleId.ToString()
            ' Null strings become String.Empty, so every text field stays non-null, just as its
            ' initial value is.
            Number = If(value.Number, String.Empty)
            ' Nullable values become their ToString text in the current culture, or empty when
            ' missing. For example, a FactoryPrice of 12500 becomes "12500", and a missing one
            ' becomes "".
            IssueDate = If(value.IssueDate.HasValue, value.IssueDate.Value.ToString(), String.Empty)
            Color1 = If(value.Color1, String.Empty)
            Color2 = If(value.Color2, String.Empty)
            Make1 = If(value.Make1, String.Empty)
            Year = If(value.Year.HasValue, value.Year.Value.ToString(), String.Empty)
            Body = If(value.Body, String.Empty)
            Model = If(value.Model, String.Empty)
            VIN = If(value.VIN, String.Empty)
            FactoryPrice = If(value.FactoryPrice.HasValue, value.FactoryPrice.Value.ToString(), String.Empty)
            PurchaseDate = If(value.PurchaseDate.HasValue, value.PurchaseDate.Value.ToString(), String.Empty)
            OwnerName = If(value.OwnerName, String.Empty)
            OwnerName2 = If(value.OwnerName2, String.Empty)
        End Set
    End Property

    ''' <summary>Code of the user who last changed the title's first lien.</summary>
    Public Property LienHolder As String = String.Empty

    ''' <summary>The title's liens.</summary>
    <XmlIgnore()>
    Public Property LienPlates As IEnumerable(Of Entities.TitleLienEntity)

End Class

<Serializable()>
<XmlType("TitlesResponse")>
Public Class TaxwiseTitles
    Public Property Titles As List(Of TaxwiseTitle)
    Public Property EventDateTime As String = String.Empty
    Public Property ErrorCode As String = String.Empty
    Public Property ErrorMessage As String = String.Empty
    Public Property Success As String = "False"
    ''' <summary>
    ''' The list is created here, so Titles starts empty rather than Nothing, and code adding titles
    ''' need not create it first.
    ''' </summary>
    Public Sub New()
        Me.Titles = New List(Of TaxwiseTitle)
    End Sub

End Class
End Namespace
