' Adds six web-recording columns to dbo.eVendors in Up and drops the same six in Down. Entity
' Framework reads the IMigrationMetadata properties to place and record the migration: a fixed Id,
' no Source, and a Target model taken from embedded resources. UpdateDescriptions gives a readable
' note tagged with RELEASE_VERSION, exposed through IDBUpdate. Up and Down form a matched pair, so
' running both leaves the table as it was.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports BrateNo.Common.POCO

Namespace Migrations
<GeneratedCode("EntityFramework.Migrations", "6.4.0")>
Public NotInheritable Class _2021_3_6_0
    Inherits DbMigration
    Implements IMigrationMetadata
    Implements IDBUpdate


    Private Const RELEASE_VERSION As String = "2021.3.0.0"
    ''' <summary>
    ''' Looks up resources embedded under this class's name; only the Target property reads from it.
    ''' </summary>
    ReadOnly Resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(_2021_3_6_0))

    Private ReadOnly Property IMigrationMetadata_Id() As String Implements IMigrationMetadata.Id
        Get
            ' EF sorts migrations by this Id, so its numeric prefix fixes where this step runs
            ' among the others.
            Return "202106211954345_2021_3_6_0"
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
                New DBUpdate("Added fields to the eVendors table for Recording Access functionality.", RELEASE_VERSION)
            }
        End Get
    End Property

    Public Overrides Sub Up()
        ' This is the only column added as non-nullable; the five that follow pass no nullable
        ' argument and stay nullable.
        AddColumn("dbo.eVendors", "IsWebRecordingVendor", Function(c) c.Boolean(nullable:=False))
        AddColumn("dbo.eVendors", "WebRecordingCountyId", Function(c) c.Int())
        AddColumn("dbo.eVendors", "WebRecordingClientId", Function(c) c.String())
        AddColumn("dbo.eVendors", "WebRecordingSecret", Function(c) c.String())
        AddColumn("dbo.eVendors", "WebRecordingTokenEndpoint", Function(c) c.String())
        AddColumn("dbo.eVendors", "WebRecordingAPIEndpoint", Function(c) c.String())
    End Sub

    Public Overrides Sub Down()
        ' Drops the columns in the reverse of the order Up added them.
        DropColumn("dbo.eVendors", "WebRecordingAPIEndpoint")
        DropColumn("dbo.eVendors", "WebRecordingTokenEndpoint")
        DropColumn("dbo.eVendors", "WebRecordingSecret")
        DropColumn("dbo.eVendors", "WebRecordingClientId")
        DropColumn("dbo.eVendors", "WebRecordingCountyId")
        DropColumn("dbo.eVendors", "IsWebRecordingVendor")
    End Sub

End Class
End Namespace
