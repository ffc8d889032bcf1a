' Reads single values for one document id, each query running in a short-lived data context built
' from the shared connection string unless the caller passes its own. Missing rows become
' defaults: an empty string for text, zero for the amount, Nothing for the receipt id. The primary
' instrument lookup can run inside a caller's context, so that query shares the caller's context
' and its lifetime.
Imports System.Data.Entity
Imports System.Data.Entity.Core.Objects
Imports BrateNo.Common
Imports BrateNo.Common.Constants
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Data
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.ExtensionMethods
Imports BrateNo.Common.Model
Imports BrateNo.Common.Objects
Imports BrateNo.DataAccess.Data
Imports MoreLinq

Namespace DAL
Partial Public Class DocumentDal


#Region "set values"


    Public Function GetDocumentNotes(ByVal documentId As Integer) As String
        Dim notes As String
        Using DBContext As New BrateNoDataContext(_connectionString)
            ' SingleOrDefault throws if more than one row has this id; no row, or a null Notes
            ' column, yields Nothing, which the return maps to an empty string.
            notes = DBContext.DocumentEntities.
                Where(Function(documentEntity) documentEntity.DocumentId = documentId).
                Select(Function(documentEntity) documentEntity.Notes).
                SingleOrDefault()
        End Using
        Return If(notes Is Nothing, String.Empty, notes)
    End Function

    Public Function GetDocumentNumberForDocumentID(documentId As Integer) As String
        Dim documentNumber As String
        Using DBContext As New BrateNoDataContext(_connectionString)
            documentNumber = DBContext.DocumentEntities.Where(Function(d) d.DocumentId = documentId).
                                 Select(Function(x) x.DocumentNumber).SingleOrDefault()
        End Using
        Return If(documentNumber Is Nothing, String.Empty, documentNumber)
    End Function

    Public Function GetMortgageAmount(documentId As Integer) As Decimal
        Dim mortgageAmount As Decimal?
        Using DBContext As New BrateNoDataContext(_connectionString)
            mortgageAmount = DBContext.DocumentEntities.Where(Function(d) d.DocumentId = documentId).
                Select(Function(x) x.MortgageAmount).SingleOrDefault()
        End Using
        ' GetValueOrDefault returns 0 both when no document matches and when its amount is null,
        ' so callers cannot tell these cases apart.
        Return mortgageAmount.GetValueOrDefault()
    End Function


    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PropertyGettersSetters)>
    Public Function GetPrimaryDocumentInstrumentEntity(documentId As Integer, includeInstrumentEntity As Boolean,
                                                              Optional outsideContext As BrateNoDataContext = Nothing) As DocumentInstrumentEntity
        If outsideContext Is Nothing Then
            ' Returning inside Using disposes this context only after the helper has finished its
            ' query; a context passed in by the caller is never disposed here.
            Using DBContext As New BrateNoDataContext(_connectionString)
                Return _GetPrimaryDocumentInstrumentEntity(documentId, includeInstrumentEntity, DBContext)
            End Using
        Else
            Return _GetPrimaryDocumentInstrumentEntity(documentId, includeInstrumentEntity, outsideContext)
        End If
    End Function

    Public Function GetReceiptId(documentId As Integer) As Integer?
        Dim receiptId As Integer? = Nothing

        Using DBContext As New BrateNoDataContext(_connectionString)
            ' The join yields one row per receipt item, so a document with several items repeats
            ' its receipt id.
            Dim receiptIds = (From d In DBContext.DocumentEntities Join ri In DBContext.ReceiptItemEntities On
                                  d.DocumentId Equals ri.DocumentId
                              Where d.DocumentId = documentId
                              Select rid = ri.ReceiptId).ToList()

            If receiptIds.Any() Then
                ' Distinct collapses the repeats, so items in receipts 7 and 7 give 7; items in
                ' receipts 7 and 9 make SingleOrDefault throw.
                receiptId = receiptIds.Distinct().SingleOrDefault()
            End If
        End Using

        Return receiptId
    End Function


#End Region


End Class
End Namespace
