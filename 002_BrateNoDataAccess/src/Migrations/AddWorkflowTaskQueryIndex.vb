' Creates a nonclustered index on EventLog for workflow task queries and drops it on rollback. Up
' builds the CREATE INDEX text line by line in a StringBuilder and queues it as one SQL operation.
' The Id and Target properties place the migration in Entity Framework's history, and
' UpdateDescriptions reports it under release 2024.3.1.8.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources
Imports System.Text

Namespace Migrations
    <GeneratedCode("EntityFramework.Migrations", "6.5.1")>
    Public NotInheritable Class AddWorkflowTaskQueryIndex
        Inherits DbMigration
        Implements IDBUpdate
        Implements IMigrationMetadata

        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(AddWorkflowTaskQueryIndex))

        Private Const RELEASE_VERSION As String = "2024.3.1.8"

        Public ReadOnly Property UpdateDescriptions As List(Of Common.POCO.DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim result As New List(Of Common.POCO.DBUpdate)
                result.Add(New Common.POCO.DBUpdate(
                           "Added index to EventLogs table to help with workflow queries.", RELEASE_VERSION))
                Return result
            End Get
        End Property

        Public Overrides Sub Up()
            Dim statement As StringBuilder = New StringBuilder

            ' With keys ordered WorkflowTaskID, ItemID, EventDateTime, a query fixing
            ' WorkflowTaskID, or both it and ItemID, can seek into the index and read matches
            ' already sorted by EventDateTime. A filter on ItemID alone cannot seek on it.
            statement.AppendLine("CREATE NONCLUSTERED INDEX [IX_WorkflowTaskQuery] ON [dbo].[EventLog]")
            statement.AppendLine("(")
            statement.AppendLine("[WorkflowTaskID] ASC, ")
            statement.AppendLine("[ItemID] ASC, ")
            statement.AppendLine("[EventDateTime] ASC ")
            ' DROP_EXISTING = OFF fails if an index of this name exists; ONLINE = OFF holds locks
            ' on EventLog during the build.
            statement.AppendLine(")WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, SORT_IN_TEMPDB = OFF, DROP_EXISTING = OFF, ONLINE = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY];")

            Me.Sql(statement.ToString())
        End Sub

        Public Overrides Sub Down()
            Me.Sql("DROP INDEX [IX_WorkflowTaskQuery] ON [dbo].[EventLog]")
        End Sub


        Private ReadOnly Property IMigrationMetadata_Id As String Implements IMigrationMetadata.Id
            Get
                Return "202408261628345_2024_3_1_8_1"
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Source As String Implements IMigrationMetadata.Source
            Get
                Return Nothing
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Target As String Implements IMigrationMetadata.Target
            Get
                Return Resources.GetString("Target")
            End Get
        End Property
    End Class

End Namespace
