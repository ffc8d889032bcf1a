' Sets the display name of the eRequest search-export permission key as an Entity Framework
' migration that runs after the key is inserted. Up issues one UPDATE, and Down does nothing, so
' reverting leaves the name as Up set it. EF uses the Id and Target metadata to order and record
' the migration.
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources
Imports BrateNo.Common.POCO

Namespace Migrations
    
    <GeneratedCode("EntityFramework.Migrations", "6.4.4")>
    Public NotInheritable Class FixExportERequestSearchKeyName
        Inherits DbMigration
        Implements IMigrationMetadata, IDBUpdate
    
        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(FixExportERequestSearchKeyName))
        
        'Release version stays same for all updates in same release
        Private Const RELEASE_VERSION As String = "2023.4.0.0"

        ReadOnly Property UpdateDescriptions() As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim resultList As New List(Of DBUpdate)

                resultList.Add(New DBUpdate("Fixed KeyName on security key for exporting the eRequest search results.", RELEASE_VERSION))

                Return resultList
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Id() As String Implements IMigrationMetadata.Id
            Get
                ' This Id sorts after that of AddExportERequestSearchKey, so the row this Up
                ' updates has already been inserted.
                Return "202308242235563_2023_4_4_0_8"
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
            ' String.Format places the key id into the statement. If no Keys row has that id, the
            ' update changes nothing and still succeeds.
            Sql(String.Format("UPDATE [dbo].[Keys] SET KeyName = 'Export eRequest Search Results' WHERE KeyId = '{0}'", "erequests_export_erequest_grid"))

        End Sub
        
        ''' <summary>
        ''' With nothing here, rolling back removes only the migration history entry, and the key
        ''' keeps its current name.
        ''' </summary>
        Public Overrides Sub Down()
            
        End Sub
        
    End Class
    
End Namespace
