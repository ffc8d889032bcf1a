' Adds a nullable binary column, QueueStartAnnotationData, to dbo.ePackageAnnotations as an Entity
' Framework 6 migration, and drops it again on downgrade. IDBUpdate reports one description tagged
' with RELEASE_VERSION, while IMigrationMetadata gives EF the Id and stored model it uses to order
' and check the step.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources
Imports BrateNo.Common.POCO

Namespace Migrations

    <GeneratedCodeAttribute("EntityFramework.Migrations", "6.4.4")> _
    Public NotInheritable Class AddQueueStartAnnotationData
        Inherits DbMigration
        Implements IMigrationMetadata, IDBUpdate

        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(AddQueueStartAnnotationData))
        Const RELEASE_VERSION As String = "2024.1.4.3"

        Private ReadOnly Property IMigrationMetadata_Id() As String Implements IMigrationMetadata.Id
            Get
                Return "202403211810158_2024_1_4_3_1"
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Source() As String Implements IMigrationMetadata.Source
            Get
                Return Nothing
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Target() As String Implements IMigrationMetadata.Target
            Get
                ' Reads the stored model snapshot from the resource set named after this class. EF
                ' compares it with the current model to detect pending changes.
                Return Resources.GetString("Target")
            End Get
        End Property

        ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                ' A new list is built on every read, so a caller that edits it does not affect
                ' later reads.
                Dim updates As List(Of DBUpdate) = New List(Of DBUpdate)()
                updates.Add(New DBUpdate($"Added column to ePackageAnnotations to track annotation data when opened in queue.", RELEASE_VERSION))

                Return updates

            End Get
        End Property

        Public Overrides Sub Up()
            ' With no nullability given, Binary() is nullable, so existing rows get NULL and need
            ' no default.
            AddColumn("dbo.ePackageAnnotations", "QueueStartAnnotationData", Function(c) c.Binary())
        End Sub

        Public Overrides Sub Down()
            ' Dropping the column discards any stored annotation data.
            DropColumn("dbo.ePackageAnnotations", "QueueStartAnnotationData")
        End Sub
    End Class
End Namespace
