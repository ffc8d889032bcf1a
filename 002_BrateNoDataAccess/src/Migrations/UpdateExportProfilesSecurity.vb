' Defines a migration whose Up and Down are both empty, so applying or reverting it changes no
' schema or data. Entity Framework still tracks its Id as applied or reverted. UpdateDescriptions
' still reports a security update to ExportProfiles under this release string.
Imports System.Data.Entity.Migrations

Namespace Migrations
<System.CodeDom.Compiler.GeneratedCode("EntityFramework.Migrations", "6.2.0-61023")>
Public NotInheritable Class UpdateExportProfilesSecurity
    Inherits DbMigration
    Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata
    Implements IDBUpdate

    Private ReadOnly Resources As New System.Resources.ResourceManager(GetType(UpdateExportProfilesSecurity))

    Private Const RELEASE_VERSION As String = "2019.2.0.0"
    Public ReadOnly Property UpdateDescriptions As List(Of Common.POCO.DBUpdate) Implements IDBUpdate.UpdateDescriptions
        Get
            Dim descriptions As New List(Of Common.POCO.DBUpdate)
            descriptions.Add(New Common.POCO.DBUpdate("Security updates to ExportProfiles table", RELEASE_VERSION))
            Return descriptions
        End Get
    End Property
    Private ReadOnly Property System_Data_Entity_Migrations_Infrastructure_IMigrationMetadata_Id() As String Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata.Id
        Get
            Return "201903082224422_2019_2_6_2"
        End Get
    End Property

    Private ReadOnly Property System_Data_Entity_Migrations_Infrastructure_IMigrationMetadata_Source() As String Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata.Source
        Get
            Return Nothing
        End Get
    End Property

    Private ReadOnly Property System_Data_Entity_Migrations_Infrastructure_IMigrationMetadata_Target() As String Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata.Target
        Get
            ' Target reads the model snapshot stored in this class's resources.
            Return Resources.GetString("Target")
        End Get
    End Property

    ''' <summary>
    ''' An empty Up still counts as applied. The Id is written to the migration history, and
    ''' migrations ordered after it run as usual.
    ''' </summary>
    Public Overrides Sub Up()

    End Sub

    ''' <summary>
    ''' Reverting also runs nothing; only the history entry for this Id is removed.
    ''' </summary>
    Public Overrides Sub Down()

    End Sub

End Class
End Namespace
