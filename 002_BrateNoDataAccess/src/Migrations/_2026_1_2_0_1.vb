' Makes AnnotationData in dbo.ePackageAnnotations a nullable binary column on Up and restores the
' non-nullable form on Down. Entity Framework places the step through Id, Source and Target, and
' UpdateDescriptions returns one note under RELEASE_VERSION.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports BrateNo.Common.POCO

Namespace Migrations
<GeneratedCode("EntityFramework.Migrations", "6.5.1")>
Public NotInheritable Class _2026_1_2_0_1
    Inherits DbMigration
    Implements IMigrationMetadata
    Implements IDBUpdate

  Private ReadOnly Resources As New System.Resources.ResourceManager(GetType(_2026_1_2_0_1))
  Private Const RELEASE_VERSION As String = "2026.1.0.0"

  Private ReadOnly Property Id() As String Implements IMigrationMetadata.Id
    Get
      Return "202510161658285_2026_1_2_0_1"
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
      descriptions.Add(New DBUpdate("Updating ePackageAnnotations Table", RELEASE_VERSION))
      Return descriptions
    End Get
  End Property

  Public Overrides Sub Up()
    ' Calling Binary() with no arguments leaves nullability unset, which Entity Framework treats
    ' as nullable, and that is what lets the column accept NULL.
    AlterColumn("dbo.ePackageAnnotations", "AnnotationData", Function(c) c.Binary())
  End Sub
  
  Public Overrides Sub Down()
    ' Rolling back fails on SQL Server while any row holds NULL in AnnotationData.
    AlterColumn("dbo.ePackageAnnotations", "AnnotationData", Function(c) c.Binary(nullable:=False))
  End Sub
End Class
End Namespace
