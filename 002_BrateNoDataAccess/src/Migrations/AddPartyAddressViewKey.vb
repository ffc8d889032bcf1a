' Adds the security key doc_allow_show_party_addresses to the Keys table under the Documents key
' group. Down deletes that key together with any role assignments of it. No schema changes are
' made, because both directions run plain SQL.
Imports System.Data.Entity.Migrations

Namespace Migrations
<System.CodeDom.Compiler.GeneratedCode("EntityFramework.Migrations", "6.2.0-61023")>
Public NotInheritable Class AddPartyAddressViewKey
    Inherits DbMigration
    Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata
    Implements IDBUpdate

    Private ReadOnly Resources As New System.Resources.ResourceManager(GetType(AddPartyAddressViewKey))

    Private Const RELEASE_VERSION As String = "2019.2.0.0"
    Public ReadOnly Property UpdateDescriptions As List(Of Common.POCO.DBUpdate) Implements IDBUpdate.UpdateDescriptions
        Get
            Dim descriptions As New List(Of Common.POCO.DBUpdate)
            ' The text and the release string are what UpdateDescriptions reports; they play no
            ' part in the SQL that Up and Down run.
            descriptions.Add(New Common.POCO.DBUpdate("Added new security key for viewing party addresses", RELEASE_VERSION))
            Return descriptions
        End Get
    End Property
    Private ReadOnly Property System_Data_Entity_Migrations_Infrastructure_IMigrationMetadata_Id() As String Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata.Id
        Get
            Return "201903122234188_2019_2_6_3"
        End Get
    End Property

    Private ReadOnly Property System_Data_Entity_Migrations_Infrastructure_IMigrationMetadata_Source() As String Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata.Source
        Get
            Return Nothing
        End Get
    End Property

    Private ReadOnly Property System_Data_Entity_Migrations_Infrastructure_IMigrationMetadata_Target() As String Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata.Target
        Get
            Return Resources.GetString("Target")
        End Get
    End Property

    Public Overrides Sub Up()
        ' INSERT … SELECT writes one Keys row for each KeyGroups row whose GroupName is
        ' 'Documents' and takes that group's KeyGroupID. If no such group exists, nothing is
        ' inserted and the migration still completes. Description is left empty and Warning is set
        ' to 0.
        Sql("INSERT INTO [dbo].[Keys] ([KeyID], [KeyGroupID], [KeyName], [Description], [Warning]) SELECT 'doc_allow_show_party_addresses', KeyGroupID, 'Allow Show Party Addresses', '', 0 FROM KeyGroups WHERE GroupName = 'Documents'")
    End Sub

    Public Overrides Sub Down()
        ' Role assignments are deleted before the key, so no RoleKeys row is left naming a KeyID
        ' that has gone from Keys.
        Sql("DELETE FROM RoleKeys WHERE KeyID = 'doc_allow_show_party_addresses'")
        Sql("DELETE FROM Keys WHERE KeyID = 'doc_allow_show_party_addresses'")
    End Sub

End Class
End Namespace
