' Adds a non-nullable Confidentiality bit column to dbo.MarriageParties and drops it on rollback.
' As in the sibling migrations, Id, Source and Target identify the step to Entity Framework.
' UpdateDescriptions supplies one note labelled with RELEASE_VERSION.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports BrateNo.Common.POCO

Namespace Migrations
<GeneratedCode("EntityFramework.Migrations", "6.5.1")>
Public NotInheritable Class _2025_3_2_3_1
    Inherits DbMigration
    Implements IMigrationMetadata
    Implements IDBUpdate

  Private ReadOnly Resources As New System.Resources.ResourceManager(GetType(_2025_3_2_3_1))
  Private Const RELEASE_VERSION As String = "2025.3.2.3"

  Private ReadOnly Property Id() As String Implements IMigrationMetadata.Id
    Get
      ' Entity Framework orders migrations by the leading digits of this Id, not by the class
      ' name, so this string decides when the step runs relative to the others.
      Return "202509032053024_2025_3_2_3_1"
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
      descriptions.Add(New DBUpdate("Adding field for Confidentiality for Marriage Parties", RELEASE_VERSION))
      Return descriptions
    End Get
  End Property

  Public Overrides Sub Up()
    AddColumn("dbo.MarriageParties", "Confidentiality", Function(c) c.Boolean(nullable:=False))
  End Sub

  Public Overrides Sub Down()
    ' Dropping the column discards every stored Confidentiality value, so a later Up creates the
    ' column afresh.
    DropColumn("dbo.MarriageParties", "Confidentiality")
  End Sub
End Class
End Namespace
