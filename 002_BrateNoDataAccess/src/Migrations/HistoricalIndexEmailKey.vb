' A migration that adds one permission key to the Keys table under the 'Historical Index' key
' group, and reports it through IDBUpdate. Down removes the key together with any role assignments
' that use it.
Option Strict Off

Imports System
Imports System.Data.Entity.Migrations
Imports Microsoft.VisualBasic
Imports System.Collections.Generic
Imports BrateNo.Common.POCO

Namespace Migrations
    Public NotInheritable Class HistoricalIndexEmailKey
        Inherits DbMigration
        Implements IDBUpdate

        Private Const RELEASE_VERSION As String = "2025.2.0.0"

        ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim result As New List(Of DBUpdate)

                result.Add(New DBUpdate("Added security key for emailing in Historical Indexing.", RELEASE_VERSION))
                Return result
            End Get
        End Property

        Public Overrides Sub Up()
            ' The INSERT ... SELECT adds one row for each KeyGroups row whose GroupName matches.
            ' If the group does not exist, nothing is inserted and no error is raised.
            Sql("INSERT INTO [dbo].[Keys] ([KeyID], [KeyGroupID], [KeyName], [Description], [Warning]) SELECT 'hi_email_image', KeyGroupID, 'Email Historical Index Images', '', 0 FROM KeyGroups WHERE GroupName = 'Historical Index'")
        End Sub

        Public Overrides Sub Down()
            ' RoleKeys rows that name the key are deleted first, so that no role assignment is
            ' left pointing at a key that no longer exists.
            Sql("DELETE FROM [dbo].[RoleKeys] WHERE KeyID = 'hi_email_image'")
            Sql("DELETE FROM [dbo].[Keys] WHERE KeyID = 'hi_email_image'")
        End Sub

    End Class
End Namespace
