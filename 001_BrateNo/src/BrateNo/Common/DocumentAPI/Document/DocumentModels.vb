' Defines XML-serializable shapes for a document service and a small builder that produces the XML
' search request sent to it. The field and image classes map XML attributes to properties and
' carry the element's text in Value. The response and result classes hold lists returned by
' searches. The query builder collects filter parts in call order, and ToString writes them all
' inside query/searchFilters/And, so every filter added is combined under one And element.
Imports BrateNo.Common.Interfaces

Namespace BrateNo.Common.DocumentAPI.Document

    <System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)> _
    Partial Public Class documentSetDocumentField
        ''' <summary>
        ''' A single document field: name, fieldType and instance serialize as XML attributes, while
        ''' Value holds the element's text content.
        ''' </summary>
        Private _name As String
        Private _fieldType As String
        Private _instance As Integer
        Private _Value As String

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property name() As String
            Get
                Return Me._name
            End Get
            Set(ByVal value As String)
                Me._name = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property fieldType() As String
            Get
                Return Me._fieldType
            End Get
            Set(ByVal value As String)
                Me._fieldType = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property instance() As Integer
            Get
                Return Me._instance
            End Get
            Set(ByVal value As Integer)
                Me._instance = value
            End Set
        End Property

        ''' <summary>
        ''' XmlText puts this value between the element's tags rather than in an attribute, beside
        ''' the three attributes above.
        ''' </summary>
        <System.Xml.Serialization.XmlTextAttribute()> _
        Public Property Value() As String
            Get
                Return Me._Value
            End Get
            Set(ByVal value As String)
                Me._Value = value
            End Set
        End Property
    End Class

    <System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)> _
    Partial Public Class documentSetDocumentAttachmentsMultiimageImage
        ''' <summary>
        ''' An image entry: mimetype is an attribute, and the payload is carried as the element text
        ''' in Value, kept as a String.
        ''' </summary>
        Private _mimetype As String
        Private _Value As String

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property mimetype() As String
            Get
                Return Me._mimetype
            End Get
            Set(ByVal value As String)
                Me._mimetype = value
            End Set
        End Property

        <System.Xml.Serialization.XmlTextAttribute()> _
        Public Property Value() As String
            Get
                Return Me._Value
            End Get
            Set(ByVal value As String)
                Me._Value = value
            End Set
        End Property
    End Class
End Namespace
Namespace BrateNo.Common.DocumentAPI
    ''' <summary>
    ''' Reads from XML whose root element is named DocumentTypeResponse, not InstrumentResponse, so
    ''' the root name must stay in step with the service's payload.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True),
     System.Xml.Serialization.XmlRootAttribute("DocumentTypeResponse")>
    Public Class InstrumentResponse

        Public DocumentTypes As List(Of APIInstrument)

    End Class

    ''' <summary>
    ''' Holds search outcomes as separate lists alongside the document set; nothing here links
    ''' entries across the lists by index.
    ''' </summary>
    Public Class DocumentAPISearchResult

        Public DocumentIds As List(Of Integer)
        Public DocumentNumbers As List(Of String)
        Public DocumentSet As Document.DocumentSet
        Public ValidatedDocumentIds As List(Of Integer)

        ''' <summary>
        ''' Each entry pairs an Integer with a DateTime, the same data DocumentWithCreateDate holds
        ''' as named fields.
        ''' </summary>
        Public DocumentCreateDates As List(Of Tuple(Of Integer, DateTime))

    End Class
    ''' <summary>
    ''' One search hit exposed through IDocumentSearchResult; Consideration, CreateDate,
    ''' DocumentDate, LastModifiedDate, Notes, NumberOfPages, ReceiptId and ReturnAddressLine1 sit
    ''' outside the interface and are reachable only through this concrete type.
    ''' </summary>
    Public Class DocumentAPISearchResultItem
        Implements IDocumentSearchResult

        Public Property Consideration As String

        Public Property CreateDate As Date

        Public Property CreatorId As Integer Implements IDocumentSearchResult.CreatorId

        Public Property DocumentDate As Date?

        Public Property DepartmentId As Integer Implements IDocumentSearchResult.DepartmentId

        Public Property DocumentId As Integer Implements IDocumentSearchResult.DocumentId

        Public Property DocumentNumber As String Implements IDocumentSearchResult.DocumentNumber

        Public Property FileNumber As String Implements IDocumentSearchResult.FileNumber

        Public Property InstrumentCode As String Implements IDocumentSearchResult.InstrumentCode

        Public Property InstrumentGroupIds As List(Of Integer) Implements IDocumentSearchResult.InstrumentGroupIds

        Public Property DocumentNumberPadded As String Implements IDocumentSearchResult.DocumentNumberPadded

        Public Property LastModifiedDate As Date?

        Public Property Notes As String

        Public Property NumberOfPages As Integer

        Public Property ReceiptId As Integer

        Public Property RecordedDate As Date? Implements IDocumentSearchResult.RecordedDate

        Public Property RestrictedInstrument As Boolean Implements IDocumentSearchResult.RestrictedInstrument

        Public Property ReturnAddressLine1 As String

        Public Property ValidationDate As Date? Implements IDocumentSearchResult.ValidationDate

        Public Property AssesorNumbers As List(Of String) Implements IDocumentSearchResult.AssesorNumbers

        Public Property Book As String Implements IDocumentSearchResult.Book

        Public Property VolCert As String Implements IDocumentSearchResult.VolCert

        Public Property Page As String Implements IDocumentSearchResult.Page

    End Class

    Public Class DocumentWithCreateDate
        Public DocumentId As Integer
        Public CreateDate As Date
    End Class

    ''' <summary>
    ''' Fluent builder: each Add method appends one part and returns the same instance so calls
    ''' chain; MaxRecords starts at 500 and can be changed any time before ToString.
    ''' </summary>
    Public Class TylerDocumentQuery
        Public MaxRecords As Integer
        Const MAX_RECORDS_DEFAULT As Integer = 500

        ''' <summary>
        ''' Created once in the constructor and only appended to, so parts are written in exactly
        ''' the order they were added.
        ''' </summary>
        ReadOnly _queryParts As IList(Of IQueryPart)
        Sub New()

            _queryParts = New List(Of IQueryPart)
            MaxRecords = MAX_RECORDS_DEFAULT
        End Sub

        ''' <summary>
        ''' Values are joined with a pipe into one equals filter, e.g. AddFilter("Status", "A", "B")
        ''' writes a Filter named Status with operator equals and text A|B; with no values the text
        ''' is empty.
        ''' </summary>
        Function AddFilter(binName As String, ParamArray values As String()) As TylerDocumentQuery
            Dim filter As New FilterQueryPart
            filter.Name = binName
            filter.Operator = "equals"
            filter.Value = String.Join("|", values.ToArray())
            _queryParts.Add(filter)
            Return Me
        End Function
        ''' <summary>
        ''' The value is passed through unchanged; any pattern syntax is left to whatever reads the
        ''' XML.
        ''' </summary>
        Function AddLikeFilter(binName As String, value As String) As TylerDocumentQuery
            Dim filter As New FilterQueryPart
            filter.Name = binName
            filter.Operator = "like"
            filter.Value = value
            _queryParts.Add(filter)
            Return Me
        End Function
        ''' <summary>
        ''' The bounds are written as strings into beginInclusive and endExclusive, so the range
        ''' covers start up to but not including end.
        ''' </summary>
        Function AddRangeFilter(binName As String, start As String, [end] As String) As TylerDocumentQuery
            Dim filter As New RangeQueryPart
            filter.Name = binName
            filter.Begin = start
            filter.End = [end]
            _queryParts.Add(filter)
            Return Me
        End Function

        ''' <summary>
        ''' Produces indented XML shaped as query(resultsLimit)/searchFilters/And/parts; the three
        ''' closing WriteEndElement calls end And, searchFilters and query in that order before the
        ''' StringWriter's text is returned.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim mstream As New System.IO.StringWriter

            Dim writer As New Xml.XmlTextWriter(mstream)
            writer.Formatting = Xml.Formatting.Indented

            writer.WriteStartElement("query")
            writer.WriteAttributeString("resultsLimit", If(IsNumeric(MaxRecords), MaxRecords.ToString(), MAX_RECORDS_DEFAULT.ToString()))

            writer.WriteStartElement("searchFilters")
            writer.WriteStartElement("And")

            ' Each part writes its own element, so a new filter kind only needs another IQueryPart
            ' implementation.
            For Each part In _queryParts
                part.Write(writer)
            Next
            writer.WriteEndElement()
            writer.WriteEndElement() '' start element
            writer.WriteEndElement() '' start element

            Return mstream.ToString()
        End Function
    End Class

    Friend Class FilterQueryPart
        Implements IQueryPart
        Public Property Name As String
        Public Property [Operator] As String
        Public Property Value As String
        ''' <summary>
        ''' Emits a Filter element with name and operator attributes and Value as escaped element
        ''' text.
        ''' </summary>
        Sub Write(writer As Xml.XmlWriter) Implements IQueryPart.Write
            writer.WriteStartElement("Filter")
            writer.WriteAttributeString("name", Name)
            writer.WriteAttributeString("operator", [Operator])
            writer.WriteString([Value])
            writer.WriteEndElement()
        End Sub
    End Class
    Friend Class RangeQueryPart
        Implements IQueryPart
        Public Property Name As String
        Public Property Begin As String
        Public Property [End] As String
        ''' <summary>
        ''' Uses two child elements for the bounds rather than attributes, and writes both even when
        ''' a bound is empty.
        ''' </summary>
        Sub Write(writer As Xml.XmlWriter) Implements IQueryPart.Write

            writer.WriteStartElement("RangeFilter")
            writer.WriteAttributeString("name", Name)
            writer.WriteStartElement("beginInclusive")
            writer.WriteString(Begin)
            writer.WriteEndElement()
            writer.WriteStartElement("endExclusive")
            writer.WriteString([End])
            writer.WriteEndElement()
            writer.WriteEndElement()
        End Sub


    End Class

End Namespace
