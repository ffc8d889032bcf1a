' Registers a migration whose Up and Down run no operations, so applying it records only its Id
' and resource-held Target snapshot in the migration history. UpdateDescriptions returns one entry
' tagged with RELEASE_VERSION, and that release string is also used by other steps.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports BrateNo.Common.POCO

Namespace Migrations
<GeneratedCode("EntityFramework.Migrations", "6.5.1")>
Public NotInheritable Class _2025_3_4_0_1
    Inherits DbMigration
    Implements IMigrationMetadata
    Implements IDBUpdate

  Private ReadOnly Resources As New System.Resources.ResourceManager(GetType(_2025_3_4_0_1))
  ''' <summary>
  ''' Several migrations carry this same release string, so one release can list more than one
  ''' update.
  ''' </summary>
  Private Const RELEASE_VERSION As String = "2025.3.0.0"

  Private ReadOnly Property Id() As String Implements IMigrationMetadata.Id
    Get
      Return "202505151606155_2025_3_4_0_1"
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
      descriptions.Add(New DBUpdate("Fixing Titles & eRecordsing event types in the Checkouts table", RELEASE_VERSION))
      Return descriptions
    End Get
  End Property

  Public Overrides Sub Up()

  End Sub

  Public Overrides Sub Down()
  End Sub
End Class
End Namespace
