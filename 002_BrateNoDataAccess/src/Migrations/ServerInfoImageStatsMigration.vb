' Adds two ServerInfo columns for image directory statistics, a space-used text value and a TIFF
' file count, and removes them again in Down. The metadata and UpdateDescriptions members follow
' the same shape as the other migrations, with one description entry tagged by the release
' constant.
Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.Migrations

Namespace Migrations
Public NotInheritable Class ServerInfoImageStatsMigration
    Inherits DbMigration
    Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata
    Implements IDBUpdate

#Region "Members"

    Private ReadOnly Resources As New System.Resources.ResourceManager(GetType(ServerInfoImageStatsMigration))
    Const RELEASE_VERSION = "2023.2.0.0"
#End Region

#Region "Entity Framework"

    Private ReadOnly Property IMigrationMetadataId As String Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata.Id
        Get
            ' This Id sorts between the eRequests column rename and ERequestTablesUpdateMigration,
            ' which fixes where Entity Framework applies it.
            Return "202302031816128_2023_2_3_0"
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
            list.Add(New Common.POCO.DBUpdate("Added columns to ServerInfo table for more image stats.", RELEASE_VERSION))
            Return list
        End Get
    End Property

    Public Overrides Sub Up()
        ' Both columns are non-nullable, so the defaults given here supply a value for every
        ' existing ServerInfo row when the columns are added. The text column holds at most 100
        ' characters.
        AddColumn("dbo.ServerInfo", "ImagesDirectorySpaceUsed", Function(c) c.String(nullable:=False, maxLength:=100, defaultValue:=""))
        AddColumn("dbo.ServerInfo", "NumberOfTIFFFilesInImageDirectory", Function(c) c.Int(nullable:=False, defaultValue:=0))
    End Sub

    Public Overrides Sub Down()
        ' Columns are dropped in the reverse of the order Up added them.
        DropColumn("dbo.ServerInfo", "NumberOfTIFFFilesInImageDirectory")
        DropColumn("dbo.ServerInfo", "ImagesDirectorySpaceUsed")
    End Sub
#End Region

End Class
End Namespace
