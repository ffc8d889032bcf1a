' Adds two reporting security keys. Up creates rep_doc_report and grants it to every role, then
' creates rep_abstract_death with no role grants. Down deletes the grants and keys for both,
' grants first.
Imports System.Data.Entity.Migrations
Imports BrateNo.Common.POCO

Namespace Migrations
'2017.4.6.0 RELEASE----------------------------------------------------------
    Partial Public NotInheritable Class _2017_4_6
        Inherits DbMigration
        Implements IDBUpdate
        Private Const RELEASE_VERSION As String = "2017.4.6.0"

        Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim descriptions As New List(Of DBUpdate)
                descriptions.Add(New DBUpdate("Adding Run Document Report security key", RELEASE_VERSION))
                descriptions.Add(New DBUpdate("Setting Run Document Report security", RELEASE_VERSION))
                descriptions.Add(New DBUpdate("Setting Run Abstract of Death Report security", RELEASE_VERSION))
                Return descriptions
            End Get
        End Property

        Public Overrides Sub Up()
            Sql("INSERT INTO [dbo].[Keys] ([KeyID], [KeyGroupID], [KeyName], [Description], [Warning]) SELECT 'rep_doc_report', KeyGroupID, 'Run Document Report', '', 0 FROM KeyGroups WHERE GroupName = 'Reporting'")
            ' Selecting from Roles gives one grant row per role, so every role that exists now
            ' gets the key; roles created later do not.
            Sql("INSERT INTO [dbo].[RoleKeys] ([RoleId], [KeyId]) SELECT RoleID, 'rep_doc_report' FROM Roles")

            ' This key gets no RoleKeys rows here, so no role holds it until it is granted
            ' elsewhere.
            Sql("INSERT INTO [dbo].[Keys] ([KeyID], [KeyGroupID], [KeyName], [Description], [Warning]) SELECT 'rep_abstract_death', KeyGroupID, 'Run Abstract of Death Report', '', 0 FROM KeyGroups WHERE GroupName = 'Reporting'")
        End Sub

        Public Overrides Sub Down()
            Sql("DELETE FROM [dbo].[RoleKeys] WHERE KeyID = 'rep_doc_report'")
            Sql("DELETE FROM [dbo].[Keys] WHERE KeyID = 'rep_doc_report'")

            ' No grants for rep_abstract_death come from Up, but this removes any that were added
            ' later.
            Sql("DELETE FROM [dbo].[RoleKeys] WHERE KeyID = 'rep_abstract_death'")
            Sql("DELETE FROM [dbo].[Keys] WHERE KeyID = 'rep_abstract_death'")
        End Sub
    End Class
End Namespace
