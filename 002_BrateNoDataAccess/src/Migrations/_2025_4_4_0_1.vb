' Seeds two global OPTIONS rows through raw SQL on Up, with DeptID and UserID both set to 0. Down
' performs nothing, so rolling back leaves those rows in place. Entity Framework still uses Id,
' Source and Target to place the step, and UpdateDescriptions gives one note tagged with
' RELEASE_VERSION.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports BrateNo.Common.POCO

Namespace Migrations
<GeneratedCode("EntityFramework.Migrations", "6.5.1")>
Public NotInheritable Class _2025_4_4_0_1
    Inherits DbMigration
    Implements IMigrationMetadata
    Implements IDBUpdate

  Private ReadOnly Resources As New System.Resources.ResourceManager(GetType(_2025_4_4_0_1))
  Private Const RELEASE_VERSION As String = "2025.4.0.0"

  Private ReadOnly Property Id() As String Implements IMigrationMetadata.Id
    Get
      Return "202508261928273_2025_4_4_0_1"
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
      descriptions.Add(New DBUpdate("Adding additional system options", RELEASE_VERSION))
      Return descriptions
    End Get
  End Property

  Public Overrides Sub Up()
    Dim apiKey As New System.Text.StringBuilder

    'SECONDARY CREDENTIALS
    Sql("INSERT INTO OPTIONS (DeptID, UserID, OptionKey, OptionValue) VALUES (0, 0, 'dp_global_service_af1', 'SERVICE_SECRET_PLACEHOLDER_1')")

    Sql("INSERT INTO OPTIONS (DeptID, UserID, OptionKey, OptionValue) VALUES (0, 0, 'dp_global_service_af2', 'SERVICE_SECRET_PLACEHOLDER_2')")
  End Sub

  Public Overrides Sub Down()

  End Sub
End Class
End Namespace
