' Records a migration step that changes no schema. Up and Down are empty, so applying it only adds
' its Id and Target model snapshot to the migration history. UpdateDescriptions still reports a
' single "Model Sync" entry under RELEASE_VERSION.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports BrateNo.Common.POCO

Namespace Migrations
<GeneratedCode("EntityFramework.Migrations", "6.5.1")>
Public NotInheritable Class _2025_3_2_0_1
    Inherits DbMigration
    Implements IMigrationMetadata
    Implements IDBUpdate

  Private ReadOnly Resources As New System.Resources.ResourceManager(GetType(_2025_3_2_0_1))
  Private Const RELEASE_VERSION As String = "2025.3.0.0"

  Private ReadOnly Property Id() As String Implements IMigrationMetadata.Id
    Get
      Return "202504281540027_2025_3_2_0_1"
    End Get
  End Property

  Private ReadOnly Property MigrationSource() As String Implements IMigrationMetadata.Source
    Get
      ' Returning Nothing lets Entity Framework take the previous migration's Target as the
      ' starting model.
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
      ' A new list is built on each read, so a caller that changes the returned list never affects
      ' later reads.
      Dim descriptions As New List(Of DBUpdate)
      descriptions.Add(New DBUpdate("Model Sync", RELEASE_VERSION))
      Return descriptions
    End Get
  End Property

  Public Overrides Sub Up()
  End Sub

  Public Overrides Sub Down()
  End Sub
End Class
End Namespace
