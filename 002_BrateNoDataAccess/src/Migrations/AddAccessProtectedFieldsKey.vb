' Registers a security key for access to protected field information under the Documents key
' group, and removes it again on rollback. UpdateDescriptions supplies a one-line release note
' tagged with RELEASE_VERSION.
Imports System.Data.Entity.Migrations

Namespace Migrations
    Partial Public Class AddAccessProtectedFieldsKey
        Inherits DbMigration
        Implements IDBUpdate

        Const RELEASE_VERSION = "2025.1.0.0"

        Public Overrides Sub Up()
            ' The INSERT ... SELECT adds one key row for each KeyGroups row named Documents. If
            ' that group is missing, nothing is inserted and no error is raised.
            Sql("INSERT INTO [dbo].[Keys] ([KeyID], [KeyGroupID], [KeyName], [Description], [Warning]) SELECT 'doc_access_protected_fields', KeyGroupID, 'Access Protected Fields', '', 0 FROM KeyGroups WHERE GroupName = 'Documents'")
        End Sub

        Public Overrides Sub Down()
            ' Role assignments for the key are deleted before the key itself, so no RoleKeys row
            ' is left referring to the removed ID.
            Sql("DELETE FROM [dbo].[RoleKeys] WHERE KeyID = 'doc_access_protected_fields'")
            Sql("DELETE FROM [dbo].[Keys] WHERE KeyID = 'doc_access_protected_fields'")
        End Sub

        Public ReadOnly Property UpdateDescriptions As List(Of Common.POCO.DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim sList As New List(Of Common.POCO.DBUpdate)

                sList.Add(New Common.POCO.DBUpdate("Added security key for accessing protected field information on Documents.", RELEASE_VERSION))

                Return sList
            End Get
        End Property
    End Class
End Namespace
