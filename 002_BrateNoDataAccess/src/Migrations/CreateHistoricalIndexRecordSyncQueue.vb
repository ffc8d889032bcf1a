' Creates dbo.HistoricalIndexRecordSyncQueue, a queue table whose rows point to sync actions, item
' types and processes through foreign keys, and reports one update description with the release
' version constant. Up builds the table with its primary key, its foreign keys and an index on
' each referenced column. Down undoes this in reverse, removing the keys and indexes first and the
' table last.
Imports System.Data.Entity.Migrations
Imports BrateNo.Common.POCO

Namespace Migrations
Partial Public NotInheritable Class CreateHistoricalIndexRecordSyncQueue
    Inherits DbMigration
    Implements IDBUpdate

    Private Const RELEASE_VERSION as String = "2021.2.0.0"
    
    Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
        Get
            Dim descriptions As New List(Of DBUpdate)
            descriptions.Add(new DBUpdate("Added sync table for Historical Index.",RELEASE_VERSION))
            Return descriptions
        End Get
    End Property

    Public Overrides Sub Up()
        CreateTable(
            "dbo.HistoricalIndexRecordSyncQueue",
            Function(c) New With
            {
                .RecordSyncID = c.Int(nullable := False, identity := True),
                .HistoricalIndexListingID = c.Int(nullable := False),
                .HistoricalIndexImageID = c.Int(),
                .TypeID = c.Int(nullable := False),
                .ActionID = c.Int(nullable := False),
                .ProcessID = c.Int(nullable := False),
                .DateTimeStamp = c.DateTime(nullable := False, defaultValueSql := "GETDATE()"),
                .LastCheckedDate = c.DateTime(),
                .ResponseMessage = c.String(nullable := False, maxLength := 8000, unicode := False)
            }) _
            .PrimaryKey(Function(t) t.RecordSyncID) _
            .ForeignKey("dbo.SyncActions", Function(t) t.ActionID, cascadeDelete := False) _
            .ForeignKey("dbo.SyncItemTypes", Function(t) t.TypeID) _
            .ForeignKey("dbo.SyncProcesses", Function(t) t.ProcessID) _
            .Index(Function(t) t.TypeID) _
            .Index(Function(t) t.ActionID) _
            .Index(Function(t) t.ProcessID)
    End Sub
    
    Public Overrides Sub Down()
        DropForeignKey("dbo.HistoricalIndexRecordSyncQueue", "ProcessID", "dbo.SyncProcesses")
        DropForeignKey("dbo.HistoricalIndexRecordSyncQueue", "TypeID", "dbo.SyncItemTypes")
        DropForeignKey("dbo.HistoricalIndexRecordSyncQueue", "ActionID", "dbo.SyncActions")
        DropIndex("dbo.HistoricalIndexRecordSyncQueue", New String() { "ProcessID" })
        DropIndex("dbo.HistoricalIndexRecordSyncQueue", New String() { "ActionID" })
        DropIndex("dbo.HistoricalIndexRecordSyncQueue", New String() { "TypeID" })
        DropTable("dbo.HistoricalIndexRecordSyncQueue")
    End Sub
End Class
End Namespace
