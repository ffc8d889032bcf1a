' Reads document-related data: the document just before a given number, the ids of private image
' types, a document's custom field values, and extra image type ids. Each method opens its own
' BrateNoDataContext from _connectionString and disposes it before returning. The one exception is
' GetExtraImageTypeIds, which can run on a context the caller supplies. Each query is materialized
' before its context closes, so callers only receive plain values or lists.
Imports System.Data.Entity
Imports BrateNo.Common.Constants
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.POCO
Imports BrateNo.DataAccess.Data
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Utilities
Imports MoreLinq

Namespace DAL

    Partial Public Class DocumentDal

        Public Function GetPreviousDocumentIdByDocumentNumber(criteria As PreviousDocumentCriteria) As Integer
            Dim docId As Integer

            ' Zero-padding to 20 characters makes the string comparison follow numeric order. For
            ' example, "95" becomes "000…095", which sorts before "000…100".
            Dim paddedDocumentNumber = criteria.CurrentDocumentNumber.PadLeft(20, "0"c)
            Using db = New BrateNoDataContext(_connectionString)
                Dim documents = (From doc In db.DocumentEntities
                                 Where doc.DocumentNumberPadded < paddedDocumentNumber
                                 Order By doc.DocumentNumberPadded Descending
                                 Select doc)

                ' The optional filters are added to the same query before it runs, so they execute
                ' in the database together with the ordering.
                If criteria.DepartmentId Then
                    documents = (From result In documents
                                 Where result.DepartmentId = criteria.DepartmentId
                                 Select result)
                End If

                ' When a cutoff is given, documents with no recorded date are excluded.
                If criteria.RecordDateTime.HasValue Then
                    documents = (From result In documents
                                 Where result.DateRecorded.HasValue AndAlso result.DateRecorded <= criteria.RecordDateTime
                                 Select result)
                End If

                ' Because the order is descending, the first row is the closest lower number. For
                ' example, with numbers 5, 8 and 12 and a current number of 10, the result is 8.
                Dim document = documents.FirstOrDefault

                If document IsNot Nothing Then
                    docId = document.DocumentId
                End If
            End Using

            ' Returns 0 when no earlier document matches, because docId is never assigned in that
            ' case.
            Return docId

        End Function

        Public Function GetPrivateImageTypeIds() As List(Of Integer)
            Dim imageTypeIds As List(Of Integer)
            Using db = New BrateNoDataContext(_connectionString)
                Dim result = From imageType In db.ImageTypeEntities
                             Where imageType.IsPrivate
                             Select imageType.ImageTypeId
                ' ToList runs the query while the context is still open.
                imageTypeIds = result.ToList
            End Using
            Return imageTypeIds
        End Function

        Public Function GetExtendedFieldsDateForDocument(documentId As Integer) As List(Of ExtendedFieldData)
            Dim extendedFields As New List(Of ExtendedFieldData)()

            Using db = New BrateNoDataContext(_connectionString)
                Dim fieldResults = (From f In db.CustomFieldValueEntities
                                    Join cf In db.CustomFieldEntities On f.FieldId Equals cf.FieldId
                                    Where f.DocumentId = documentId
                                    Order By cf.SortOrder
                                    Select New With {cf.FieldName, f.FieldValue, cf.FieldType, cf.SortOrder}).ToList()

                If fieldResults.Any Then

                    Return fieldResults.Select(Function(x) New ExtendedFieldData(x.FieldName, x.FieldValue, x.FieldType, x.SortOrder)).ToList()
                End If
            End Using
            Return extendedFields

        End Function

        ''' <summary>
        ''' If no context is passed, a temporary one is created and disposed after the helper
        ''' returns. A supplied context is left open for the caller to manage.
        ''' </summary>
        Public Function GetExtraImageTypeIds(Optional outsideContext As BrateNoDataContext = Nothing) As List(Of Integer)
            If outsideContext Is Nothing Then
                Using db As New BrateNoDataContext(_connectionString)
                    Return _GetExtraImageTypeIds(db)
                End Using
            End If
            Return _GetExtraImageTypeIds(outsideContext)
        End Function

    End Class
End Namespace
