' Widens the zip code columns on documents and receipts from 10 to 15 characters, and reports the
' change under the shared release version. The covering index on Documents includes ReturnZip, so
' each direction drops that index, alters the columns, and then recreates the index with the same
' definition. Up and Down both depend on this drop, alter, create order.
Imports System.Data.Entity.Migrations
Imports BrateNo.Common.POCO

Namespace Migrations
    Public NotInheritable Class _2024_1_6_0_1
        Inherits DbMigration
        Implements IDBUpdate

        Const RELEASE_VERSION As String = "2024.1.0.0"

        ''' <summary>
        ''' Builds a new one-entry list on each read.
        ''' </summary>
        Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get

                Dim lstUpates As New List(Of DBUpdate)

                lstUpates.Add(New DBUpdate("Increased length of zip code fields in Documents & Receipts tables.", RELEASE_VERSION))

                Return lstUpates

            End Get
        End Property

        Public Overrides Sub Up()

            ' SQL Server refuses to alter a column that an index includes, so the index goes
            ' first.
            Sql("DROP INDEX IX_FeeAndReceptionReportIndex1 on Documents;")

            AlterColumn("dbo.Documents", "ReturnZip", Function(c) c.String(maxLength:=15))
            AlterColumn("dbo.Receipts", "CustomerZip", Function(c) c.String(maxLength:=15))
            AlterColumn("dbo.Receipts", "ReturnZip", Function(c) c.String(maxLength:=15))

            ' Rebuilt unchanged so queries keyed on DocID, RecordDateTime and DepartmentID keep
            ' the same covered columns.
            Sql("CREATE NONCLUSTERED INDEX [IX_FeeAndReceptionReportIndex1] ON [dbo].[Documents]( [DocID] ASC, [RecordDateTime] ASC, [DepartmentID] ASC )INCLUDE([DocNumber],[DocumentDate],[CustomerID],[ReceivedFrom],[ReturnTo],[ReturnAdd1],[ReturnAdd2],[ReturnCity],[ReturnState],[ReturnZip],[DateReturned],[Pages],[Notes],[Consideration],[UCCDesc],[FileNumber],[MortgageAmount]) WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, SORT_IN_TEMPDB = OFF, DROP_EXISTING = OFF, ONLINE = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON, FILLFACTOR = 90) ON [PRIMARY];")

        End Sub

        Public Overrides Sub Down()
            Sql("DROP INDEX IX_FeeAndReceptionReportIndex1 ON [dbo].[Documents]")

            ' Narrowing back to 10 fails if any stored zip is longer, for example a 12-character
            ' value written after Up.
            AlterColumn("dbo.Receipts", "ReturnZip", Function(c) c.String(maxLength:=10))
            AlterColumn("dbo.Receipts", "CustomerZip", Function(c) c.String(maxLength:=10))
            AlterColumn("dbo.Documents", "ReturnZip", Function(c) c.String(maxLength:=10))

            Sql("CREATE NONCLUSTERED INDEX [IX_FeeAndReceptionReportIndex1] ON [dbo].[Documents]( [DocID] ASC, [RecordDateTime] ASC, [DepartmentID] ASC )INCLUDE([DocNumber],[DocumentDate],[CustomerID],[ReceivedFrom],[ReturnTo],[ReturnAdd1],[ReturnAdd2],[ReturnCity],[ReturnState],[ReturnZip],[DateReturned],[Pages],[Notes],[Consideration],[UCCDesc],[FileNumber],[MortgageAmount]) WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, SORT_IN_TEMPDB = OFF, DROP_EXISTING = OFF, ONLINE = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON, FILLFACTOR = 90) ON [PRIMARY];")

        End Sub
    End Class
End Namespace
