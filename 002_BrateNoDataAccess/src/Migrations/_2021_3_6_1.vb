' Drops five of the six columns that _2021_3_6_0 added to dbo.eVendors and keeps
' IsWebRecordingVendor. Down re-adds those five with the types first used. Its metadata has the
' same shape as the other migrations: a fixed Id for ordering, a Target snapshot from embedded
' resources, and one DBUpdate note under RELEASE_VERSION.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports BrateNo.Common.POCO

Namespace Migrations
<GeneratedCode("EntityFramework.Migrations", "6.4.0")>
Public NotInheritable Class _2021_3_6_1
    Inherits DbMigration
    Implements IMigrationMetadata
    Implements IDBUpdate

    Private Const RELEASE_VERSION As String = "2021.3.0.0"
    ReadOnly Resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(_2021_3_6_1))

    Private ReadOnly Property IMigrationMetadata_Id() As String Implements IMigrationMetadata.Id
        Get
            ' This Id must sort after the one in _2021_3_6_0, because Up drops columns that
            ' migration creates.
            Return "202106212229590_2021_3_6_1"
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
            ' A new list is built on every read, so a caller that edits it cannot change later
            ' reads.
            Return New List(Of DBUpdate) From {
                New DBUpdate("Removed fields from the eVendors table for Recording Access functionality that are stored as options.", RELEASE_VERSION)
            }
        End Get
    End Property

    Public Overrides Sub Up()
        ' Values held in these columns are lost here; Down recreates the columns empty.
        DropColumn("dbo.eVendors", "WebRecordingCountyId")
        DropColumn("dbo.eVendors", "WebRecordingClientId")
        DropColumn("dbo.eVendors", "WebRecordingSecret")
        DropColumn("dbo.eVendors", "WebRecordingTokenEndpoint")
        DropColumn("dbo.eVendors", "WebRecordingAPIEndpoint")
    End Sub

    Public Overrides Sub Down()
        ' The types match those in _2021_3_6_0, so Down restores the earlier schema but not its
        ' data.
        AddColumn("dbo.eVendors", "WebRecordingAPIEndpoint", Function(c) c.String())
        AddColumn("dbo.eVendors", "WebRecordingTokenEndpoint", Function(c) c.String())
        AddColumn("dbo.eVendors", "WebRecordingSecret", Function(c) c.String())
        AddColumn("dbo.eVendors", "WebRecordingClientId", Function(c) c.String())
        AddColumn("dbo.eVendors", "WebRecordingCountyId", Function(c) c.Int())
    End Sub
End Class
End Namespace
