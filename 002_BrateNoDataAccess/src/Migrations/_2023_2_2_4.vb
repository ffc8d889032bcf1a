' Builds the eRequest tables and their lookup tables as one Entity Framework 6 code-based
' migration, and reports a release note for them through IDBUpdate. Up creates each table, then
' seeds the two status tables with fixed ids. Down reverses this by dropping foreign keys first,
' then indexes, then tables. The migration framework finds the class through its
' IMigrationMetadata Id and target model, and only calls Up or Down itself.
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure

Namespace Migrations
    <System.CodeDom.Compiler.GeneratedCode("EntityFramework.Migrations", "6.4.4")>
    Public NotInheritable Class _2023_2_2_4
        Inherits DbMigration
        Implements IMigrationMetadata, IDBUpdate

        ''' <summary>
        ''' Reads resources embedded under this class's type name; the Target getter is the only
        ''' member here that uses it.
        ''' </summary>
        Private ReadOnly Resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(_2023_2_2_4))

        ''' <summary>
        ''' Version label attached to each DBUpdate entry this migration reports.
        ''' </summary>
        Private Const RELEASE_VERSION As String = "2023.2.0.0"

        ''' <summary>
        ''' Each access builds a new one-item list, so callers may change the result without
        ''' affecting later reads.
        ''' </summary>
        Public ReadOnly Property UpdateDescriptions As List(Of BrateNo.Common.POCO.DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Return New List(Of BrateNo.Common.POCO.DBUpdate) From {New BrateNo.Common.POCO.DBUpdate("Re-added tables for eRequests", RELEASE_VERSION)}
            End Get
        End Property

        ''' <summary>
        ''' Entity Framework orders migrations by this Id, so the numeric prefix places this one
        ''' after any with a smaller prefix and before any with a larger one.
        ''' </summary>
        Private ReadOnly Property IMigrationMetadata_Id As String Implements IMigrationMetadata.Id
            Get
                Return "202301302055152_2023_2_2_4"
            End Get
        End Property

        ''' <summary>
        ''' No source model is supplied, so only the target snapshot describes the schema after this
        ''' migration.
        ''' </summary>
        Private ReadOnly Property IMigrationMetadata_Source As String Implements IMigrationMetadata.Source
            Get
                Return Nothing
            End Get
        End Property

        ''' <summary>
        ''' Returns the stored model snapshot that Entity Framework compares with the current model
        ''' to detect pending changes; a missing "Target" resource yields Nothing.
        ''' </summary>
        Private ReadOnly Property IMigrationMetadata_Target As String Implements IMigrationMetadata.Target
            Get
                Return Resources.GetString("Target")
            End Get
        End Property

        Public Overrides Sub Up()
            ' Stand-alone table with no foreign keys in either direction; its key is generated by
            ' the database.
            CreateTable(
                "dbo.DataTypes",
                Function(c) New With
                    {
                        .DataTypeId = c.Int(nullable:=False, identity:=True),
                        .DataTypeDescription = c.String(nullable:=False, maxLength:=25, unicode:=False)
                    }) _
                .PrimaryKey(Function(t) t.DataTypeId)

            ' MelriBexFieldId is not an identity column, so every insert must supply its own
            ' id. The same applies to the two status tables and eRequestTypes.
            CreateTable(
                "dbo.MelriBexFields",
                Function(c) New With
                    {
                        .MelriBexFieldId = c.Int(nullable:=False, identity:=False),
                        .Table = c.String(nullable:=False, maxLength:=128, unicode:=False),
                        .Column = c.String(nullable:=False, maxLength:=128, unicode:=False),
                        .AlwaysShow = c.Boolean(nullable:=False)
                    }) _
                .PrimaryKey(Function(t) t.MelriBexFieldId)

            ' ERequestId links to the primary key of dbo.eRequests, which is ePackageID.
            ' DocumentData has no maxLength, so it becomes an unbounded non-Unicode column. Each
            ' foreign key column also gets its own index.
            CreateTable(
                "dbo.eRequestDocuments",
                Function(c) New With
                    {
                        .ERequestDocumentId = c.Int(nullable:=False, identity:=True),
                        .ERequestId = c.Int(nullable:=False),
                        .DocumentData = c.String(nullable:=False, unicode:=False),
                        .ERequestTypeId = c.Int(nullable:=False),
                        .ERequestDocumentStatusId = c.Int(nullable:=False)
                    }) _
                .PrimaryKey(Function(t) t.ERequestDocumentId) _
                .ForeignKey("dbo.eRequestDocumentStatuses", Function(t) t.ERequestDocumentStatusId) _
                .ForeignKey("dbo.eRequests", Function(t) t.ERequestId) _
                .ForeignKey("dbo.eRequestTypes", Function(t) t.ERequestTypeId) _
                .Index(Function(t) t.ERequestId) _
                .Index(Function(t) t.ERequestTypeId) _
                .Index(Function(t) t.ERequestDocumentStatusId)

            ' Ids here are supplied by the seed inserts at the end of Up, which is why this key is
            ' not an identity column.
            CreateTable(
                "dbo.eRequestDocumentStatuses",
                Function(c) New With
                    {
                        .eRequestDocumentStatusId = c.Int(nullable:=False, identity:=False),
                        .Name = c.String(nullable:=False, maxLength:=25, unicode:=False)
                    }) _
                .PrimaryKey(Function(t) t.eRequestDocumentStatusId)

            ' The key is ePackageID, not a column named after the table. StatusId must match a row
            ' in dbo.eRequestStatuses, so any new request needs a status id from 1 to 5 unless
            ' more rows are added. OriginalXML has no length limit.
            CreateTable(
                "dbo.eRequests",
                Function(c) New With
                    {
                        .ePackageID = c.Int(nullable:=False, identity:=True),
                        .RequestNumber = c.Int(nullable:=False),
                        .Customer = c.String(nullable:=False, maxLength:=50, unicode:=False),
                        .SubmittedDate = c.DateTime(nullable:=False),
                        .StatusId = c.Int(nullable:=False),
                        .ShippingDescription = c.String(nullable:=False, maxLength:=250, unicode:=False),
                        .ShippingAmount = c.Int(nullable:=False),
                        .OriginalXML = c.String(nullable:=False, unicode:=False)
                    }) _
                .PrimaryKey(Function(t) t.ePackageID) _
                .ForeignKey("dbo.eRequestStatuses", Function(t) t.StatusId) _
                .Index(Function(t) t.StatusId)

            ' Holds the request status codes seeded below; rows must be inserted with explicit
            ' ids.
            CreateTable(
                "dbo.eRequestStatuses",
                Function(c) New With
                    {
                        .ERequestStatusId = c.Int(nullable:=False, identity:=False),
                        .Name = c.String(nullable:=False, maxLength:=25, unicode:=False)
                    }) _
                .PrimaryKey(Function(t) t.ERequestStatusId)

            ' The receipt foreign keys point to dbo.Departments and dbo.Instruments, which this
            ' migration does not create, so both must already exist when Up runs. ProductId sets
            ' neither maxLength nor unicode, so it becomes an unbounded Unicode column, unlike the
            ' other text columns.
            CreateTable(
                "dbo.eRequestTypes",
                Function(c) New With
                    {
                        .ERequestTypeId = c.Int(nullable:=False, identity:=False),
                        .Name = c.String(nullable:=False, maxLength:=30, unicode:=False),
                        .ProductId = c.String(nullable:=False),
                        .PDFPath = c.String(nullable:=False, maxLength:=50, unicode:=False),
                        .ReceiptInstrumentId = c.Int(nullable:=False),
                        .ReceiptDepartmentId = c.Int(nullable:=False)
                    }) _
                .PrimaryKey(Function(t) t.ERequestTypeId) _
                .ForeignKey("dbo.Departments", Function(t) t.ReceiptDepartmentId) _
                .ForeignKey("dbo.Instruments", Function(t) t.ReceiptInstrumentId) _
                .Index(Function(t) t.ReceiptInstrumentId) _
                .Index(Function(t) t.ReceiptDepartmentId)

            ' The identity key column here is named ERequestStatusId; eRequestLookupValues and
            ' eRequestPDFFields reference it through their lookup id columns. ERequestLookupKey
            ' leaves unicode at its default, so it is Unicode text.
            CreateTable(
                "dbo.eRequestLookups",
                Function(c) New With
                    {
                        .ERequestStatusId = c.Int(nullable:=False, identity:=True),
                        .ERequestLookupKey = c.String(nullable:=False, maxLength:=250)
                    }) _
                .PrimaryKey(Function(t) t.ERequestStatusId)

            ' Each row is one key/value pair that belongs to a single lookup through
            ' eRequestLookupId.
            CreateTable(
                "dbo.eRequestLookupValues",
                Function(c) New With
                    {
                        .eRequestLookupValueId = c.Int(nullable:=False, identity:=True),
                        .eRequestLookupId = c.Int(nullable:=False),
                        .Key = c.String(nullable:=False, maxLength:=250, unicode:=False),
                        .Value = c.String(nullable:=False, maxLength:=250, unicode:=False)
                    }) _
                .PrimaryKey(Function(t) t.eRequestLookupValueId) _
                .ForeignKey("dbo.eRequestLookups", Function(t) t.eRequestLookupId) _
                .Index(Function(t) t.eRequestLookupId)

            ' Links a field on a request type's PDF to a MelriBex field and a lookup. All three
            ' foreign keys are non-nullable, so every PDF field row needs a valid type, field and
            ' lookup.
            CreateTable(
                "dbo.eRequestPDFFields",
                Function(c) New With
                    {
                        .PDFFieldId = c.Int(nullable:=False, identity:=True),
                        .eRequestTypeId = c.Int(nullable:=False),
                        .FieldName = c.String(nullable:=False, maxLength:=25, unicode:=False),
                        .MelriBexFieldId = c.Int(nullable:=False),
                        .ERequestLookupId = c.Int(nullable:=False)
                    }) _
                .PrimaryKey(Function(t) t.PDFFieldId) _
                .ForeignKey("dbo.MelriBexFields", Function(t) t.MelriBexFieldId) _
                .ForeignKey("dbo.eRequestLookups", Function(t) t.ERequestLookupId) _
                .ForeignKey("dbo.eRequestTypes", Function(t) t.eRequestTypeId) _
                .Index(Function(t) t.eRequestTypeId) _
                .Index(Function(t) t.MelriBexFieldId) _
                .Index(Function(t) t.ERequestLookupId)

            ' Join table pairing request types with MelriBex fields. Its surrogate identity key
            ' means that nothing here prevents the same pair from being stored twice.
            CreateTable(
                "dbo.eRequestTypeMelriBexFields",
                Function(c) New With
                    {
                        .eRequestTypeMelriBexFieldId = c.Int(nullable:=False, identity:=True),
                        .ERequestTypeId = c.Int(nullable:=False),
                        .MelriBexFieldId = c.Int(nullable:=False)
                    }) _
                .PrimaryKey(Function(t) t.eRequestTypeMelriBexFieldId) _
                .ForeignKey("dbo.MelriBexFields", Function(t) t.MelriBexFieldId) _
                .ForeignKey("dbo.eRequestTypes", Function(t) t.ERequestTypeId) _
                .Index(Function(t) t.ERequestTypeId) _
                .Index(Function(t) t.MelriBexFieldId)

            ' The seeds must run after CreateTable, and they need explicit ids because the status
            ' keys are not identity columns. Running Up a second time on the same database fails
            ' on duplicate keys.
            Sql("INSERT INTO [dbo].[eRequestStatuses] ([eRequestStatusId],[Name]) VALUES (1,'In Progress')")
            Sql("INSERT INTO [dbo].[eRequestStatuses] ([eRequestStatusId],[Name]) VALUES (2,'All Items Fulfilled')")
            Sql("INSERT INTO [dbo].[eRequestStatuses] ([eRequestStatusId],[Name]) VALUES (3,'Not Fulfilled')")
            Sql("INSERT INTO [dbo].[eRequestStatuses] ([eRequestStatusId],[Name]) VALUES (4,'County Processing')")
            Sql("INSERT INTO [dbo].[eRequestStatuses] ([eRequestStatusId],[Name]) VALUES (5,'Partially Fulfilled')")

            ' Document statuses use a separate id set from request statuses, so the same number,
            ' such as 1, means a different row in each table.
            Sql("INSERT INTO [dbo].[eRequestDocumentStatuses] ([eRequestDocumentStatusId],[Name]) VALUES (1,'In Progress')")
            Sql("INSERT INTO [dbo].[eRequestDocumentStatuses] ([eRequestDocumentStatusId],[Name]) VALUES (2,'Processed')")
            Sql("INSERT INTO [dbo].[eRequestDocumentStatuses] ([eRequestDocumentStatusId],[Name]) VALUES (3,'No Record')")
            Sql("INSERT INTO [dbo].[eRequestDocumentStatuses] ([eRequestDocumentStatusId],[Name]) VALUES (4,'Rejected')")
            Sql("INSERT INTO [dbo].[eRequestDocumentStatuses] ([eRequestDocumentStatusId],[Name]) VALUES (5,'County Processing')")
        End Sub

        Public Overrides Sub Down()
            ' Every foreign key is dropped first, so the DropTable calls below can run in any
            ' order without hitting a constraint. Dropping the keys to dbo.Departments and
            ' dbo.Instruments leaves those two tables in place.
            DropForeignKey("dbo.eRequestTypeMelriBexFields", "ERequestTypeId", "dbo.eRequestTypes")
            DropForeignKey("dbo.eRequestTypeMelriBexFields", "MelriBexFieldId", "dbo.MelriBexFields")
            DropForeignKey("dbo.eRequestPDFFields", "eRequestTypeId", "dbo.eRequestTypes")
            DropForeignKey("dbo.eRequestPDFFields", "ERequestLookupId", "dbo.eRequestLookups")
            DropForeignKey("dbo.eRequestPDFFields", "MelriBexFieldId", "dbo.MelriBexFields")
            DropForeignKey("dbo.eRequestLookupValues", "eRequestLookupId", "dbo.eRequestLookups")
            DropForeignKey("dbo.eRequestDocuments", "ERequestTypeId", "dbo.eRequestTypes")
            DropForeignKey("dbo.eRequestTypes", "ReceiptInstrumentId", "dbo.Instruments")
            DropForeignKey("dbo.eRequestTypes", "ReceiptDepartmentId", "dbo.Departments")
            DropForeignKey("dbo.eRequestDocuments", "ERequestId", "dbo.eRequests")
            DropForeignKey("dbo.eRequests", "StatusId", "dbo.eRequestStatuses")
            DropForeignKey("dbo.eRequestDocuments", "ERequestDocumentStatusId", "dbo.eRequestDocumentStatuses")
            ' Removes the foreign key indexes that Up created, one per referencing column.
            DropIndex("dbo.eRequestTypeMelriBexFields", New String() {"MelriBexFieldId"})
            DropIndex("dbo.eRequestTypeMelriBexFields", New String() {"ERequestTypeId"})
            DropIndex("dbo.eRequestPDFFields", New String() {"ERequestLookupId"})
            DropIndex("dbo.eRequestPDFFields", New String() {"MelriBexFieldId"})
            DropIndex("dbo.eRequestPDFFields", New String() {"eRequestTypeId"})
            DropIndex("dbo.eRequestLookupValues", New String() {"eRequestLookupId"})
            DropIndex("dbo.eRequestTypes", New String() {"ReceiptDepartmentId"})
            DropIndex("dbo.eRequestTypes", New String() {"ReceiptInstrumentId"})
            DropIndex("dbo.eRequests", New String() {"StatusId"})
            DropIndex("dbo.eRequestDocuments", New String() {"ERequestDocumentStatusId"})
            DropIndex("dbo.eRequestDocuments", New String() {"ERequestTypeId"})
            DropIndex("dbo.eRequestDocuments", New String() {"ERequestId"})
            ' Dropping the status tables also removes the rows seeded in Up, so running Up again
            ' can insert them cleanly.
            DropTable("dbo.eRequestTypeMelriBexFields")
            DropTable("dbo.eRequestPDFFields")
            DropTable("dbo.eRequestLookupValues")
            DropTable("dbo.eRequestLookups")
            DropTable("dbo.eRequestTypes")
            DropTable("dbo.eRequestStatuses")
            DropTable("dbo.eRequests")
            DropTable("dbo.eRequestDocumentStatuses")
            DropTable("dbo.eRequestDocuments")
            DropTable("dbo.MelriBexFields")
            DropTable("dbo.DataTypes")
        End Sub

    End Class
End Namespace
