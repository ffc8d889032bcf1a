' Registers a security key for managing eRequest PDF field value option sets in the Maintenance
' key group. Up inserts the key row and Down deletes it by KeyID. UpdateDescriptions reports the
' change with the release tag.
Imports System.Data.Entity.Migrations
Imports BrateNo.Common.POCO

Namespace Migrations
    Partial Public NotInheritable Class AddERequestPdfOptionSetKey
        Inherits DbMigration
        Implements IDBUpdate

        Private Const RELEASE_VERSION As String = "2023.4.0.0"

        ''' <summary>
        ''' Builds a new one-entry list on every read, pairing the change note with RELEASE_VERSION.
        ''' </summary>
        Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim _description As New List(Of DBUpdate)
                _description.Add(New DBUpdate("Added new security key for eRequest PDF field value option set management.", RELEASE_VERSION))

                Return _description
            End Get
        End Property

        Public Overrides Sub Up()
            ' The INSERT...SELECT copies KeyGroupID from KeyGroups, so it adds one row per group
            ' named Maintenance and none if no such group exists.
            Sql("INSERT INTO [dbo].[Keys] ([KeyID], [KeyGroupID], [KeyName], [Description], [Warning]) SELECT 'manage_erequestpdf_field_value_option_sets', KeyGroupID, 'Manage eRequest PDF Field Value Option Sets', '', 0 FROM KeyGroups WHERE GroupName = 'Maintenance'")
        End Sub

        Public Overrides Sub Down()
            Sql("DELETE FROM [dbo].[KEYS] WHERE KeyID = 'manage_erequestpdf_field_value_option_sets'")
        End Sub
    End Class
End Namespace
