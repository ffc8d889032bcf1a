' Makes the MelriBexFieldId and ERequestLookupId references on eRequestPDFFields optional in an
' Entity Framework 6 migration. SQL Server will not alter a column that an index or foreign key
' depends on. Up therefore drops both keys and indexes, alters the columns, then rebuilds the
' indexes and keys. Down walks the same path back to non-nullable columns. The migration's id,
' model snapshot and release note reach callers through IMigrationMetadata and IDBUpdate.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources
Imports BrateNo.Common.Core
Imports BrateNo.Common.POCO

Namespace Migrations
    <GeneratedCode("EntityFramework.Migrations", "6.4.4")>
    Public NotInheritable Class _2023_2_4_6
        Inherits DbMigration
        Implements IMigrationMetadata, IDBUpdate

        Private ReadOnly Resources As New ResourceManager(GetType(_2023_2_4_6))

        Private ReadOnly Property IMigrationMetadata_Id() As String Implements IMigrationMetadata.Id
            Get
                ' Its timestamp sorts after 202302250225160_2023_2_4_2, so EF applies this step
                ' after the move to eRequestForms.
                Return "202302250411291_2023_2_4_6"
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

        ''' <summary>
        ''' Returns a new one-entry list describing this change under the shared release version.
        ''' </summary>
        Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim migrationDescriptions As New List(Of DBUpdate)
                migrationDescriptions.Add(New DBUpdate($"Updates to eRequestPDFFields.", RELEASE_VERSION))
                Return migrationDescriptions
            End Get
        End Property

        Public Overrides Sub Up()
            DropForeignKey("dbo.eRequestPDFFields", "MelriBexFieldId", "dbo.MelriBexFields")
            DropForeignKey("dbo.eRequestPDFFields", "ERequestLookupId", "dbo.eRequestLookups")
            ' Indexes go only after the keys that use them, and both must be gone before the
            ' columns are altered.
            DropIndex("dbo.eRequestPDFFields", New String() {"MelriBexFieldId"})
            DropIndex("dbo.eRequestPDFFields", New String() {"ERequestLookupId"})
            ' Nullable from here on, so a PDF field row may have no MelriBexField or lookup.
            AlterColumn("dbo.eRequestPDFFields", "MelriBexFieldId", Function(c) c.Int(nullable:=True))
            AlterColumn("dbo.eRequestPDFFields", "ERequestLookupId", Function(c) c.Int(nullable:=True))
            ' Indexes are rebuilt on the altered columns before the keys that use them.
            CreateIndex("dbo.eRequestPDFFields", "MelriBexFieldId")
            CreateIndex("dbo.eRequestPDFFields", "ERequestLookupId")
            ' Up recreates both keys without the cascade-delete flag, while Down recreates them
            ' with it.
            AddForeignKey("dbo.eRequestPDFFields", "MelriBexFieldId", "dbo.MelriBexFields", "MelriBexFieldId")
            AddForeignKey("dbo.eRequestPDFFields", "ERequestLookupId", "dbo.eRequestLookups", "ERequestStatusId")
        End Sub

        Public Overrides Sub Down()
            DropForeignKey("dbo.eRequestPDFFields", "ERequestLookupId", "dbo.eRequestLookups")
            DropForeignKey("dbo.eRequestPDFFields", "MelriBexFieldId", "dbo.MelriBexFields")
            DropIndex("dbo.eRequestPDFFields", New String() {"ERequestLookupId"})
            DropIndex("dbo.eRequestPDFFields", New String() {"MelriBexFieldId"})
            ' A row holding null in either column will make this alteration fail, so such rows
            ' need values or removal before rolling back.
            AlterColumn("dbo.eRequestPDFFields", "ERequestLookupId", Function(c) c.Int(nullable:=False))
            AlterColumn("dbo.eRequestPDFFields", "MelriBexFieldId", Function(c) c.Int(nullable:=False))
            CreateIndex("dbo.eRequestPDFFields", "ERequestLookupId")
            CreateIndex("dbo.eRequestPDFFields", "MelriBexFieldId")
            AddForeignKey("dbo.eRequestPDFFields", "ERequestLookupId", "dbo.eRequestLookups", "ERequestStatusId", True)
            AddForeignKey("dbo.eRequestPDFFields", "MelriBexFieldId", "dbo.MelriBexFields", "MelriBexFieldId", True)
        End Sub

        Private Const RELEASE_VERSION As String = "2023.2.0.0"
    End Class
End Namespace
