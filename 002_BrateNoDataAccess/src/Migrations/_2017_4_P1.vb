' An Entity Framework migration that adds three text columns to MenuItems and two columns to
' ErrorLogs, and retypes ErrorLogs.DateStamp. Down undoes these steps in reverse order and also
' deletes one named report definition together with its sub-definitions. UpdateDescriptions is the
' IDBUpdate side: it lists readable change entries, each tagged with the patch version constant.
Imports System.Data.Entity.Migrations

Namespace Migrations

    Partial Public NotInheritable Class _2017_4_P1
        Inherits DbMigration
        Implements IDBUpdate

        Private Const PATCH_VERSION As String = "2017.4 P1"

        ''' <summary>
        ''' Each read builds a fresh list, so a caller that changes the returned list does not
        ''' affect later reads.
        ''' </summary>
        Public ReadOnly Property UpdateDescriptions As List(Of Common.POCO.DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim descriptions = New List(Of Common.POCO.DBUpdate)()

                descriptions.Add(New Common.POCO.DBUpdate("Adding LookupDisplayText column to MenuItems", PATCH_VERSION))
                descriptions.Add(New Common.POCO.DBUpdate("Adding OfficeState column to MenuItems", PATCH_VERSION))
                descriptions.Add(New Common.POCO.DBUpdate("Adding ModuleKey column to MenuItems", PATCH_VERSION))
                descriptions.Add(New Common.POCO.DBUpdate("Adding remaining menu items to the Find It widget", PATCH_VERSION))
                descriptions.Add(New Common.POCO.DBUpdate("Adding additional fields to the ErrorLogs table", PATCH_VERSION))

                Return descriptions
            End Get
        End Property

        Public Overrides Sub Up()
            AddColumn("dbo.MenuItems", "LookupDisplayText", Function(c) c.[String](nullable:=False, maxLength:=50))
            ' maxLength 2 with fixedLength makes a fixed-width two-character column; ModuleKey
            ' below uses the same shape.
            AddColumn("dbo.MenuItems", "OfficeState", Function(c) c.[String](nullable:=False, maxLength:=2, fixedLength:=True))
            AddColumn("dbo.MenuItems", "ModuleKey", Function(c) c.[String](nullable:=False, maxLength:=2, fixedLength:=True))

            AddColumn("dbo.ErrorLogs", "Workstation", Function(c) c.String(maxLength:=50))
            AddColumn("dbo.ErrorLogs", "EmailSent", Function(c) c.Boolean(nullable:=False))

            ' With no storeType given, the SQL Server provider maps DateTime to datetime. Down
            ' sets it back to date, which discards the time of day, so 14:30 on a given day
            ' returns as midnight.
            AlterColumn("dbo.ErrorLogs", "DateStamp", Function(c) c.DateTime(nullable:=False))
        End Sub

        Public Overrides Sub Down()
            ' The columns are dropped in the reverse of the order Up added them.
            DropColumn("dbo.MenuItems", "ModuleKey")
            DropColumn("dbo.MenuItems", "OfficeState")
            DropColumn("dbo.MenuItems", "LookupDisplayText")

            ' Child rows go before the parent row on the next line so that no sub-definition still
            ' points at a deleted definition. The "=" subquery needs at most one matching
            ' definition name.
            Sql("DELETE FROM dbo.ReportSubDefinitions WHERE ReportDefinitionID = (SELECT ReportDefinitionId FROM ReportDefinitions WHERE Name = '8_5x11_Title')")
            Sql("DELETE FROM dbo.ReportDefinitions WHERE Name = '8_5x11_Title'")

            AlterColumn("dbo.ErrorLogs", "DateStamp", Function(c) c.DateTime(nullable:=False, storeType:="date"))

            DropColumn("dbo.ErrorLogs", "EmailSent")
            DropColumn("dbo.ErrorLogs", "Workstation")
        End Sub

    End Class

End Namespace
