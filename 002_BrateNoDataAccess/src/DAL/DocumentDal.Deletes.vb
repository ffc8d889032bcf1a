Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Resources
Imports BrateNo.DataAccess.Data
Imports System.Data.Entity
Imports System.Data.SqlClient

Namespace DAL
Partial Public Class DocumentDal

#Region "Delete"

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NotUsed)>
    Public Sub DeleteDocumentLegals(documentId As Integer)
        Using db = New BrateNoDataContext(_connectionString)
            Dim sql = "DELETE FROM Legals where DocID = @p0"
            db.Database.ExecuteSqlCommand(sql, documentId)
        End Using
    End Sub

    ''' <summary>
    ''' Removes the document's Parties rows, with a second statement form that also filters by party
    ''' type.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NotUsed)>
    Public Sub DeleteDocumentParties(ByVal documentId As Integer, Optional partyType As PartyTypes = Nothing)
        Using db = New BrateNoDataContext(_connectionString)
            Dim sql = ""
            If (IsNothing(partyType)) Then
                sql = "DELETE FROM Parties where DocID = @p0"
            Else
                sql = "DELETE FROM Parties where DocID = @p0 AND PartyType = @p1"
            End If
            ' ExecuteSqlCommand binds the trailing arguments to @p0 and @p1 in order.
            db.Database.ExecuteSqlCommand(sql, documentId, CInt(partyType))
        End Using
    End Sub

    ''' <summary>
    ''' The rows removed are the document's AssessorNumbers rows.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NotUsed)>
    Public Sub DeleteDocumentParcels(documentId As Integer)
        Using db = New BrateNoDataContext(_connectionString)
            Dim sql = "DELETE FROM AssessorNumbers where DocID = @p0"
            db.Database.ExecuteSqlCommand(sql, documentId)
        End Using
    End Sub

    ''' <summary>
    ''' The id is a Long here, while the other deletes take an Integer.
    ''' </summary>
    Public Sub DeletePT55RecordsAndPT55PartyNames(ByVal documentId As Long)
        Using db = New BrateNoDataContext(_connectionString)
            ' This raw SQL delete runs at once, outside change tracking, before any name rows are
            ' removed.
            Dim sql = "DELETE FROM PT55 where DocID = @p0"
            db.Database.ExecuteSqlCommand(sql, documentId)
            ' Only the PT55 name rows of the document's parties are removed; the party rows
            ' themselves stay.
            Dim partyEntities As List(Of PartyEntity) = (From p In db.PartyEntities
                                                         Where p.DocumentId = documentId
                                                         Select p).ToList()
            For Each pt55Party As PartyEntity In partyEntities
                ' SingleOrDefault throws if a party has more than one PT55 name row, and it
                ' returns Nothing when the party has none.
                Dim pt55PartyName As Pt55PartyNameEntity = (From pn In db.Pt55PartyNameEntities
                                                            Where pn.PartyId = pt55Party.PartyId
                                                            Select pn).SingleOrDefault()
                If (pt55PartyName IsNot Nothing) Then
                    db.Pt55PartyNameEntities.Remove(pt55PartyName)
                    ' Each removal is saved on its own, so a failure partway leaves earlier
                    ' removals saved.
                    db.SaveChanges()
                End If
            Next
        End Using
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NotUsed)>
    Public Sub DeleteDocumentRelatedDocs(documentId As Integer)
        Using db = New BrateNoDataContext(_connectionString)
            Dim sql = "DELETE FROM RelatedDocs where DocID = @p0"
            db.Database.ExecuteSqlCommand(sql, documentId)
        End Using
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.UncoveredCatch)>
    Public Function DeleteDocumentEntityWithRelatedEntities(ByVal documentId As Integer, currentUserId As Integer, machineName As String, Optional ByVal deleteImageFiles As Boolean = False, Optional context As BrateNoDataContext = Nothing) As Boolean
        ' With a caller's context, the caller owns both the context and any transaction. Nothing
        ' is committed or disposed here.
        If (Not (context Is Nothing)) Then
            ' Any exception is turned into False. Work already done on the caller's context stays
            ' for the caller to commit or roll back.
            Try
                _DeleteDocumentsWithChildren(context, documentId, deleteImageFiles, currentUserId, machineName)
                Return True
            Catch ex As Exception
                Return False
            End Try
        End If

        ' A context is opened and disposed here only when the caller supplied none.
        Using db As BrateNoDataContext = New BrateNoDataContext(_connectionString)
            ' Without a caller's context, all child deletes share one transaction, so a failure
            ' rolls back every step.
            Using tran As DbContextTransaction = db.Database.BeginTransaction()
                Try
                    _DeleteDocumentsWithChildren(db, documentId, deleteImageFiles, currentUserId, machineName)
                    tran.Commit()
                    Return True
                Catch ex As Exception
                    tran.Rollback()
                    Return False
                End Try
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Removes one return method by id through change tracking. Unlike the raw SQL deletes, it
    ''' loads the row first.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CompilerGenerated)>
    Public Sub DeleteReturnMethod(returnMethodID As Integer)
        Using db As BrateNoDataContext = New BrateNoDataContext(_connectionString)
            ' SingleOrDefault throws if more than one row shares the id.
            Dim returnMethod As ReturnMethodEntity = (From returnMethodEntity In db.ReturnMethodEntities
                                                      Where returnMethodEntity.ReturnMethodID = returnMethodID
                                                      Select returnMethodEntity).SingleOrDefault()
            ' A missing id is a no-op rather than an error.
            If (returnMethod IsNot Nothing) Then
                db.ReturnMethodEntities.Remove(returnMethod)
                db.SaveChanges()
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Follows the same load, remove and save steps as DeleteReturnMethod, applied to a source row.
    ''' A missing id does nothing.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NotUsed)>
    Public Sub DeleteSource(sourceID As Integer)
        Using db As BrateNoDataContext = New BrateNoDataContext(_connectionString)
            Dim source As SourceEntity = (From sourceEntity In db.SourceEntities
                                          Where sourceEntity.SourceID = sourceID
                                          Select sourceEntity).SingleOrDefault()
            If (source IsNot Nothing) Then
                db.SourceEntities.Remove(source)
                db.SaveChanges()
            End If
        End Using
    End Sub

#End Region


    Public Function DoesDocumentExist(documentIdToCheck As Integer) As Boolean
        Using db As BrateNoDataContext = New BrateNoDataContext(_connectionString)
            ' SingleOrDefault on the projected Integer gives 0 when no row matches, so 0 is read
            ' as not found.
            Dim documentId = (From documentEntity In db.DocumentEntities
                              Where documentEntity.DocumentId = documentIdToCheck
                              Select id = documentEntity.DocumentId).SingleOrDefault()
            Return documentId <> 0
        End Using
    End Function

End Class
End Namespace
