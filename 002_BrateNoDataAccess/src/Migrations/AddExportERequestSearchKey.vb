' Registers the permission key for exporting eRequest search results as an Entity Framework
' migration. EF orders and records the migration by its Id and Target metadata. It runs Up to
' insert the key into the eRequests group, and Down to remove the key along with any role grants.
' The IDBUpdate list supplies the release note.
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources
Imports BrateNo.Common.POCO

Namespace Migrations
    
    <GeneratedCode("EntityFramework.Migrations", "6.4.4")>
    Public NotInheritable Class AddExportERequestSearchKey
        Inherits DbMigration
        Implements IMigrationMetadata, IDBUpdate
    
        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(AddExportERequestSearchKey))
        
        'Release version stays same for all updates in same release
        Private Const RELEASE_VERSION As String = "2023.4.0.0"

        ReadOnly Property UpdateDescriptions() As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim resultList As New List(Of DBUpdate)

                resultList.Add(New DBUpdate("Added security key for exporting the eRequest search results.", RELEASE_VERSION))

                Return resultList
            End Get
        End Property

        ''' <summary>
        ''' EF orders migrations by comparing their Id strings. This Id sorts before that of
        ''' FixExportERequestSearchKeyName, which updates the key inserted here.
        ''' </summary>
        Private ReadOnly Property IMigrationMetadata_Id() As String Implements IMigrationMetadata.Id
            Get
                Return "202308241802082_2023_4_4_0_7"
            End Get
        End Property
        
        Private ReadOnly Property IMigrationMetadata_Source() As String Implements IMigrationMetadata.Source
            Get
                ' Returning Nothing gives EF no source model, so only the Target snapshot
                ' describes the model.
                Return Nothing
            End Get
        End Property
        
        Private ReadOnly Property IMigrationMetadata_Target() As String Implements IMigrationMetadata.Target
            Get
                Return Resources.GetString("Target")
            End Get
        End Property
        
        Public Overrides Sub Up()
            ' One row is inserted for each group named eRequests; if no such group exists, zero
            ' rows are inserted without error.
            Sql("INSERT INTO [dbo].[Keys] ([KeyID], [KeyGroupID], [KeyName], [Description], [Warning]) SELECT 'erequests_export_erequest_grid', KeyGroupID, 'Export eRequest Search Results', '', 0 FROM KeyGroups WHERE GroupName = 'eRequests'")

        End Sub
        
        Public Overrides Sub Down()
            ' Grants in RoleKeys are deleted first, so the Keys row is removed last and no grant
            ' outlives its key.
            Sql("DELETE FROM [dbo].[RoleKeys] WHERE KeyID = 'erequests_export_erequest_grid'")
            Sql("DELETE FROM [dbo].[Keys] WHERE KeyID = 'erequests_export_erequest_grid'")
        End Sub
        
    End Class
    
End Namespace
