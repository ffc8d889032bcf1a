' Adds a non-nullable WasCreatedFromHelperImage bit column to both dbo.Documents and
' dbo.ePackageDocuments, and removes both columns on rollback. This puts the same flag on each of
' the two document tables. Id, Source and Target tie the step into Entity Framework's history, and
' UpdateDescriptions yields one note under RELEASE_VERSION.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports BrateNo.Common.POCO

Namespace Migrations
<GeneratedCode("EntityFramework.Migrations", "6.5.1")>
Public NotInheritable Class _2025_3_4_0_2
    Inherits DbMigration
    Implements IMigrationMetadata
    Implements IDBUpdate

  Private ReadOnly Resources As New System.Resources.ResourceManager(GetType(_2025_3_4_0_2))
  Private Const RELEASE_VERSION As String = "2025.3.0.0"

  Private ReadOnly Property Id() As String Implements IMigrationMetadata.Id
    Get
      ' This Id sorts just after the Id of _2025_3_4_0_1, so Entity Framework applies the two
      ' steps in that order.
      Return "202505151938333_2025_3_4_0_2"
    End Get
  End Property

  Private ReadOnly Property MigrationSource() As String Implements IMigrationMetadata.Source
    Get
      Return Nothing
    End Get
  End Property

  Private ReadOnly Property MigrationTarget() As String Implements IMigrationMetadata.Target
    Get
      Return Resources.GetString("Target")
    End Get
  End Property

  Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
    Get
      Dim descriptions As New List(Of DBUpdate)
      descriptions.Add(New DBUpdate("Adding columns for tracking documents created from helper images in eRecording", RELEASE_VERSION))
      Return descriptions
    End Get
  End Property

  Public Overrides Sub Up()
    AddColumn("dbo.Documents", "WasCreatedFromHelperImage", Function(c) c.Boolean(nullable:=False))
    AddColumn("dbo.ePackageDocuments", "WasCreatedFromHelperImage", Function(c) c.Boolean(nullable:=False))
  End Sub
  
  Public Overrides Sub Down()
    ' Down removes the columns in the reverse of Up's order, and neither drop depends on the
    ' other.
    DropColumn("dbo.ePackageDocuments", "WasCreatedFromHelperImage")
    DropColumn("dbo.Documents", "WasCreatedFromHelperImage")
  End Sub
End Class
End Namespace
