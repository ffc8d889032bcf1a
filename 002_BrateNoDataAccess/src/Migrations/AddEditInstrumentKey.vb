' Adds a security key for editing eRecording instruments to Keys, under the eRecording key group,
' and removes it with any role grants on rollback. The Id and Target properties place it in Entity
' Framework's migration history; UpdateDescriptions reports it for the 2024.4 release.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources
Imports System.Text

Namespace Migrations
    <GeneratedCode("EntityFramework.Migrations", "6.5.1")>
    Public NotInheritable Class AddEditInstrumentKey
        Inherits DbMigration
        Implements IDBUpdate
        Implements IMigrationMetadata

        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(AddEditInstrumentKey))

        Private Const RELEASE_VERSION As String = "2024.4.0.0"

        Public ReadOnly Property UpdateDescriptions As List(Of Common.POCO.DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim result As New List(Of Common.POCO.DBUpdate)
                result.Add(New Common.POCO.DBUpdate(
                           "Added security key for editing Instrument in eRecording.", RELEASE_VERSION))
                Return result
            End Get
        End Property

        Public Overrides Sub Up()
            ' INSERT ... SELECT takes KeyGroupID from KeyGroups by group name. If no group is
            ' named eRecording, nothing is inserted and no error is raised. If several groups
            ' match, one key row is inserted per match.
            Sql("INSERT INTO [dbo].[Keys] ([KeyID], [KeyGroupID], [KeyName], [Description], [Warning]) SELECT 'eRecording_AllowEditInstrument', KeyGroupID, 'Edit eRecording Instrument', '', 0 FROM KeyGroups WHERE GroupName = 'eRecording'")
        End Sub

        Public Overrides Sub Down()
            ' Role grants are deleted before the key itself, so no RoleKeys row is left naming a
            ' key that no longer exists.
            Sql("DELETE FROM [dbo].[RoleKeys] WHERE KeyID = 'eRecording_AllowEditInstrument'")
            Sql("DELETE FROM [dbo].[Keys] WHERE KeyID = 'eRecording_AllowEditInstrument'")
        End Sub

        Private ReadOnly Property IMigrationMetadata_Id As String Implements IMigrationMetadata.Id
            Get
                Return "202409192002587_2024_4_6_0_3"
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
