' Widens the CourtType column of dbo.MarriageParties from 50 to 100 characters and narrows it back
' on rollback, keeping it non-nullable both ways. Entity Framework reads the Id, Source and Target
' members to place and verify the migration. UpdateDescriptions supplies one release note tagged
' with RELEASE_VERSION for the application's own update list.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports BrateNo.Common.POCO

Namespace Migrations
<GeneratedCode("EntityFramework.Migrations", "6.5.1")>
Public NotInheritable Class _2025_1_6_0_1
    Inherits DbMigration
    Implements IMigrationMetadata
    Implements IDBUpdate

  Private ReadOnly Resources As New System.Resources.ResourceManager(GetType(_2025_1_6_0_1))
  Private Const RELEASE_VERSION As String = "2025.2.0.0"

  Private ReadOnly Property Id() As String Implements IMigrationMetadata.Id
    Get
      Return "202503131815042_2025_1_6_0_1"
    End Get
  End Property

  Private ReadOnly Property MigrationSource() As String Implements IMigrationMetadata.Source
    Get
      Return Nothing
    End Get
  End Property

  Private ReadOnly Property MigrationTarget() As String Implements IMigrationMetadata.Target
    Get
      ' Reads the Target string from this class's embedded resources, and Entity Framework uses it
      ' as the model snapshot after this migration.
      Return Resources.GetString("Target")
    End Get
  End Property

  Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
    Get
      Dim descriptions As New List(Of DBUpdate)
      descriptions.Add(New DBUpdate("Updated MarriageParties.CourtType column to allow for more characters", RELEASE_VERSION))
      Return descriptions
    End Get
  End Property

  Public Overrides Sub Up()
    AlterColumn("dbo.MarriageParties", "CourtType", Function(c) c.String(maxLength:=100, nullable:=False))
  End Sub

  Public Overrides Sub Down()
    ' Shrinking back to 50 fails on SQL Server while any stored value is longer than 50
    ' characters.
    AlterColumn("dbo.MarriageParties", "CourtType", Function(c) c.String(maxLength:=50, nullable:=False))
  End Sub
End Class
End Namespace
