' Adds one row to dbo.FieldOptions whose FieldName is 'Received Date'; Down deletes it again. The
' DBUpdate note calls this adding the field to the skippable list. The metadata follows the same
' pattern as the other migrations, with an ordering Id and a Target model from resources.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports BrateNo.Common.POCO
Namespace Migrations
<GeneratedCode("EntityFramework.Migrations", "6.4.0")>
Public NotInheritable Class _2021_4_2_1
    Inherits DbMigration
    Implements IMigrationMetadata
    Implements IDBUpdate


    Private Const RELEASE_VERSION As String = "2021.4.0.0"
    ReadOnly Resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(_2021_4_2_1))

    Private ReadOnly Property IMigrationMetadata_Id() As String Implements IMigrationMetadata.Id
        Get
            Return "202107281504000_2021_4_2_1"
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

    Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
        Get
            Return New List(Of DBUpdate) From {
                New DBUpdate("Added Received date to list of skippable fields", RELEASE_VERSION)
            }
        End Get
    End Property
    Public Overrides Sub Up()
        ' VALUES gives no column names, so it depends on the table's column order and count; a
        ' change to the FieldOptions columns would make this statement fail.
        Sql("INSERT INTO [dbo].[FieldOptions] VALUES (27, 1, 'Received Date', 0, 27)")
    End Sub

    Public Overrides Sub Down()
        ' The match is on name, so every row whose FieldName is 'Received Date' is removed, not
        ' only the one Up inserted.
        Sql("DELETE FROM [dbo].[FieldOptions] WHERE [FieldName] = 'Received Date'")
    End Sub
End Class
End Namespace
