' Reads and writes assessor number records through an Entity Framework context. The add, get,
' update and delete methods either open their own context from the stored connection string and
' dispose it afterwards, or run on a caller-supplied context so several calls can share one unit
' of work. Each of these delegates to a matching private method, and every write saves
' immediately. The lookup by number and the batched query by document IDs always open their own
' context.
Imports System.Data.Entity
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.POCO
Imports BrateNo.DataAccess.Data
Imports BrateNo.Common.Entities
Imports MoreLinq
Imports BrateNo.Common

Namespace DAL
Public Class AssessorNumberDal
    ''' <summary>
    ''' Used whenever no outside context is passed, and always by the two lookup queries.
    ''' </summary>
    Private ReadOnly _connectionString As String

    <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
    Public Sub New()
        _connectionString = My.Settings.PrimaryConnectionString
    End Sub

    <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
    Public Sub New(connectionString As String)
        Me._connectionString = connectionString
    End Sub

    Public Sub AddAssessorNumber(assessorNumber As AssessorNumberEntity, Optional outsideContext As BrateNoDataContext = Nothing)
        ' A caller-supplied context is owned by the caller and is never disposed here.
        If outsideContext Is Nothing Then
            Using dbContext = New BrateNoDataContext(_connectionString)
                _AddAssessorNumber(assessorNumber, dbContext)
            End Using
        Else
            _AddAssessorNumber(assessorNumber, outsideContext)
        End If
    End Sub

    Public Function GetAssessorEntity(assessorNumberId As Integer, Optional outsideContext As BrateNoDataContext = Nothing) As AssessorNumberEntity
        If outsideContext Is Nothing Then
            Using dbContext = New BrateNoDataContext(_connectionString)
                ' The entity is returned after its context is disposed, so the caller receives it
                ' detached from any tracking.
                Return _GetAssessorEntity(assessorNumberId, dbContext)
            End Using
        Else
            Return _GetAssessorEntity(assessorNumberId, outsideContext)
        End If
    End Function

    Public Sub DeleteAssessorNumber(assessorNumberId As Integer, Optional outsideContext As BrateNoDataContext = Nothing)
        If outsideContext Is Nothing Then
            Using dbContext = New BrateNoDataContext(_connectionString)
                _DeleteAssessorNumber(assessorNumberId, dbContext)
            End Using
        Else
            _DeleteAssessorNumber(assessorNumberId, outsideContext)
        End If
    End Sub

    Public Sub UpdateAssessorNumber(assessorNumber As AssessorNumberEntity, Optional outsideContext As BrateNoDataContext = Nothing)
        If outsideContext Is Nothing Then
            Using dbContext = New BrateNoDataContext(_connectionString)
                _UpdateAssessorNumber(assessorNumber, dbContext)
            End Using
        Else
            _UpdateAssessorNumber(assessorNumber, outsideContext)
        End If
    End Sub

    ''' <summary>
    ''' Returns 0 when no row matches, because FirstOrDefault yields the default value. If several
    ''' rows match, it returns whichever one the database yields first.
    ''' </summary>
    Public Function GetAssessorNumberID(assessorNumber As String, documentId As Integer) As Integer
        Using dbContext = New BrateNoDataContext(_connectionString)
            Dim anID = (From ane In dbContext.AssessorNumberEntities
                        Where ane.DocumentId = documentId AndAlso ane.AssessorNumber1 = assessorNumber
                        Select ane.AssessorId).FirstOrDefault

            Return anID
        End Using
    End Function

    Public Function GetAssessorNumbersByDocumentId(criteria As AssessorNumberCriteria) As List(Of AssessorNumber)
        Dim result As New List(Of AssessorNumber)

        Using dbContext = New BrateNoDataContext(_connectionString)
            'this allows IN clauses with more than 2000 items
            Dim itemsAdded As Integer = 0
            Dim itemsRemaining = New List(Of Integer)
            itemsRemaining.AddRange(criteria.DocumentIDFilters)
            ' Splits the IDs into queries of at most 1000 to keep each IN list small. For example,
            ' 2500 IDs give batches of 1000, 1000 and 500, with itemsAdded reaching 2500. An empty
            ' filter list runs no query and returns an empty list.
            While itemsAdded < criteria.DocumentIDFilters.Count
                Dim itemsToUse = itemsRemaining.Take(1000).ToList
                itemsAdded += itemsToUse.Count
                itemsRemaining.RemoveRange(0, itemsToUse.Count)
                ' Ordering applies only within one batch; batches are appended in filter order, so
                ' the whole result is not globally sorted.
                Dim part = (From number In dbContext.AssessorNumberEntities
                            Where itemsToUse.Contains(number.DocumentId)
                            Order By number.DocumentId, number.Sort
                            Select New With {number.DocumentId, .Number = number.AssessorNumber1, .AssessorID = number.AssessorId, number.Sort}).ToList

                If criteria.FilterOutBlankAssessorNumber1Records Then
                    ' Filters in memory after fetching. Visual Basic string comparison treats
                    ' Nothing as equal to an empty string, so null numbers are dropped too.
                    part = part.Where(Function(assessorNumber) assessorNumber.Number <> String.Empty).ToList()
                End If

                Dim interim = (From assessor In part Select New AssessorNumber With {.AssessorId = assessor.AssessorID, .DocumentId = assessor.DocumentId, .AssessorNumber1 = assessor.Number, .Sort = assessor.Sort}).ToList
                result.AddRange(interim)
            End While

            If Not criteria.IncludeDuplicates Then
                ' Keeps the first row seen for each number across all documents, so a number
                ' shared by two documents survives only under the earlier one.
                result = result.DistinctBy(Function(item) item.AssessorNumber1).ToList
            End If
        End Using

        Return result
    End Function

    Private Sub _AddAssessorNumber(assessorNumber As AssessorNumberEntity, dbContext As BrateNoDataContext)
        ' Saving here also commits any other pending changes already tracked by a shared outside
        ' context.
        dbContext.AssessorNumberEntities.Add(assessorNumber)
        dbContext.SaveChanges()
    End Sub

    Private Sub _UpdateAssessorNumber(assessorNumber As AssessorNumberEntity, dbContext As BrateNoDataContext)
        dbContext.AssessorNumberEntities.Attach(assessorNumber)
        ' Marking the entity Modified writes every scalar column, not just the changed ones.
        ' Attaching fails if the context already tracks another instance with the same key.
        dbContext.Entry(assessorNumber).State = EntityState.Modified
        dbContext.SaveChanges()
    End Sub

    Private Sub _DeleteAssessorNumber(assessorNumberId As Integer, dbContext As BrateNoDataContext)
        ' SingleOrDefault throws if two rows share the ID; an unknown ID deletes nothing and
        ' raises no error.
        Dim an = dbContext.AssessorNumberEntities.SingleOrDefault(Function(a) a.AssessorId = assessorNumberId)

        If an IsNot Nothing Then
            dbContext.AssessorNumberEntities.Remove(an)
            dbContext.SaveChanges()
        End If
    End Sub

    Private Function _GetAssessorEntity(assessorNumberId As Integer, dbContext As BrateNoDataContext) As AssessorNumberEntity
        Return dbContext.AssessorNumberEntities.SingleOrDefault(Function(a) a.AssessorId = assessorNumberId)
    End Function

End Class
End Namespace
