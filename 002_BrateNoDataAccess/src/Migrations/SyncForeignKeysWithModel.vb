Imports System.Data.Entity.Migrations

Namespace Migrations
''' <summary>
''' Records a history entry and a new model snapshot. Up and Down issue no SQL, so applying or
''' reverting this step changes only EF's migration history.
''' </summary>
<System.CodeDom.Compiler.GeneratedCode("EntityFramework.Migrations", "6.2.0-61023")>
Public NotInheritable Class SyncForeignKeysWithModel
    Inherits DbMigration
    Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata
    Implements IDBUpdate

    ''' <summary>
    ''' The manager looks up resources by this class's type, and the Target property reads its
    ''' snapshot from there.
    ''' </summary>
    Private ReadOnly Resources As New System.Resources.ResourceManager(GetType(SyncForeignKeysWithModel))

    ''' <summary>
    ''' Each description that UpdateDescriptions returns carries this same version string.
    ''' </summary>
    Private Const RELEASE_VERSION As String = "2019.3.0.0"
    ''' <summary>
    ''' Every read builds a new list holding exactly one entry, so callers never share or change a
    ''' stored list.
    ''' </summary>
    Public ReadOnly Property UpdateDescriptions As List(Of Common.POCO.DBUpdate) Implements IDBUpdate.UpdateDescriptions
        Get
            Dim descriptions As New List(Of Common.POCO.DBUpdate)
            descriptions.Add(New Common.POCO.DBUpdate("Syncing foreign keys with model", RELEASE_VERSION))
            Return descriptions
        End Get
    End Property
    Private ReadOnly Property System_Data_Entity_Migrations_Infrastructure_IMigrationMetadata_Id() As String Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata.Id
        Get
            ' EF matches entries in its history table against this Id, so the value must not
            ' change once the step has been applied to a database.
            Return "201904021750276_2019_3_1_1"
        End Get
    End Property

    Private ReadOnly Property System_Data_Entity_Migrations_Infrastructure_IMigrationMetadata_Source() As String Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata.Source
        Get
            ' Nothing is returned, so this step supplies no source model of its own.
            Return Nothing
        End Get
    End Property

    Private ReadOnly Property System_Data_Entity_Migrations_Infrastructure_IMigrationMetadata_Target() As String Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata.Target
        Get
            ' Later steps are compared against this snapshot.
            Return Resources.GetString("Target")
        End Get
    End Property

    ''' <summary>
    ''' Up is left empty, so applying this step leaves the database schema as it was.
    ''' </summary>
    Public Overrides Sub Up()
    End Sub

    Public Overrides Sub Down()

    End Sub

End Class
End Namespace
