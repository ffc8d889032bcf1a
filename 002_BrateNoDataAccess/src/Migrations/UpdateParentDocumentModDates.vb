' Sets LastModDateTime to the current time on parent documents that have a related document whose
' DocNumber appears on more than one Documents row. Down runs no SQL, so the earlier timestamps
' are not restored.
Imports System.Data.Entity.Migrations
Imports BrateNo.Common.POCO
Imports System.Text

Namespace Migrations

    Public NotInheritable Class UpdateParentDocumentModDates
        Inherits DbMigration
        Implements IDBUpdate

        Private Const RELEASE_VERSION As String = "2022.1.0.0"

        Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim descriptions As New List(Of DBUpdate)
                descriptions.Add(New DBUpdate("Running query to update LastModDateTime on some parent documents of related documents", RELEASE_VERSION))
                Return descriptions
            End Get
        End Property

        Public Overrides Sub Up()
            Dim str As New StringBuilder
            str.AppendLine("UPDATE Documents ")
            str.AppendLine("SET LastModDateTime = GetDate() ")
            ' Example: suppose DocNumber A1 appears on two Documents rows, and one of those rows
            ' is the RelatedDocId of a RelatedDocs row with DocId 5. Document 5 then gets
            ' GetDate(). A parent whose related documents all have unique numbers is left
            ' unchanged.
            str.AppendLine("WHERE DocId In ")
            str.AppendLine("(SELECT rd.DocId FROM RelatedDocs rd ")
            str.AppendLine("JOIN Documents d on rd.RelatedDocId = d.DocID ")
            str.AppendLine("WHERE d.DocNumber IN ")
            str.AppendLine("(SELECT DocNumber FROM ")
            str.AppendLine("(SELECT DocNumber, COUNT(*) occurrences ")
            str.AppendLine("FROM Documents ")
            str.AppendLine("GROUP BY DocNumber ")
            str.AppendLine("HAVING COUNT(*) > 1) a)); ")
            Sql(str.ToString)

        End Sub

        Public Overrides Sub Down()
        End Sub

    End Class

End Namespace
