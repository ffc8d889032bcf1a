' Records an Entity Framework migration that changes no schema: Up and Down are both empty, so
' applying it only stores its Id and its Target model in the migrations history. The Target
' snapshot lets later migrations be computed against the current eRequest entity model.
' UpdateDescriptions reports one entry tagged with the release constant.
Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.Migrations

Namespace Migrations
Public NotInheritable Class EntitySyncMigration
    Inherits DbMigration
    Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata
    Implements IDBUpdate

#Region "Members"

    Private ReadOnly Resources As New System.Resources.ResourceManager(GetType(EntitySyncMigration))
    Const RELEASE_VERSION = "2023.2.0.0"
#End Region

#Region "Entity Framework"
    Private ReadOnly Property IMigrationMetadataId As String Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata.Id
        Get
            ' This is the earliest Id of the migrations shown, so this sync is applied before the
            ' eRequests column rename.
            Return "202301302130304_2023_2_2_5"
        End Get
    End Property

    Private ReadOnly Property IMigrationMetadataSource As String Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata.Source
        Get
            Return Nothing
        End Get
    End Property

    Private ReadOnly Property IMigrationMetadataTarget As String Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata.Target
        Get
            Return Resources.GetString("Target")
        End Get
    End Property

    Public ReadOnly Property UpdateDescriptions() As List(Of Common.POCO.DBUpdate) Implements IDBUpdate.UpdateDescriptions
        Get
            Dim list As New List(Of Common.POCO.DBUpdate)
            list.Add(New Common.POCO.DBUpdate("Entity sync for eRequests", RELEASE_VERSION))
            Return list
        End Get
    End Property

    Public Overrides Sub Up()

    End Sub

    Public Overrides Sub Down()

    End Sub
#End Region

End Class
End Namespace
