' Reads which classes each document belongs to by joining document-class rows with class rows in a
' new data context per call, and returns them as flat DocumentClass objects. The connection string
' comes from application settings or from the caller. Ids are queried in batches of up to 1000.
' Results are appended batch by batch, sorted by document id within each batch.
Imports System.Data.Entity
Imports System.Data.Entity.Core
Imports System.Data.Entity.Infrastructure
Imports System.Data.Entity.Validation
Imports System.Diagnostics.CodeAnalysis
Imports BrateNo.Common.Entities
Imports BrateNo.Common.POCO
Imports BrateNo.DataAccess.Data

Namespace DAL
    Public Class DocumentClassDal

        ''' <summary>
        ''' holds the connection string, configured in <c>app.config</c>.
        ''' </summary>
        Private ReadOnly _connectionString As String

        <ExcludeFromCodeCoverage>
        Public Sub New()
            Me._connectionString = My.Settings.PrimaryConnectionString
        End Sub

        <ExcludeFromCodeCoverage>
        Public Sub New(connectionString As String)
            Me._connectionString = connectionString
        End Sub

        ''' <summary>
        ''' Throws if documentIds is Nothing because Count is read. An empty list skips the loop and
        ''' returns an empty list.
        ''' </summary>
        Public Function GetClassesByDocumentId(documentIds As List(Of Integer)) As List(Of DocumentClass)
            Dim returnList = New List(Of DocumentClass)()
            Using db = New BrateNoDataContext(_connectionString)
                Dim batchIds As List(Of Integer)
                Dim docIds = New List(Of Integer)()
                Dim docIdsCount = documentIds.Count
                Dim currentCount = 0
                ' Works on a copy so that RemoveRange below leaves the caller's list unchanged.
                docIds.AddRange(documentIds)
                While currentCount < docIdsCount
                    ' Taking 1k in every iteration
                    ' Instead of one SQL-call for every documentid -> much much faster the greater the input-list
                    batchIds = docIds.Take(1000).ToList()
                    ' With 2500 ids the batches are 1000, 1000 and 500, and the loop stops once
                    ' currentCount reaches 2500.
                    currentCount += batchIds.Count
                    docIds.RemoveRange(0, batchIds.Count)
                    ' The join is inner, so documents without a matching class row add nothing.
                    returnList.AddRange((From docClass In db.DocumentClassEntities
                                         Join foundClass In db.ClassEntities On docClass.ClassId Equals _
                                             foundClass.ClassId
                                         Order By docClass.DocumentId
                                         Where batchIds.Contains(docClass.DocumentId)
                                         Select New DocumentClass() With {
                                             .DocumentId = docClass.DocumentId,
                                             .ClassID = docClass.ClassId,
                                             .ClassName = If(foundClass Is Nothing, String.Empty, foundClass.ClassName)
                                             }).ToList())
                End While
            End Using
            Return returnList
        End Function

    End Class
End Namespace
