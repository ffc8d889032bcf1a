' Adds a nullable LastModifiedDateTime column to both dbo.HistoricalIndexImages and
' dbo.HistoricalIndexListings, and reports a single update description carrying the release
' version constant. Down removes the two columns in the reverse order of Up.
Imports System.Data.Entity.Migrations
Imports BrateNo.Common.POCO

Namespace Migrations
Partial Public NotInheritable Class AddHistoricalIndexLastModifiedDateTime
    Inherits DbMigration
    Implements IDBUpdate

    Private Const RELEASE_VERSION as String = "2021.2.0.0"
    
    Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
        Get
            Dim descriptions As New List(Of DBUpdate)
            descriptions.Add(new DBUpdate("Added LastModifiedDateTime to Historical Index tables.",RELEASE_VERSION))
            Return descriptions
        End Get
    End Property

    Public Overrides Sub Up()
        ' Neither column has a default, so rows already present hold NULL until they are written.
        AddColumn("dbo.HistoricalIndexImages", "LastModifiedDateTime", Function(c) c.DateTime())
        AddColumn("dbo.HistoricalIndexListings", "LastModifiedDateTime", Function(c) c.DateTime())
    End Sub
    
    Public Overrides Sub Down()
        DropColumn("dbo.HistoricalIndexListings", "LastModifiedDateTime")
        DropColumn("dbo.HistoricalIndexImages", "LastModifiedDateTime")
    End Sub
End Class
End Namespace
