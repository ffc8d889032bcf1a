' Creates the AdditionalDocumentReports table, which pairs an instrument ID with a report file
' name. Rollback drops the table along with its rows.
Imports System.Data.Entity.Migrations

Namespace Migrations

    Partial Public NotInheritable Class _2024_1_1_0_3
        Inherits DbMigration

        Public Overrides Sub Up()
            ' The key is an identity column. FileName is a required non-Unicode string of at most
            ' 256 characters. InstrumentId gets no index or foreign key here.
            CreateTable(
                "dbo.AdditionalDocumentReports",
                Function(c) New With
                    {
                        .AdditionalDocumentReportId = c.Int(nullable:=False, identity:=True),
                        .InstrumentId = c.Int(nullable:=False),
                        .FileName = c.String(nullable:=False, maxLength:=256, unicode:=False)
                    }) _
                .PrimaryKey(
                    Function(t) t.AdditionalDocumentReportId)
        End Sub

        Public Overrides Sub Down()
            DropTable("dbo.AdditionalDocumentReports")
        End Sub

    End Class

End Namespace
