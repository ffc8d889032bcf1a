' Adds a non-null PaperCertifiedCopy flag to eRequest documents as an Entity Framework migration,
' and drops it again on rollback. The Id and Target metadata let EF order the migration and record
' its model snapshot. The IDBUpdate list gives the release note shown with the shared release
' version.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources
Imports BrateNo.Common.POCO

Namespace Migrations
    
    <GeneratedCode("EntityFramework.Migrations", "6.4.4")>
    Public NotInheritable Class AddPaperCertifiedCopyColumn
        Inherits DbMigration
        Implements IMigrationMetadata, IDBUpdate
    
        ''' <summary>
        ''' Resolves the resource file embedded for this class, from which the Target property reads
        ''' the model snapshot.
        ''' </summary>
        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(AddPaperCertifiedCopyColumn))
        
        'Release version stays same for all updates in same release
        Private Const RELEASE_VERSION As String = "2023.4.0.0"

        ''' <summary>
        ''' Each read returns a fresh list holding a single release-note entry.
        ''' </summary>
        ReadOnly Property UpdateDescriptions() As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim resultList As New List(Of DBUpdate)

                resultList.Add(New DBUpdate("Added column to ERequest Documents for paper eCertified copies.", RELEASE_VERSION))

                Return resultList
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Id() As String Implements IMigrationMetadata.Id
            Get
                Return "202309131525553_2023_4_5_0_3"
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
            ' The False default lets the NOT NULL column be added to a table that already has
            ' rows; each existing document, say 200 of them, gets False.
            AddColumn("dbo.eRequestDocuments", "PaperCertifiedCopy", Function(c) c.Boolean(nullable := false, defaultValue := False))
        End Sub
        
        Public Overrides Sub Down()
            ' Dropping the column discards every stored flag, and reapplying Up brings the column
            ' back with all values False.
            DropColumn("dbo.eRequestDocuments", "PaperCertifiedCopy")
        End Sub
        
    End Class
    
End Namespace
