' Entity Framework 6 schema migration that replaces the eRequest lookup tables with a
' value-option-set pair of tables and repoints eRequestPDFFields at the new set table. Up drops
' the old foreign keys and indexes, builds the two new tables, swaps the PDF field's link column
' and removes the old tables. Down rebuilds the old shape by undoing those steps in reverse order.
' Through IMigrationMetadata the class supplies the id and target model that EF uses to track
' applied migrations. Through IDBUpdate it reports a description tagged with the release constant.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports BrateNo.Common.POCO

Namespace Migrations
    <GeneratedCode("EntityFramework.Migrations", "6.4.4")>
    Public NotInheritable Class RestructureERequestLookups
        Inherits DbMigration
        Implements IMigrationMetadata
        Implements IDBUpdate

        ''' <summary>
        ''' Resolves the resource file embedded beside this class type, from which the Target getter
        ''' reads its model snapshot.
        ''' </summary>
        Private ReadOnly Resources As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager(GetType(RestructureERequestLookups))
        ''' <summary>
        ''' Version string attached to the DBUpdate entry this migration reports.
        ''' </summary>
        Private Const RELEASE_VERSION As String = "2023.2.0.0"

        Private ReadOnly Property IMigrationMetadata_Id() As String Implements IMigrationMetadata.Id
            Get
                ' EF orders and records applied migrations by this id, so changing it makes EF
                ' treat this as a different, unapplied migration.
                Return "202302260001553_2023_2_4_13"
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Source() As String Implements IMigrationMetadata.Source
            Get
                ' No source model is supplied; only the target snapshot is given.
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
                ' Builds a new list on every read, holding one entry tagged with the release
                ' constant.
                Dim dbUpdates As New List(Of DBUpdate)
                dbUpdates.Add(New DBUpdate("Renamed som eRequest tables.", RELEASE_VERSION))
                Return dbUpdates
            End Get
        End Property

        Public Overrides Sub Up()
            ' Foreign keys and indexes on the old lookup id columns go first, because the database
            ' refuses to drop a column or table that a constraint or index still uses.
            DropForeignKey("dbo.eRequestPDFFields", "ERequestLookupId", "dbo.eRequestLookups")
            DropForeignKey("dbo.eRequestLookupValues", "eRequestLookupId", "dbo.eRequestLookups")
            DropIndex("dbo.eRequestPDFFields", New String() {"ERequestLookupId"})
            DropIndex("dbo.eRequestLookupValues", New String() {"eRequestLookupId"})
            CreateTable(
                "dbo.ERequestFieldValueOptionSets",
                Function(c) New With
                    {
                        .ERequestFieldValueOptionId = c.Int(nullable:=False, identity:=True),
                        .ERequestFieldValueOptionKey = c.String(nullable:=False, maxLength:=250)
                    }) _
                .PrimaryKey(Function(t) t.ERequestFieldValueOptionId)
            ' Created after the set table because its cascade-delete foreign key points there, so
            ' deleting a set also removes its options.
            CreateTable(
                "dbo.ERequestPDFFieldValueOptions",
                Function(c) New With
                    {
                        .ERequestFieldValueOptionId = c.Int(nullable:=False, identity:=True),
                        .ERequestFieldValueOptionSetId = c.Int(nullable:=False),
                        .[Key] = c.String(nullable:=False, maxLength:=250, unicode:=False),
                        .Value = c.String(nullable:=False, maxLength:=250, unicode:=False)
                    }) _
                .PrimaryKey(Function(t) t.ERequestFieldValueOptionId) _
                .ForeignKey("dbo.ERequestFieldValueOptionSets", Function(t) t.ERequestFieldValueOptionSetId, cascadeDelete:=True) _
                .Index(Function(t) t.ERequestFieldValueOptionSetId)
            ' Added as a nullable int so existing PDF field rows need no value and start with no
            ' set; its index and foreign key are created only once the column exists.
            AddColumn("dbo.eRequestPDFFields", "ERequestFieldValueOptionSetId", Function(c) c.Int())
            CreateIndex("dbo.eRequestPDFFields", "ERequestFieldValueOptionSetId")
            AddForeignKey("dbo.eRequestPDFFields", "ERequestFieldValueOptionSetId", "dbo.ERequestFieldValueOptionSets", "ERequestFieldValueOptionId")
            ' No rows are copied from the old lookup column or tables before they are dropped, so
            ' existing lookup data does not carry over.
            DropColumn("dbo.eRequestPDFFields", "ERequestLookupId")
            DropTable("dbo.eRequestLookups")
            DropTable("dbo.eRequestLookupValues")
        End Sub

        Public Overrides Sub Down()
            ' The old tables are recreated without foreign keys here; the keys are added only at
            ' the end, after the PDF field column exists again.
            CreateTable(
                "dbo.eRequestLookupValues",
                Function(c) New With
                    {
                        .eRequestLookupValueId = c.Int(nullable:=False, identity:=True),
                        .eRequestLookupId = c.Int(nullable:=False),
                        .[Key] = c.String(nullable:=False, maxLength:=250, unicode:=False),
                        .Value = c.String(nullable:=False, maxLength:=250, unicode:=False)
                    }) _
                .PrimaryKey(Function(t) t.eRequestLookupValueId)
            CreateTable(
                "dbo.eRequestLookups",
                Function(c) New With
                    {
                        .ERequestStatusId = c.Int(nullable:=False, identity:=True),
                        .ERequestLookupKey = c.String(nullable:=False, maxLength:=250)
                    }) _
                .PrimaryKey(Function(t) t.ERequestStatusId)
            ' Restored as a nullable int with no values, since Up kept none.
            AddColumn("dbo.eRequestPDFFields", "ERequestLookupId", Function(c) c.Int())
            ' The new foreign keys and indexes are dropped before their columns and tables,
            ' reversing the order used in Up.
            DropForeignKey("dbo.ERequestPDFFieldValueOptions", "ERequestFieldValueOptionSetId", "dbo.ERequestFieldValueOptionSets")
            DropForeignKey("dbo.eRequestPDFFields", "ERequestFieldValueOptionSetId", "dbo.ERequestFieldValueOptionSets")
            DropIndex("dbo.ERequestPDFFieldValueOptions", New String() {"ERequestFieldValueOptionSetId"})
            DropIndex("dbo.eRequestPDFFields", New String() {"ERequestFieldValueOptionSetId"})
            DropColumn("dbo.eRequestPDFFields", "ERequestFieldValueOptionSetId")
            DropTable("dbo.ERequestPDFFieldValueOptions")
            DropTable("dbo.ERequestFieldValueOptionSets")
            CreateIndex("dbo.eRequestLookupValues", "eRequestLookupId")
            CreateIndex("dbo.eRequestPDFFields", "ERequestLookupId")
            ' The lookup table's key column here is ERequestStatusId, matching the table created
            ' above; values cascade-delete with their lookup, while PDF fields do not.
            AddForeignKey("dbo.eRequestLookupValues", "eRequestLookupId", "dbo.eRequestLookups", "ERequestStatusId", cascadeDelete:=True)
            AddForeignKey("dbo.eRequestPDFFields", "ERequestLookupId", "dbo.eRequestLookups", "ERequestStatusId")
        End Sub
    End Class
End Namespace
