' Builds name/value field records for a document API payload and writes document entities through
' the data context. The two field loaders append to a list supplied by the caller, with every
' field given instance "0". The fee loader queries receipt-item and transaction totals to split a
' receipt's charges for one document into a recording fee and a document fee. The other loader
' maps plain document values straight to typed fields. The public add and update methods either
' open and dispose their own context from the connection string, or work on a context the caller
' passes in and leave its lifetime to the caller.
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Models
Imports BrateNo.DataAccess.Data
Imports System.Data.Entity
Imports System.Data.SqlClient
Imports BrateNo.Common.DocumentAPI.Document
Imports BrateNo.Common.Objects
Imports MoreLinq


Namespace DAL
    Partial Public Class DocumentDal

#Region "Private Methods"


        ''' <summary>
        ''' Runs two sums in one short-lived context and appends exactly two number fields to
        ''' dataFields.
        ''' </summary>
        Private Sub _LoadDocumentAPIFeeFields(receiptId As Integer, documentId As Integer, ByRef dataFields As List(Of documentSetDocumentField))
            Using brateNoDataContext As BrateNoDataContext = New BrateNoDataContext(_connectionString)
                ' Adds the ChargeTotal of every receipt item for this document on this receipt;
                ' the join keeps only items whose receipt row exists.
                Dim receiptdocFeeTotal = (From ri In brateNoDataContext.ReceiptItemEntities
                                          Join r In brateNoDataContext.ReceiptEntities On ri.ReceiptId Equals r.ReceiptId
                                          Where r.ReceiptId = receiptId And ri.DocumentId = documentId
                                          Select ri.ChargeTotal
                                         ).Sum()

                ' This sum is filtered by receipt, document and the "doc" label, so it counts only
                ' that document's doc-fee transactions on this receipt.
                Dim receiptOGDocFeeTotal = (From t In brateNoDataContext.TransactionEntities
                                            Join fi In brateNoDataContext.FeeItemEntities On t.FeeItemId Equals fi.FeeItemId
                                            Where fi.LabelCode = "doc" And t.DocumentId = documentId And t.ReceiptId = receiptId
                                            Select t.Amount
                                           ).Sum()


                ' RecordingFee is the item total minus the doc-fee total. For example, items
                ' charged 50 with doc-fee transactions of 15 give RecordingFee "35" and
                ' DocumentFee "15", so the two fields add back up to the item total.
                dataFields.Add(New documentSetDocumentField() With {
                             .name = "RecordingFee",
                             .instance = "0",
                             .fieldType = "number",
                             .Value = (receiptdocFeeTotal - receiptOGDocFeeTotal).ToString()
                        })

                dataFields.Add(New documentSetDocumentField() With {
                                    .name = "DocumentFee",
                                    .instance = "0",
                                    .fieldType = "number",
                                    .Value = receiptOGDocFeeTotal.ToString()
                                })

            End Using
        End Sub


        ''' <summary>
        ''' Touches no database and only copies arguments into fields, in a fixed order of ten
        ''' entries.
        ''' </summary>
        Private Sub _LoadDocumentAPIDocumentFields(consideration As String, recordDate As Date?, documentDate As Date?, documentNumber As String, notes As String, returnAddressLine1 As String, numberOfPages As Integer, ByRef dataFields As List(Of documentSetDocumentField))

            ' The consideration text is copied as given into both Amount and SalesPrice; nothing
            ' here parses it as a number.
            dataFields.Add(New documentSetDocumentField() With {
                             .name = "Amount",
                             .instance = "0",
                             .fieldType = "number",
                             .Value = consideration})

            dataFields.Add(New documentSetDocumentField() With {
                                 .name = "SalesPrice",
                                 .instance = "0",
                                 .fieldType = "number",
                                 .Value = consideration})

            ' A missing date becomes an empty string; a present one goes through Date.ToString(),
            ' so it follows the current culture and includes the time part.
            dataFields.Add(New documentSetDocumentField() With {
                                 .name = "RecordDate",
                                 .instance = "0",
                                 .fieldType = "date",
                                 .Value = If(recordDate.HasValue, recordDate.Value.ToString(), String.Empty)})

            dataFields.Add(New documentSetDocumentField() With {
                                 .name = "DocumentDate",
                                 .instance = "0",
                                 .fieldType = "date",
                                 .Value = If(documentDate.HasValue, documentDate.Value.ToString(), String.Empty)})

            ' SaleDate reuses documentDate, so it always carries the same text as DocumentDate.
            dataFields.Add(New documentSetDocumentField() With {
                                 .name = "SaleDate",
                                 .instance = "0",
                                 .fieldType = "date",
                                 .Value = If(documentDate.HasValue, documentDate.Value.ToString(), String.Empty)})


            ' If(value, "") turns Nothing into an empty string, so string fields never carry
            ' Nothing.
            dataFields.Add(New documentSetDocumentField() With {
                                 .name = "ReceptionNumber",
                                 .instance = "0",
                                 .fieldType = "string",
                                 .Value = If(documentNumber, "")})

            dataFields.Add(New documentSetDocumentField() With {
                                 .name = "Remarks",
                                 .instance = "0",
                                 .fieldType = "string",
                                 .Value = If(notes, "")})

            ' Notes repeats the same notes text already sent as Remarks.
            dataFields.Add(New documentSetDocumentField() With {
                                 .name = "Notes",
                                 .instance = "0",
                                 .fieldType = "string",
                                 .Value = If(notes, "")})


            dataFields.Add(New documentSetDocumentField() With {
                                 .name = "ReturnAddress",
                                 .instance = "0",
                                 .fieldType = "string",
                                 .Value = If(returnAddressLine1, "")})

            ' numberOfPages is an Integer, so this field always has a value, and zero pages gives
            ' "0".
            dataFields.Add(New documentSetDocumentField() With {
                                 .name = "Pages",
                                 .instance = "0",
                                 .fieldType = "number",
                                 .Value = numberOfPages.ToString()})

        End Sub

        ''' <summary>
        ''' Stamps the document's LastModifiedDateTime with local time and saves at once; an unknown
        ''' id is silently ignored.
        ''' </summary>
        Private Sub _UpdateLastModifiedDateToNow(dbContext As BrateNoDataContext, documentId As Integer)
            ' SingleOrDefault throws if more than one row shares the id and returns Nothing if
            ' none does.
            Dim document = dbContext.DocumentEntities.Where(Function(de) de.DocumentId = documentId).Select(Function(de) de).SingleOrDefault()
            If document Is Nothing = False Then
                document.LastModifiedDateTime = Now
                ' SaveChanges on the given context persists every pending change it tracks, not
                ' only this timestamp.
                dbContext.SaveChanges()
            End If
        End Sub

        ''' <summary>
        ''' Saves immediately after adding, so the new row is written before the method returns.
        ''' </summary>
        Private Sub _AddDocumentEntity(dbContext As BrateNoDataContext, newDocument As DocumentEntity)
            dbContext.DocumentEntities.Add(newDocument)
            dbContext.SaveChanges()
        End Sub

#End Region


#Region "Data Load Methods"
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NeedsReview)>
        Public Sub AddDocumentEntity(newDocument As DocumentEntity, Optional ByVal outsideContext As BrateNoDataContext = Nothing)

            ' Without a caller context, a private context is created and disposed here. A
            ' passed-in context is neither disposed nor replaced, so its lifetime stays with the
            ' caller.
            If outsideContext Is Nothing Then
                Using dbContext As BrateNoDataContext = New BrateNoDataContext(_connectionString)
                    _AddDocumentEntity(dbContext, newDocument)
                End Using
            Else
                _AddDocumentEntity(outsideContext, newDocument)
            End If

        End Sub

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NeedsReview)>
        Public Sub UpdateDocument(document As DocumentEntity, Optional ByVal outsideContext As BrateNoDataContext = Nothing)

            ' Uses the same context-ownership rule as AddDocumentEntity; the update itself is
            ' delegated to _UpdateDocument.
            If outsideContext Is Nothing Then
                Using dbContext As BrateNoDataContext = New BrateNoDataContext(_connectionString)
                    _UpdateDocument(dbContext, document)
                End Using
            Else
                _UpdateDocument(outsideContext, document)
            End If

        End Sub
#End Region

    End Class
End Namespace
