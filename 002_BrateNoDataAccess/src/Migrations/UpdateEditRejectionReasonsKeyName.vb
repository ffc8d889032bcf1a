' Changes the display name of the permission key for editing rejection reasons as an Entity
' Framework migration. Up runs one UPDATE against Keys, and Down is empty, so rolling back keeps
' the new name. EF orders and records the migration through its Id and Target metadata, and the
' IDBUpdate list carries the release note.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources
Imports BrateNo.Common.POCO

Namespace Migrations
    
    <GeneratedCode("EntityFramework.Migrations", "6.4.4")>
    Public NotInheritable Class UpdateEditRejectionReasonsKeyName
        Inherits DbMigration
        Implements IMigrationMetadata, IDBUpdate
    
        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(UpdateEditRejectionReasonsKeyName))
        
        'Release version stays same for all updates in same release
        Private Const RELEASE_VERSION As String = "2023.4.0.0"

        ReadOnly Property UpdateDescriptions() As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim resultList As New List(Of DBUpdate)

                resultList.Add(New DBUpdate("Updated verbiage on security key for editing rejection reasons in final queue.", RELEASE_VERSION))

                Return resultList
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Id() As String Implements IMigrationMetadata.Id
            Get
                ' This Id sorts after that of AddEditRejectionReasonsKey, so the key row it
                ' renames has already been inserted when this runs.
                Return "202309211756053_2023_4_5_0_5"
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
            ' The statement matches on KeyID rather than on the old name, so it works whatever
            ' name the row currently holds. If no row matches, zero rows change and no error is
            ' raised.
            Sql("UPDATE [dbo].[Keys] SET [KeyName] = 'Allow rejection reason edits in final queue' WHERE KeyID = 'eRecording_AllowEditRejectionReasons'")
        End Sub
        
        ''' <summary>
        ''' Reverting only this migration leaves the new name in place; reverting past
        ''' AddEditRejectionReasonsKey deletes the row anyway.
        ''' </summary>
        Public Overrides Sub Down()
        End Sub
        
    End Class
    
End Namespace
