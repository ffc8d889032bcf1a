' Adds fourteen multi-column statistics and one nonclustered covering index across the
' DocInstruments, Documents, Legals, Parties and ReceiptItems tables, and removes them all on
' rollback. Up builds each T-SQL statement in a shared StringBuilder, collects the texts in a
' list, then queues them in that order. Down drops the same objects by name. The Id and Target
' properties place the migration in Entity Framework's history, and UpdateDescriptions reports it
' under the 2024.4 release.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources
Imports System.Text

Namespace Migrations
    <GeneratedCode("EntityFramework.Migrations", "6.5.1")>
    Public NotInheritable Class AddDocumentStatistics
        Inherits DbMigration
        Implements IDBUpdate
        Implements IMigrationMetadata

        ''' <summary>
        ''' Resources embedded for this type; only the Target property reads from it, using the key
        ''' "Target".
        ''' </summary>
        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(AddDocumentStatistics))

        Private Const RELEASE_VERSION As String = "2024.4.0.0"

        Public ReadOnly Property UpdateDescriptions As List(Of Common.POCO.DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim result As New List(Of Common.POCO.DBUpdate)
                result.Add(New Common.POCO.DBUpdate(
                           "Adding STATISTICS & a new Index for the Documents Grid query.", RELEASE_VERSION))
                Return result
            End Get
        End Property


        Public Overrides Sub Up()

            ' Every statement is collected before any is queued, and the single builder is reused.
            ' The ToString-then-Clear pair after each block keeps one statement's text from
            ' leaking into the next.
            Dim statements As List(Of String) = New List(Of String)
            Dim statement As System.Text.StringBuilder = New System.Text.StringBuilder()

            ' CREATE STATISTICS fails if statistics of that name already exist on the table, so Up
            ' cannot be applied twice to one database. Each name must stay identical to the one
            ' dropped in Down.
            statement.AppendLine("CREATE STATISTICS [_dta_stat_1893581784_3_2] ON [dbo].[DocInstruments]([InstrumentID], [DocID]);")
            statements.Add(statement.ToString())
            statement.Clear()

            statement.AppendLine("CREATE STATISTICS [_dta_stat_1810105489_1_3] ON [dbo].[Documents]([DocID], [DepartmentID]);")
            statements.Add(statement.ToString())
            statement.Clear()

            ' Nine statistics on Legals cover different orderings and subsets of Sort, Block,
            ' SubdivisionID, CityID, DocID and LegalID. Multi-column statistics let the optimizer
            ' judge how selective combinations of these columns are, not only each column alone.
            statement.AppendLine("CREATE STATISTICS [_dta_stat_514100872_17_4_3_2] ON [dbo].[Legals]([Sort], [SubdivisionID], [CityID], [DocID]);")
            statements.Add(statement.ToString())
            statement.Clear()

            statement.AppendLine("CREATE STATISTICS [_dta_stat_514100872_17_5_4_3_2] ON [dbo].[Legals]([Sort], [Block], [SubdivisionID], [CityID], [DocID]);")
            statements.Add(statement.ToString())
            statement.Clear()

            statement.AppendLine("CREATE STATISTICS [_dta_stat_514100872_2_1_4_3_17] ON [dbo].[Legals]([DocID], [LegalID], [SubdivisionID], [CityID], [Sort]);")
            statements.Add(statement.ToString())
            statement.Clear()

            statement.AppendLine("CREATE STATISTICS [_dta_stat_514100872_3_5_17] ON [dbo].[Legals]([CityID], [Block], [Sort]);")
            statements.Add(statement.ToString())
            statement.Clear()

            statement.AppendLine("CREATE STATISTICS [_dta_stat_514100872_4_3_1_5] ON [dbo].[Legals]([SubdivisionID], [CityID], [LegalID], [Block]);")
            statements.Add(statement.ToString())
            statement.Clear()

            statement.AppendLine("CREATE STATISTICS [_dta_stat_514100872_4_3_2_1_5] ON [dbo].[Legals]([SubdivisionID], [CityID], [DocID], [LegalID], [Block]);")
            statements.Add(statement.ToString())
            statement.Clear()

            statement.AppendLine("CREATE STATISTICS [_dta_stat_514100872_4_5_17] ON [dbo].[Legals]([SubdivisionID], [Block], [Sort]);")
            statements.Add(statement.ToString())
            statement.Clear()

            statement.AppendLine("CREATE STATISTICS [_dta_stat_514100872_5_17_1_3] ON [dbo].[Legals]([Block], [Sort], [LegalID], [CityID]);")
            statements.Add(statement.ToString())
            statement.Clear()

            statement.AppendLine("CREATE STATISTICS [_dta_stat_514100872_5_17_1_4_3_2] ON [dbo].[Legals]([Block], [Sort], [LegalID], [SubdivisionID], [CityID], [DocID]);")
            statements.Add(statement.ToString())
            statement.Clear()

            ' The index is keyed on SortOrder, PartyType and DocID and includes PartyID and
            ' PartyName, so a query using those keys and reading those two columns can be answered
            ' from the index alone. DROP_EXISTING = OFF fails if the name exists, and ONLINE = OFF
            ' holds locks on Parties while building.
            statement.AppendLine("CREATE NONCLUSTERED INDEX ")
            statement.AppendLine("[_dta_index_Parties_48_2133582639__K5_K4_K2_1_3] ON [dbo].[Parties] ")
            statement.AppendLine("(")
            statement.AppendLine("[SortOrder] ASC,")
            statement.AppendLine("[PartyType] ASC,")
            statement.AppendLine("[DocID] ASC")
            statement.AppendLine(") ")
            statement.AppendLine("INCLUDE([PartyID],[PartyName]) WITH (SORT_IN_TEMPDB = OFF, ")
            statement.AppendLine("DROP_EXISTING = OFF, ONLINE = OFF) ON [PRIMARY];")
            statements.Add(statement.ToString())
            statement.Clear()

            statement.AppendLine("CREATE STATISTICS [_dta_stat_2133582639_2_4] ON [dbo].[Parties]([DocID], [PartyType]);")
            statements.Add(statement.ToString())
            statement.Clear()

            statement.AppendLine("CREATE STATISTICS [_dta_stat_2133582639_2_5] ON [dbo].[Parties]([DocID], [SortOrder]);")
            statements.Add(statement.ToString())
            statement.Clear()

            statement.AppendLine("CREATE STATISTICS [_dta_stat_1922105888_2_3] ON [dbo].[ReceiptItems]([ReceiptID], [DocID]);")
            statements.Add(statement.ToString())
            statement.Clear()

            ' Sql runs nothing at this point; it queues a SQL operation, and Entity Framework
            ' executes the queued statements in list order when the migration is applied.
            For Each update In statements
                Me.Sql(update)
            Next
        End Sub

        Public Overrides Sub Down()

            ' Drops the fifteen objects Up created, in the same order, naming each statistics
            ' object through its table. Any name that differs from Up makes that drop fail and
            ' halts the rollback.
            Me.Sql("DROP STATISTICS [dbo].[DocInstruments].[_dta_stat_1893581784_3_2];")
            Me.Sql("DROP STATISTICS [dbo].[Documents].[_dta_stat_1810105489_1_3];")
            Me.Sql("DROP STATISTICS [dbo].[Legals].[_dta_stat_514100872_17_4_3_2];")
            Me.Sql("DROP STATISTICS [dbo].[Legals].[_dta_stat_514100872_17_5_4_3_2];")
            Me.Sql("DROP STATISTICS [dbo].[Legals].[_dta_stat_514100872_2_1_4_3_17];")
            Me.Sql("DROP STATISTICS [dbo].[Legals].[_dta_stat_514100872_3_5_17];")
            Me.Sql("DROP STATISTICS [dbo].[Legals].[_dta_stat_514100872_4_3_1_5];")
            Me.Sql("DROP STATISTICS [dbo].[Legals].[_dta_stat_514100872_4_3_2_1_5];")
            Me.Sql("DROP STATISTICS [dbo].[Legals].[_dta_stat_514100872_4_5_17];")
            Me.Sql("DROP STATISTICS [dbo].[Legals].[_dta_stat_514100872_5_17_1_3];")
            Me.Sql("DROP STATISTICS [dbo].[Legals].[_dta_stat_514100872_5_17_1_4_3_2];")
            ' The index is removed with DROP INDEX rather than DROP STATISTICS, which also
            ' discards the statistics kept for it.
            Me.Sql("DROP INDEX [_dta_index_Parties_48_2133582639__K5_K4_K2_1_3] ON [dbo].[Parties];")
            Me.Sql("DROP STATISTICS [dbo].[Parties].[_dta_stat_2133582639_2_4];")
            Me.Sql("DROP STATISTICS [dbo].[Parties].[_dta_stat_2133582639_2_5];")
            Me.Sql("DROP STATISTICS [dbo].[ReceiptItems].[_dta_stat_1922105888_2_3];")

        End Sub


        Private ReadOnly Property IMigrationMetadata_Id As String Implements IMigrationMetadata.Id
            Get
                ' Entity Framework orders migrations and records them in its history by this Id,
                ' so it must stay unique and sort after those it follows.
                Return "202409161545068_2024_4_6_0_1"
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Source As String Implements IMigrationMetadata.Source
            Get
                Return Nothing
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Target As String Implements IMigrationMetadata.Target
            Get
                ' Returns the model snapshot stored under the Target resource key.
                Return Resources.GetString("Target")
            End Get
        End Property

    End Class

End Namespace
