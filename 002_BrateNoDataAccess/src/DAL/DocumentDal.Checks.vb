' Runs existence checks against the database before documents, sources and return methods are
' saved, and passes document-instrument updates on to _UpdateDocumentInstrument. Each check opens
' its own BrateNoDataContext on _connectionString, runs one LINQ query and disposes the context,
' so the checks share only the connection string and can be called in any order.
' UpdateDocumentInstrument is the exception: it can run inside a context the caller already holds.
Imports BrateNo.Common
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.DataAccess.Data
Imports Prism.Events
Imports System.Data.SqlClient

Namespace DAL
Partial Public Class DocumentDal

#Region " IsDocumentNumberInUseForDepartment "
    ''' <summary>
    ''' The document number must match exactly and belong to this department, so the same number in
    ''' another department returns False.
    ''' </summary>
    Public Function IsDocumentNumberInUseForDepartment(ByVal documentNumberToCheck As String, ByVal departmentId As Integer) As Boolean
        Using context = New BrateNoDataContext(_connectionString)
            Return context.DocumentEntities _
                .Where(Function(documentEntity) documentEntity.DocumentNumber = documentNumberToCheck _
                    AndAlso documentEntity.DepartmentId = departmentId) _
                    .Select(Function(documentEntity) documentEntity.DocumentNumber) _
                    .Any()
        End Using
    End Function
#End Region

#Region " IsDocumentReturnMethodNameUsed "
    ''' <summary>
    ''' idToIgnore leaves out the record being edited, so saving a return method under its current
    ''' name returns False. Passing an ID that no row has makes every row count.
    ''' </summary>
    Public Function IsDocumentReturnMethodNameUsed(ByVal returnMethodName As String, ByVal idToIgnore As Integer) As Boolean
        Using context = New BrateNoDataContext(_connectionString)
            Return context.ReturnMethodEntities _
                .Where(Function(sourceEntity) sourceEntity.ReturnMethodName = returnMethodName _
                    AndAlso sourceEntity.ReturnMethodID <> idToIgnore) _
                    .Select(Function(sourceEntity) sourceEntity.ReturnMethodID) _
                    .Any()
        End Using
    End Function
#End Region

#Region " IsDocumentSourceNameUsed "
    ''' <summary>
    ''' Works like IsDocumentReturnMethodNameUsed: a name match only counts when it belongs to a
    ''' source other than sourceIdToIgnore.
    ''' </summary>
    Public Function IsDocumentSourceNameUsed(ByVal sourceName As String, ByVal sourceIdToIgnore As Integer) As Boolean
        Using context = New BrateNoDataContext(_connectionString)
            Return context.SourceEntities _
                .Where(Function(sourceEntity) sourceEntity.SourceName = sourceName _
                    AndAlso sourceEntity.SourceID <> sourceIdToIgnore) _
                    .Select(Function(sourceEntity) sourceEntity.SourceID) _
                    .Any()
        End Using
    End Function
#End Region

#Region "IsDocumentRelatedToProtectedDocument"
    ''' <summary>
    ''' Returns True when at least one document that lists documentId as related has an instrument
    ''' marked protected.
    ''' </summary>
    Public Function IsDocumentRelatedToProtectedDocument(ByVal documentId As Integer) As Boolean
        Dim isProtected As Boolean = False
        Using context = New BrateNoDataContext(_connectionString)
            ' In these rows documentId sits on the related side, and each row's DocumentId names a
            ' document that includes it.
            Dim relatedDocuments = context.RelatedDocumentEntities.Where(Function(rd) rd.RelatedDocumentId = documentId).Select(Function(rd) rd).ToList()
            For Each relatedDocument As RelatedDocumentEntity In relatedDocuments
                Dim includedDocumentId = relatedDocument.DocumentId
                ' Reaches the instruments through the DocumentInstrumentEntities link table. An
                ' including document with no instrument links produces an empty sequence, so it
                ' adds nothing.
                If (From de In context.DocumentEntities.Where(Function(x) x.DocumentId = includedDocumentId)
                    Join di In context.DocumentInstrumentEntities On de.DocumentId Equals di.DocumentId
                    Join ie In context.InstrumentEntities On di.InstrumentId Equals ie.InstrumentId
                    Select ie).Any(Function(i) i.IsProtected) Then
                    isProtected = True
                End If
            Next
        End Using
        ' Stays False when no relation rows point at documentId.
        Return isProtected
    End Function
#End Region

#Region " IsDocumentInPublicPrintQueue "
    ''' <summary>
    ''' Any queue item whose ItemID equals documentId counts, whichever queue holds it.
    ''' </summary>
    Public Function IsDocumentInPublicPrintQueue(ByVal documentId As Integer) As Boolean
        Using context = New BrateNoDataContext(_connectionString)
            Return context.PrintQueueItemEntities _
                .Where(Function(printQueue) printQueue.ItemID = documentId) _
                .Select(Function(printQueue) printQueue.PrintQueueID) _
                .Any()
        End Using
    End Function

    ''' <summary>
    ''' Joins queue items to documents on ItemID. The result is True if any document of the receipt
    ''' is queued, and False for a receipt with no documents.
    ''' </summary>
    Public Function IsAnyReceiptDocumentInPublicPrintQueue(ByVal receiptId As Integer) As Boolean
        Using context = New BrateNoDataContext(_connectionString)
            Return (From printQueue In context.PrintQueueItemEntities
                    Join documents In context.DocumentEntities On printQueue.ItemID Equals documents.DocumentId
                    Where (documents.ReceiptId = receiptId)
                    Select printQueue.PrintQueueID).Any()
        End Using
    End Function
#End Region

#Region " UpdateDocumentInstrument "
    ''' <summary>
    ''' Updates Document Instrument Record
    ''' </summary>
    Public Sub UpdateDocumentInstrument(
                    ByVal docInstrument As DocumentInstrumentEntity,
                    Optional outsideContext As BrateNoDataContext = Nothing)
        ' A caller's context keeps its ownership and lifetime with the caller. Without one, a
        ' private context is created and disposed as soon as the update returns.
        If outsideContext Is Nothing Then
            Using context As New BrateNoDataContext(_connectionString)
                _UpdateDocumentInstrument(docInstrument, context)
            End Using
        Else
            _UpdateDocumentInstrument(docInstrument, outsideContext)
        End If
    End Sub
#End Region

End Class
End Namespace
