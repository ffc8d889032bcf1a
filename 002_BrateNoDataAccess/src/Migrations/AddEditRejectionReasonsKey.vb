' Adds a permission key for editing rejection reasons to the Keys table as an Entity Framework
' migration, and removes it again on rollback. EF reads the Id and Target metadata to order and
' record the migration, then calls Up when applying it or Down when reverting it. The IDBUpdate
' list carries a release note tied to the shared release constant.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources
Imports BrateNo.Common.POCO

Namespace Migrations
    
    <GeneratedCode("EntityFramework.Migrations", "6.4.4")>
    Public NotInheritable Class AddEditRejectionReasonsKey
        Inherits DbMigration
        Implements IMigrationMetadata, IDBUpdate
    
        ''' <summary>
        ''' Looks up the resource file embedded under this class's name, which holds the Target
        ''' model snapshot.
        ''' </summary>
        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(AddEditRejectionReasonsKey))
        
        'Release version stays same for all updates in same release
        Private Const RELEASE_VERSION As String = "2023.4.0.0"

        ''' <summary>
        ''' Builds a new one-entry list on each read, so a caller can change the list without
        ''' affecting later reads.
        ''' </summary>
        ReadOnly Property UpdateDescriptions() As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim resultList As New List(Of DBUpdate)

                resultList.Add(New DBUpdate("Added security key for editing rejection reasons in final queue.", RELEASE_VERSION))

                Return resultList
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Id() As String Implements IMigrationMetadata.Id
            Get
                Return "202309181521533_2023_4_5_0_4"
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
        
        Public Overrides Sub Up()
            ' The KeyGroupID comes from the group named eRecording. One row is inserted for each
            ' matching group, and none are inserted, without error, if no group has that name.
            Sql("INSERT INTO [dbo].[Keys] ([KeyID], [KeyGroupID], [KeyName], [Description], [Warning]) SELECT 'eRecording_AllowEditRejectionReasons', KeyGroupID, 'Edit rejection reasons in Recording', '', 0 FROM KeyGroups WHERE GroupName = 'eRecording'")

        End Sub
        
        Public Overrides Sub Down()
            ' Role grants for the key are deleted before the key row, so no RoleKeys row is left
            ' naming a KeyID that no longer exists.
            Sql("DELETE FROM [dbo].[RoleKeys] WHERE KeyID = 'eRecording_AllowEditRejectionReasons'")
            Sql("DELETE FROM [dbo].[Keys] WHERE KeyID = 'eRecording_AllowEditRejectionReasons'")

        End Sub
        
    End Class
    
End Namespace
