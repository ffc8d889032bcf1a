' Creates the ErrorLogs table for recorded errors in Up and drops it, with all its rows, in Down.
Imports System.Data.Entity.Migrations
Imports BrateNo.Common.POCO

Namespace Migrations
'2017.4.7.0 RELEASE----------------------------------------------------------
    Public NotInheritable Class _2017_4_7
        Inherits DbMigration
        Implements IDBUpdate
        Private Const RELEASE_VERSION As String = "2017.4.7.0"

        Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim descriptions As New List(Of DBUpdate)
                descriptions.Add(New DBUpdate("Adding ErrorLogs Table", RELEASE_VERSION))
                Return descriptions
            End Get
        End Property

        Public Overrides Sub Up()
            ' ErrorLogId is a bigint identity. UserName is varchar(20), so the database rejects
            ' longer values. StackTrace has no length limit (varchar(max)). DateStamp uses the
            ' date store type, so only the day is kept, not the time.
            CreateTable(
                "dbo.ErrorLogs",
                Function(c) New With
                    {
                        .ErrorLogId = c.Long(nullable:=False, identity:=True),
                        .UserName = c.String(nullable:=False, maxLength:=20, unicode:=False),
                        .StackTrace = c.String(nullable:=False, unicode:=False),
                        .DateStamp = c.DateTime(nullable:=False, storeType:="date")
                    }) _
                .PrimaryKey(Function(t) t.ErrorLogId)

        End Sub

        Public Overrides Sub Down()
            DropTable("dbo.ErrorLogs")
        End Sub
    End Class
End Namespace
