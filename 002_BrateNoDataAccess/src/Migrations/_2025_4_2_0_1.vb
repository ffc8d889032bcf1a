' Marks a model-sync point with no schema operations. Up and Down are empty, so Entity Framework
' only records the Id and the Target snapshot read from resources. UpdateDescriptions reports one
' "Model Sync" entry for RELEASE_VERSION.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports BrateNo.Common.POCO

Namespace Migrations
<GeneratedCode("EntityFramework.Migrations", "6.5.1")>
Public NotInheritable Class _2025_4_2_0_1
  Inherits DbMigration
    Implements IMigrationMetadata
    Implements IDBUpdate

  Private ReadOnly Resources As New System.Resources.ResourceManager(GetType(_2025_4_2_0_1))
  Private Const RELEASE_VERSION As String = "2025.4.2.0"

  Private ReadOnly Property Id() As String Implements IMigrationMetadata.Id
    Get
      Return "202510280447166_2025_4_2_0_1"
    End Get
  End Property

  Private ReadOnly Property MigrationSource() As String Implements IMigrationMetadata.Source
    Get
      Return Nothing
    End Get
  End Property

  Private ReadOnly Property MigrationTarget() As String Implements IMigrationMetadata.Target
    Get
      ' Entity Framework compares the latest migration's snapshot with the current model to decide
      ' whether changes are pending.
      Return Resources.GetString("Target")
    End Get
  End Property

  Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
    Get
      Dim descriptions As New List(Of DBUpdate)
      descriptions.Add(New DBUpdate("Model Sync", RELEASE_VERSION))
      Return descriptions
    End Get
  End Property

  ''' <summary>
  ''' Once run, an empty Up still counts as applied, so it is not repeated.
  ''' </summary>
  Public Overrides Sub Up()
  End Sub
  
  Public Overrides Sub Down()
  End Sub
End Class
End Namespace
