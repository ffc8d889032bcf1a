' An Entity Framework 6 code-based migration that adds a security key group named eRequests and
' one access key in it, and reports a release-tagged description of the change through IDBUpdate.
' Up inserts the group first so the second statement can look up the group's KeyGroupID by name,
' and Down removes the key before the group, the reverse of Up.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources
Imports BrateNo.Common.POCO

Namespace Migrations
<GeneratedCode("EntityFramework.Migrations", "6.4.4")>
Public NotInheritable Class AddERequestsKeyGroup
    Inherits DbMigration
    Implements IMigrationMetadata
    Implements IDBUpdate

    Private ReadOnly Resources As New ResourceManager(GetType(AddERequestsKeyGroup))

    Const RELEASE_VERSION As String = "2023.2.0.0"

    Private ReadOnly Property IMigrationMetadata_Id() As String Implements IMigrationMetadata.Id
        Get
            ' The timestamp prefix of this Id sets where Entity Framework places the migration in
            ' its ordering and is the value recorded in the migration history table.
            Return "202301202024524_2023_2_2_1"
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
            Return New List(Of DBUpdate) From {
                    New DBUpdate("Added new security key group and key for eRequests.", RELEASE_VERSION)
                   }

        End Get
    End Property

    Public Overrides Sub Up()
        Sql("INSERT INTO [dbo].[KeyGroups] ([GroupName]) VALUES ('eRequests')")
        ' KeyGroupID is read with INSERT ... SELECT rather than written as a literal, so the row
        ' follows whatever identity value the group received; one key row is inserted per
        ' KeyGroups row named eRequests.
        Sql("INSERT INTO [dbo].[Keys] ([KeyID], [KeyGroupID], [KeyName], [Description], [Warning]) SELECT 'erequests_access', KeyGroupID, 'Access eRequests', '', 0 FROM KeyGroups WHERE GroupName = 'eRequests'")
    End Sub

    Public Overrides Sub Down()
        Sql("DELETE FROM [dbo].[KEYS] WHERE KeyID = 'erequests_access'")
        Sql("DELETE FROM [dbo].[KEYGROUPS] WHERE GroupName = 'eRequests'")
    End Sub
End Class
End Namespace
