Imports System
Imports System.Collections.Generic
Imports System.Linq
Imports System.Xml
Imports System.Xml.Serialization
Imports BrateNo.IntegrationController
Imports System.IO
Imports Atalasoft.Annotate.UI
Imports Atalasoft.Imaging.Codec
Imports System.Xml.Linq
Imports BrateNoSecUtil

Namespace BrateNo
Public Class IntegrationController

#Region "Class Variables"
    Property FileName As String
    Private _documents As List(Of EaDocument)
    Property Documents() As List(Of EaDocument)
        Get
            Return _documents
        End Get
        Set(ByVal value As List(Of EaDocument))
            _documents = value
        End Set
    End Property
#End Region

#Region "Constructor"
    Public Function ToSoap() As String
        Dim eaDocumentSet As XElement = <documentSet>
                                 <%= From d In _documents _
                                     Select <document documenttype=<%= d.InstrumentCode %>>
                                                <datafields>
                                                    <%= From f In d.Fields _
                                                        Select <field name=<%= f.Name %> fieldType=<%= f.FieldType %> instance=<%= f.Instance %>><%= f.Value %></field>
                                                    %>
                                                </datafields>
                                                <attachments>
                                                    <document mimetype="image/tiff">(Base64 data goes here)</document>
                                                </attachments>
                                            </document> %>
                             </documentSet>
        Return eaDocumentSet.ToString()
    End Function

    Public Function ToXML(Optional includeImages As Boolean = True) As List(Of String)
        ToXML = New List(Of String)
        For Each eaDoc As EaDocument In _documents
            Dim documentElement As XElement = <Document><%= "" %></Document>
            For Each f In eaDoc.Fields
                Dim eaField As XElement = New XElement(f.Name, f.Value)
                For Each eaAttribute In f.Attributes
                    eaField.SetAttributeValue(eaAttribute.Name, eaAttribute.Value)
                Next
                documentElement.Add(eaField)
            Next
            For Each f In eaDoc.CompositeFields
                documentElement.Add(f)
            Next
            If eaDoc.Images.Count > 0 And includeImages Then
                documentElement.Add(<Attachment mimetype="image/tiff">
                                        <%= From i In eaDoc.Images
                                            Select <Page><%= i.EncodedImage %></Page>
                                        %>
                                    </Attachment>)
            End If
            ToXML.Add(documentElement.ToString.Replace("&amp;#13;&amp;#10;", "&#13;&#10;"))
        Next
    End Function

    Public Function ToOrionXML() As XElement
        Dim OrionAddDocument As XElement = <Save xmlns="http://tempuri.org/">
                                               <sSiteID><%= AppOptions.GetOption("agencyName") %></sSiteID>
                                               <iUserID><%= AppOptions.GetOption("orionUsername") %></iUserID>
                                               <sXMLString><%= _documents(0) %></sXMLString>
                                           </Save>
        Return OrionAddDocument
    End Function
    Public Sub New(ByVal allDocuments As List(Of Document), ByVal assessorServiceType As BrateNo.Common.Enums.AssessorServiceTypes)
        _documents = New List(Of EaDocument)
        For Each d As Document In allDocuments
            _documents.Add(New EaDocument(d, assessorServiceType))
        Next
    End Sub

    Public Sub New(ByVal singleDocument As Document, ByVal assessorServiceType As BrateNo.Common.Enums.AssessorServiceTypes)
        _documents = New List(Of EaDocument)
        _documents.Add(New EaDocument(singleDocument, assessorServiceType))
    End Sub

    Public Sub New(ByVal docId As Integer, ByVal assessorServiceType As BrateNo.Common.Enums.AssessorServiceTypes)
        _documents = New List(Of EaDocument)
        Using dataContext As New ServerDataDC

            Dim foundDocument = (From d In dataContext.Documents
                                      Where d.DocID = docId).FirstOrDefault()
            If foundDocument IsNot Nothing Then
                _documents.Add(New EaDocument(foundDocument, assessorServiceType))
            End If
        End Using
    End Sub


    Public Sub New(ByVal documentIds As List(Of Integer), ByVal assessorServiceType As BrateNo.Common.Enums.AssessorServiceTypes)
        _documents = New List(Of EaDocument)
        Using dataContext As New ServerDataDC
            Dim allDocuments = (From d In dataContext.Documents
                                      Where documentIds.Contains(d.DocID)).ToList()
            For Each d As Document In allDocuments
                _documents.Add(New EaDocument(d, assessorServiceType))
            Next
        End Using
    End Sub
#End Region

    Private Function Decrypt(ByVal value As String) As String
        Dim secUtil As New BrateNoSecUtil.Security()
        If value <> "" Then
            Dim decrypted As String = secUtil.Decrypt(value, "DECRYPTION_KEY_PLACEHOLDER")
            Dim result As String = String.Empty
            For Each c As Char In decrypted
                If Not Char.IsControl(c) Then result &= c
            Next
            Return result
        Else
            Return ""
        End If
    End Function

#Region "EA Document Class"
    <Serializable(), XmlRoot(ElementName:="document")>
    Partial Public Class EaDocument
#Region "Properties"


        Property InstrumentCode As String


        <XmlAttribute("documenttitle")>
        Property Title As String
        <XmlAttribute("code")>
        Property ImageType As String
        <XmlAttribute("mimetype")>
        Private ReadOnly Property MimeType As String
            Get
                Return "application/idoc; type=D"
            End Get
        End Property
        <XmlAttribute("documenttype")>
        Private Property DocType As String = "D"
        <XmlElement("datafields")>
        Property Fields As List(Of Field) = New List(Of Field)
        Property CompositeFields As List(Of XElement) = New List(Of XElement)
        <XmlElement("attachments")>
        Property Attachments As Attachments = New Attachments()
        Property Images As List(Of DocumentImage) = New List(Of DocumentImage)
#End Region

        Public Sub New(currentDocument As Document, ByVal assessorServiceType As BrateNo.Common.Enums.AssessorServiceTypes)
            CreateFieldsNotification(currentDocument, assessorServiceType)
        End Sub

        ''' <summary>
        ''' The fields the assessor's service is told of: the document's fields, its dates as the
        ''' service reads them (yyyy-MM-dd, and the time where there is one).
        ''' </summary>
        Private Sub CreateFieldsNotification(currentDocument As Document, ByVal assessorServiceType As BrateNo.Common.Enums.AssessorServiceTypes)
            CreateFieldsDocuments(currentDocument)
            For Each dateField In Fields.Where(Function(f) f.FieldType = "date")
                dateField.Value = DateFormatter(dateField.Value)
            Next
        End Sub
        Private Sub CreateFieldsDocuments(currentDocument As Document)

            Using dataContext As New ServerDataDC
                Dim parties = From p In dataContext.Parties
                              Where p.DocID = currentDocument.DocID
                              Order By p.SortOrder
                Dim assessorNumbers = From p In dataContext.AssessorNumbers
                                      Where p.DocID = currentDocument.DocID
                Dim totalReceipt As Decimal? = (From ri In dataContext.ReceiptItems
                                                Join r In dataContext.Receipts On ri.ReceiptID Equals r.ReceiptID Where r.ReceiptID = currentDocument.ReceiptID
                                                Select ri.ChargeTotal).Sum()
                If Not totalReceipt.HasValue Then totalReceipt = 0
                Dim totalFees As Decimal? = (From t In dataContext.Transactions
                                             Join fi In dataContext.FeeItems On t.FeeItemID Equals fi.FeeItemID Where fi.LabelCode = "doc" And t.DocumentID = currentDocument.DocID
                                             Select t.Amount).Sum()
                If Not totalFees.HasValue Then totalFees = 0
                Dim allImages = From i In dataContext.Images
                                Join it In dataContext.ImageTypes On i.ImageTypeID Equals it.ImageTypeID
                                Where i.DocID = currentDocument.DocID

                Dim allLegals = From legal In dataContext.Legals
                                From subdivision In dataContext.Subdivisions.Where(Function(s) s.SubdivisionID = legal.SubdivisionID).DefaultIfEmpty()
                                Where legal.DocID = currentDocument.DocID
                                Order By legal.Sort
                                Select legal, subdivision
                ' Attach the fields from the document object

                Fields.Add(New Field With {
                    .Name = "Amount",
                    .Instance = "0",
                    .FieldType = "number",
                    .Value = currentDocument.Consideration.ToString()
                    })
                Fields.Add(New Field With {
                    .Name = "SalesPrice",
                    .Instance = "0",
                    .FieldType = "number",
                    .Value = currentDocument.Consideration.ToString()
                    })
                Fields.Add(New Field With {
                    .Name = "DocumentDate",
                    .Instance = "0",
                    .FieldType = "date",
                    .Value = currentDocument.RecordDateTime.ToString()
                    })
                Fields.Add(New Field With {
                    .Name = "SaleDate",
                    .Instance = "0",
                    .FieldType = "date",
                    .Value = currentDocument.DocumentDate.ToString()
                    })
                Fields.Add(New Field With {
                    .Name = "ReceptionNumber",
                    .Instance = "0",
                    .FieldType = "string",
                    .Value = currentDocument.DocNumber & ""
                    })
                Fields.Add(New Field With {
                    .Name = "Remarks",
                    .Instance = "0",
                    .FieldType = "string",
                    .Value = currentDocument.Notes & ""
                    })
                Fields.Add(New Field With {
                    .Name = "Notes",
                    .Instance = "0",
                    .FieldType = "string",
                    .Value = currentDocument.Notes & ""
                    })
                Fields.Add(New Field With {
                    .Name = "ReturnAddress",
                    .Instance = "0",
                    .FieldType = "string",
                    .Value = currentDocument.ReturnAdd1 & ""
                    })
                Fields.Add(New Field With {
                    .Name = "Pages",
                    .Instance = "0",
                    .FieldType = "number",
                    .Value = currentDocument.Pages.ToString()
                    })
                Fields.Add(New Field With {
                    .Name = "RecordingFee",
                    .Instance = "0",
                    .FieldType = "number",
                    .Value = (totalReceipt - totalFees).GetValueOrDefault().ToString("0.##")
                    })
                Fields.Add(New Field With {
                    .Name = "DocumentFee",
                    .Instance = "0",
                    .FieldType = "number",
                    .Value = totalFees.GetValueOrDefault().ToString("0.##")
                    })

                Dim primaryBookPage = (From di In dataContext.DocInstruments
                                       Join i In dataContext.Instruments On di.InstrumentID Equals i.InstrumentID
                                       Where di.DocID = currentDocument.DocID And di.IsPrimary
                                       Select di, i).FirstOrDefault()
                If primaryBookPage IsNot Nothing AndAlso primaryBookPage.di IsNot Nothing Then
                    Fields.Add(New Field With {
                               .Name = "BookPage",
                               .Instance = "0",
                               .FieldType = "string",
                               .Value = primaryBookPage.di.Book & "|" & primaryBookPage.di.Page
                               })
                End If
                If primaryBookPage IsNot Nothing AndAlso primaryBookPage.i IsNot Nothing Then
                    InstrumentCode = primaryBookPage.i.Code
                End If

                Dim partyCount As Integer = 0
                For Each p In (From party In parties
                                     Where party.PartyType = 1)
                    Fields.Add(New Field With {
                    .Name = "Grantor",
                    .Instance = $"{partyCount.ToString()}",
                    .FieldType = "string",
                    .Value = p.PartyName & ""
                    })
                    partyCount += 1
                Next
                partyCount = 0
                For Each p In (From party In parties
                                     Where party.PartyType = 2)
                    Fields.Add(New Field With {
                    .Name = "Grantee",
                    .Instance = partyCount.ToString(),
                    .FieldType = "string",
                    .Value = p.PartyName & ""
                    })
                    partyCount += 1
                Next
                Dim counter As Integer = 0
                For Each p In assessorNumbers
                    Fields.Add(New Field With {
                        .Name = "ParcelNumber",
                        .Instance = counter.ToString(),
                        .FieldType = "string",
                        .Value = p.AssessorNumber & ""
                        })
                    counter += 1
                Next
                counter = 0
                For Each legalRow In allLegals
                    Dim cityName As String = String.Empty
                    Dim subName As String = String.Empty
                    If legalRow.legal.City IsNot Nothing Then
                        cityName = legalRow.legal.City.CityName
                    End If
                    If legalRow.subdivision IsNot Nothing Then
                        subName = legalRow.subdivision.SubdivisionName
                    End If
                    Dim fullSummary As String = (legalRow.legal.Sec & " ").Trim() & (legalRow.legal.Twp & " ").Trim() & (legalRow.legal.Rge & " ").Trim() & (legalRow.legal.cnc & " ").Trim() & (cityName & " ").Trim() & (subName & " ").Trim() & "Lot: " & (legalRow.legal.Lot & " ").Trim() & "Block: " & (legalRow.legal.Block & " ").Trim() & (legalRow.legal.Notes & " ").Trim() & (legalRow.legal.Custom1 & " ").Trim() & (legalRow.legal.Custom2 & " ").Trim() & (legalRow.legal.Custom3 & " ").Trim()
                    Fields.Add(New Field With {
                               .Name = "LegalSummary",
                               .Instance = counter.ToString(),
                               .FieldType = "string",
                               .Value = fullSummary
                               })
                    counter += 1
                Next

                ' Attach the document images
                For Each i In allImages
                    Dim base64Image As String = String.Empty
                    Images.Add(New DocumentImage() With {.EncodedImage = base64Image})
                Next


            End Using
        End Sub

        Private Function GetImageEncoding(fileName As String) As String
            If File.Exists(fileName) Then
                Dim base64Image As String = String.Empty
                Using av = New AnnotateViewer()
                    av.Open(fileName, 0, True)
                    av.Burn()

                    Dim coder As TiffEncoder = New TiffEncoder(CType(2, TiffCompression))
                    Using MemoryStream As New System.IO.MemoryStream
                        av.Save(MemoryStream, coder)
                        base64Image = Convert.ToBase64String(MemoryStream.ToArray)
                    End Using
                End Using
                Return base64Image
            Else
                Return String.Empty
            End If
        End Function

        Private Function DateFormatter(originalDate As String) As String
            Dim format As String
            If IsDate(originalDate) Then
                format = CType(originalDate, Date).ToString("yyyy-MM-dd")
                If CType(originalDate, Date).ToString("H:mm:ss") <> "0:00:00" Then
                    format = format & "T" & CType(originalDate, Date).ToString("HH:mm:ss")
                End If
                Return format
            End If
            Return ""
        End Function
    End Class
#End Region

#Region "Field Class"
    <XmlRoot(ElementName:="field")>
    Public Class Field
        Sub New()
            Me.Attributes = New List(Of FieldAttribute)
        End Sub
        <XmlAttribute("name")>
        Property Name As String
        <SoapAttribute("fieldType")>
        Property FieldType As String
        <SoapAttribute("instance")>
        Property Instance As String
        Property Attributes As List(Of FieldAttribute)
        <XmlText>
        Property Value As String

    End Class
#End Region

#Region "Attribute Class"
    Public Class FieldAttribute
        Property Name As String
        Property Value As String
        Sub New(newName As String, newValue As String)
            Me.Name = newName
            Me.Value = newValue
        End Sub
    End Class
#End Region

#Region "Attachments Classes"
    <XmlRoot(ElementName:="multiimage")>
    Public Class Attachments
        <XmlAttribute("title")>
        Property Title As String
        <XmlAttribute("code")>
        Property ImageType As String
        <XmlAttribute("mimetype")>
        Private ReadOnly Property MimeType As String
            Get
                Return "application/mpdoc"
            End Get
        End Property
        Property Images As List(Of DocumentImage)
    End Class
    <XmlRoot(ElementName:="image")>
    Public Class DocumentImage
        <XmlAttribute("mimetype")>
        Private ReadOnly Property MimeType As String
            Get
                Return "image/tiff"
            End Get
        End Property
        <XmlText>
        Property EncodedImage As String
    End Class
#End Region

End Class
End Namespace
