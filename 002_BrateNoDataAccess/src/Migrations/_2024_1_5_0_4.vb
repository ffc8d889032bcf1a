' Moves the additional document reports table from storing a file name to referencing a report
' definition row, and describes that change under the release version. Up and Down both empty the
' table before reshaping it, so existing rows do not survive either direction.
Imports System.Data.Entity.Migrations
Imports BrateNo.Common.POCO

Namespace Migrations
    Public NotInheritable Class _2024_1_5_0_4
        Inherits DbMigration
        Implements IDBUpdate

        Private Const RELEASE_VERSION As String = "2024.1.0.0"

        Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get

                Dim lstUpates As New List(Of DBUpdate)

                lstUpates.Add(New DBUpdate("Updated Document Reports table to reference Report Definitions table.", RELEASE_VERSION))

                Return lstUpates

            End Get
        End Property

        Public Overrides Sub Up()
            ' With the table empty, existing rows cannot block the non-nullable ReportDefinitionID
            ' column or its foreign key.
            Sql("TRUNCATE TABLE dbo.AdditionalDocumentReports")
            AddColumn("dbo.AdditionalDocumentReports", "ReportDefinitionID", Function(c) c.Int(nullable:=False))
            CreateIndex("dbo.AdditionalDocumentReports", "ReportDefinitionID")
            ' With cascade delete, removing a report definition also removes every additional
            ' document report row that points to it.
            AddForeignKey("dbo.AdditionalDocumentReports", "ReportDefinitionID", "dbo.ReportDefinitions", "ReportDefinitionID", cascadeDelete:=True)
            DropColumn("dbo.AdditionalDocumentReports", "FileName")
        End Sub

        Public Overrides Sub Down()
            Sql("TRUNCATE TABLE dbo.AdditionalDocumentReports")
            AddColumn("dbo.AdditionalDocumentReports", "FileName", Function(c) c.String(nullable:=False, maxLength:=256, unicode:=False))
            ' The key is removed before its index and column, since both are still in use while
            ' the constraint exists.
            DropForeignKey("dbo.AdditionalDocumentReports", "ReportDefinitionID", "dbo.ReportDefinitions")
            DropIndex("dbo.AdditionalDocumentReports", New String() {"ReportDefinitionID"})
            DropColumn("dbo.AdditionalDocumentReports", "ReportDefinitionID")
        End Sub

    End Class
End Namespace
