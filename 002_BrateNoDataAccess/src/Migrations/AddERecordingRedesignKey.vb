' Registers a security key named eRecording_AllowToggleRedesign under the eRecording key group,
' and Down removes the key along with any role grants of it. UpdateDescriptions supplies the
' release note shown for this update.
Imports System.Data.Entity.Migrations
Imports BrateNo.Common.POCO

Namespace Migrations

    Public NotInheritable Class AddERecordingRedesignKey
        Inherits DbMigration
        Implements IDBUpdate

        Private Const RELEASE_VERSION As String = "2021.4.0.0"

        Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim descriptions As New List(Of DBUpdate)
                descriptions.Add(New DBUpdate("Added new security key for toggling new forms in eRecording", RELEASE_VERSION))
                Return descriptions
            End Get
        End Property

        Public Overrides Sub Up()
            ' The group ID is read from KeyGroups inside the same statement. If no group is named
            ' eRecording, nothing is inserted and no error is raised.
            Sql("INSERT INTO [dbo].[Keys] ([KeyID], [KeyGroupID], [KeyName], [Description], [Warning]) SELECT 'eRecording_AllowToggleRedesign', KeyGroupID, 'Allow toggling eRecording redesign', '', 0 FROM KeyGroups WHERE GroupName = 'eRecording'")
        End Sub

        Public Overrides Sub Down()
            ' RoleKeys rows are deleted first, so no role grant still names the key when the key
            ' itself is removed.
            Sql("DELETE FROM [dbo].[RoleKeys] WHERE KeyID = 'eRecording_AllowToggleRedesign'")
            Sql("DELETE FROM [dbo].[KEYS] WHERE KeyID = 'eRecording_AllowToggleRedesign'")
        End Sub

    End Class

End Namespace
