' Adds a required text column, QueueStartStampSetXML, to dbo.ePackageAnnotations and restates the
' binary QueueStartAnnotationData column that AddQueueStartAnnotationData created, as an Entity
' Framework 6 migration. Down removes only the new text column.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources
Imports BrateNo.Common.POCO

Namespace Migrations

    <GeneratedCodeAttribute("EntityFramework.Migrations", "6.4.4")> _
    Public NotInheritable Class AddQueueStartStampSetXml
        Inherits DbMigration
        Implements IMigrationMetadata, IDBUpdate

        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(AddQueueStartStampSetXml))
        Const RELEASE_VERSION As String = "2024.1.4.3"

        Private ReadOnly Property IMigrationMetadata_Id() As String Implements IMigrationMetadata.Id
            Get
                ' This Id sorts after AddQueueStartAnnotationData's, so that column already exists
                ' when the AlterColumn below runs.
                Return "202403221605467_2024_1_4_3_2"
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Source() As String Implements IMigrationMetadata.Source
            Get
                Return Nothing
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Target() As String Implements IMigrationMetadata.Target
            Get
                Return Resources.GetString("Target")
            End Get
        End Property

        ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim updates As List(Of DBUpdate) = New List(Of DBUpdate)()
                updates.Add(New DBUpdate($"Added column to ePackageAnnotations to track stamp burning data when opened in queue.", RELEASE_VERSION))

                Return updates

            End Get
        End Property

        Public Overrides Sub Up()
            ' The column is NOT NULL and has no default value. On SQL Server, EF's generator adds
            ' a default for the type to the statement, so rows already in the table receive a
            ' value instead of failing the NOT NULL check.
            AddColumn("dbo.ePackageAnnotations", "QueueStartStampSetXML", Function(c) c.String(nullable:=False))
            ' Declares the same shape that AddQueueStartAnnotationData gave the column, so it
            ' remains a nullable binary column.
            AlterColumn("dbo.ePackageAnnotations", "QueueStartAnnotationData", Function(c) c.Binary())
        End Sub

        Public Overrides Sub Down()
            ' The annotation column is not touched here, because Up kept it in its earlier shape.
            DropColumn("dbo.ePackageAnnotations", "QueueStartStampSetXML")
        End Sub
    End Class
End Namespace
