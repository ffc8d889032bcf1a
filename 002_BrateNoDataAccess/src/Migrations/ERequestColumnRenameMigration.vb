' Renames the eRequests column ePackageID to ERequestID as an Entity Framework 6 code-based
' migration, and Down restores the old name. Entity Framework reads the Id, Source and Target
' metadata to place and record the migration. The IDBUpdate side reports a one-line description
' tagged with the release constant.
Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.Migrations

Namespace Migrations
Public NotInheritable Class ERequestColumnRenameMigration
    Inherits DbMigration
    Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata
    Implements IDBUpdate

#Region "Members"

    Private ReadOnly Resources As New System.Resources.ResourceManager(GetType(ERequestColumnRenameMigration))
    Const RELEASE_VERSION = "2023.2.0.0"
#End Region

#Region "Entity Framework"

    Private ReadOnly Property IMigrationMetadataId As String Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata.Id
        Get
            ' Entity Framework orders migrations by this Id, so its timestamp prefix places this
            ' rename after EntitySyncMigration and before ServerInfoImageStatsMigration.
            Return "202301311657159_2023_2_2_6"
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
            list.Add(New Common.POCO.DBUpdate("Renamed column in eRequests table.", RELEASE_VERSION))
            Return list
        End Get
    End Property

    Public Overrides Sub Up()
        ' A rename keeps the column's existing data and type, so no copy step is needed.
        RenameColumn(table:="dbo.eRequests", name:="ePackageID", newName:="ERequestID")
    End Sub

    Public Overrides Sub Down()
        RenameColumn(table:="dbo.eRequests", name:="ERequestID", newName:="ePackageID")
    End Sub
#End Region

End Class
End Namespace
