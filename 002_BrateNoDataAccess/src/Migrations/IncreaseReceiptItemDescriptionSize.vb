' Widens ReceiptItems.Description from 50 to 250 characters as an Entity Framework migration, and
' narrows it back on rollback. EF orders and records the migration through its Id and Target
' metadata and calls Up or Down. The IDBUpdate list supplies the release note.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources
Imports BrateNo.Common.POCO

Namespace Migrations
    
    <GeneratedCode("EntityFramework.Migrations", "6.4.4")>
    Public NotInheritable Class IncreaseReceiptItemDescriptionSize
        Inherits DbMigration
        Implements IMigrationMetadata, IDBUpdate
    
        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(IncreaseReceiptItemDescriptionSize))
        
        'Release version stays same for all updates in same release
        Private Const RELEASE_VERSION As String = "2023.4.0.0"

        ''' <summary>
        ''' Each read builds a new list holding one release-note entry.
        ''' </summary>
        ReadOnly Property UpdateDescriptions() As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim resultList As New List(Of DBUpdate)

                resultList.Add(New DBUpdate("Increased size of ReceiptItem.Description field.", RELEASE_VERSION))

                Return resultList
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Id() As String Implements IMigrationMetadata.Id
            Get
                Return "202308300001025_2023_4_4_0_9"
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
            ' No nullable argument is passed, so the altered column is not declared NOT NULL.
            ' Existing values of up to 50 characters fit unchanged.
            AlterColumn("dbo.ReceiptItems", "Description", Function(c) c.String(maxLength:=250))
        End Sub
        
        Public Overrides Sub Down()
            ' Narrowing back to 50 works only while every stored description fits. On SQL Server,
            ' a 120-character value makes the ALTER fail rather than be cut.
            AlterColumn("dbo.ReceiptItems", "Description", Function(c) c.String(maxLength:=50))
        End Sub
        
    End Class
    
End Namespace
