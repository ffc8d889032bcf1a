' Registers a security key for redacting Historical Index images, and can remove it again. Up
' inserts the key under the existing Historical Index key group. Down removes any role assignments
' of that key and then the key itself. The class also reports its migration identity to Entity
' Framework and a change note tagged with RELEASE_VERSION through IDBUpdate.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources
Imports BrateNo.Common.POCO

Namespace Migrations
    <GeneratedCode("EntityFramework.Migrations", "6.4.4")>
    Public NotInheritable Class AddHistoricalIndexRedactionKeyMigration
        Inherits DbMigration
        Implements IMigrationMetadata
        Implements IDBUpdate

        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(AddHistoricalIndexRedactionKeyMigration))

        Private Const RELEASE_VERSION As String = "2024.2.0.0"

        Private ReadOnly Property IMigrationMetadata_Id() As String Implements IMigrationMetadata.Id
            Get
                ' Entity Framework records this Id in its migration history to tell whether the
                ' migration has already run, so it must stay unchanged once applied anywhere.
                Return "202401092254220_2024_1_6_0_4"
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

        Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim updates As New List(Of DBUpdate)
                updates.Add(New DBUpdate("Added security key for redactions in Historical Indexing.",
                            RELEASE_VERSION))
                Return updates
            End Get
        End Property

        Public Overrides Sub Up()
            ' INSERT ... SELECT adds one key row for each KeyGroups row named 'Historical Index';
            ' if no such group exists, nothing is inserted and no error is raised.
            Sql("INSERT INTO [dbo].[Keys] ([KeyID], [KeyGroupID], [KeyName], [Description], [Warning]) SELECT 'hi_redact_image', KeyGroupID, 'Redact Historical Index Images', '', 0 FROM KeyGroups WHERE GroupName = 'Historical Index'")
        End Sub

        Public Overrides Sub Down()
            ' RoleKeys rows that refer to the key are deleted first, so no role assignment is left
            ' pointing at a removed key.
            Sql("DELETE FROM [dbo].[RoleKeys] WHERE KeyID = 'hi_redact_image'")
            Sql("DELETE FROM [dbo].[Keys] WHERE KeyID = 'hi_redact_image'")
        End Sub
    End Class
End Namespace
