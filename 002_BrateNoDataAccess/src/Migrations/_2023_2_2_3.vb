' Removes the eRequest feature's tables as an Entity Framework 6 code-based migration, and
' rebuilds them when the migration is rolled back. EF calls Up when migrating forward and Down
' when reverting. Each inherited DbMigration call adds an operation to a list, and EF turns that
' list into SQL in call order, so the order of calls inside each method matters. The metadata
' properties give EF this migration's Id and stored model snapshot. UpdateDescriptions reports a
' one-line summary, tagged with the release string, through the program's IDBUpdate interface.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources
Imports BrateNo.Common.POCO

Namespace Migrations
    <GeneratedCode("EntityFramework.Migrations", "6.4.4")>
    Public NotInheritable Class _2023_2_2_3
        Inherits DbMigration
        Implements IMigrationMetadata
        Implements IDBUpdate

        ''' <summary>
        ''' Looks up resources embedded under this class's full type name, which is where the Target
        ''' snapshot string is read from.
        ''' </summary>
        Private ReadOnly Resources As New ResourceManager(GetType(_2023_2_2_3))

        ''' <summary>
        ''' Shared by every DBUpdate entry this migration reports, so a change here relabels the
        ''' whole migration's summary.
        ''' </summary>
        Private Const RELEASE_VERSION As String = "2023.2.0.0"

        ''' <summary>
        ''' EF6 orders migrations by this Id and records it in the migrations history table, so
        ''' changing it makes EF treat this as a different, unapplied migration.
        ''' </summary>
        Private ReadOnly Property IMigrationMetadata_Id() As String Implements IMigrationMetadata.Id
            Get
                Return "202301302047577_2023_2_2_3"
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Source() As String Implements IMigrationMetadata.Source
            Get
                ' Nothing means no source model snapshot is supplied to EF for this migration.
                Return Nothing
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Target() As String Implements IMigrationMetadata.Target
            Get
                ' Returns the serialized model snapshot EF compares against to detect pending
                ' model changes; a missing "Target" resource gives Nothing.
                Return Resources.GetString("Target")
            End Get
        End Property

        Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                ' A fresh list is built on each read, so callers can modify it without affecting
                ' later reads.
                Dim lDBUpdates As New List(Of DBUpdate)
                lDBUpdates.Add(New DBUpdate("Removed tables for eRequests", RELEASE_VERSION))

                Return lDBUpdates
            End Get
        End Property
        ''' <summary>
        ''' Runs in three phases: it rebuilds the MelriBexFields keys, then removes all constraints
        ''' and indexes among the eRequest tables, then drops the tables themselves.
        ''' </summary>
        Public Overrides Sub Up()
            ' The two foreign keys that reference MelriBexFields.MelriBexFieldId are dropped
            ' first, then both primary keys. SQL Server will not alter a column that is part of a
            ' primary key or is referenced by a foreign key. The keys are rebuilt once the columns
            ' are plain non-identity ints.
            DropForeignKey("dbo.eRequestPDFFields", "MelriBexFieldId", "dbo.MelriBexFields")
            DropForeignKey("dbo.eRequestTypeMelriBexFields", "MelriBexFieldId", "dbo.MelriBexFields")
            DropPrimaryKey("dbo.MelriBexFields")
            DropPrimaryKey("dbo.eRequestTypeMelriBexFields")
            AlterColumn("dbo.MelriBexFields", "MelriBexFieldId", Function(c) c.Int(nullable:=False))
            AlterColumn("dbo.eRequestTypeMelriBexFields", "eRequestTypeMelriBexFieldId", Function(c) c.Int(nullable:=False))
            AddPrimaryKey("dbo.MelriBexFields", "MelriBexFieldId")
            AddPrimaryKey("dbo.eRequestTypeMelriBexFields", "eRequestTypeMelriBexFieldId")
            AddForeignKey("dbo.eRequestPDFFields", "MelriBexFieldId", "dbo.MelriBexFields", "MelriBexFieldId")
            AddForeignKey("dbo.eRequestTypeMelriBexFields", "MelriBexFieldId", "dbo.MelriBexFields", "MelriBexFieldId")
            ' Drops the twelve foreign keys that Down declares, including the two just re-added
            ' above and the eRequestTypes links to Instruments and Departments. Once they are
            ' gone, no constraint ties these tables together.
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
            ' Removes the twelve foreign-key column indexes that Down's CreateTable calls declare,
            ' one for each dropped foreign key.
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
            ' With every foreign key between these tables already dropped, the DropTable order is
            ' not constrained by references. Instruments and Departments are untouched because
            ' only the links to them were removed.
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
            ' DataTypes has no foreign key or index in Down, so it needs no earlier step before
            ' being dropped.
            DropTable("dbo.DataTypes")
        End Sub
        
        ''' <summary>
        ''' Recreates the eleven tables with their keys, foreign keys and indexes, seeds both status
        ''' lookups, and then restores identity on the two MelriBexFields-related key columns. The
        ''' dropped tables' data is not restored, only their structure and the seed rows.
        ''' </summary>
        Public Overrides Sub Down()
            ' The unicode:=False strings map to varchar columns, and maxLength bounds them, such
            ' as 25 characters for DataTypeDescription.
            CreateTable(
                "dbo.DataTypes",
                Function(c) New With
                    {
                        .DataTypeId = c.Int(nullable:=False, identity:=True),
                        .DataTypeDescription = c.String(nullable:=False, maxLength:=25, unicode:=False)
                    }) _
                .PrimaryKey(Function(t) t.DataTypeId)
            
            CreateTable(
                "dbo.MelriBexFields",
                Function(c) New With
                    {
                        .MelriBexFieldId = c.Int(nullable:=False, identity:=True),
                        .Table = c.String(nullable:=False, maxLength:=128, unicode:=False),
                        .Column = c.String(nullable:=False, maxLength:=128, unicode:=False),
                        .AlwaysShow = c.Boolean(nullable:=False)
                    }) _
                .PrimaryKey(Function(t) t.MelriBexFieldId)
            
            ' The foreign keys here point at eRequestDocumentStatuses, eRequests and
            ' eRequestTypes, which are created by later CreateTable calls in this method.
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
            
            ' The key has no identity, so the seed INSERTs below must supply explicit ids 1 to 5.
            CreateTable(
                "dbo.eRequestDocumentStatuses",
                Function(c) New With
                    {
                        .eRequestDocumentStatusId = c.Int(nullable:=False),
                        .Name = c.String(nullable:=False, maxLength:=25, unicode:=False)
                    }) _
                .PrimaryKey(Function(t) t.eRequestDocumentStatusId)
            
            ' StatusId references eRequestStatuses, whose rows are seeded after all tables are
            ' created.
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
            
            CreateTable(
                "dbo.eRequestStatuses",
                Function(c) New With
                    {
                        .ERequestStatusId = c.Int(nullable:=False),
                        .Name = c.String(nullable:=False, maxLength:=25, unicode:=False)
                    }) _
                .PrimaryKey(Function(t) t.ERequestStatusId)
            
            ' Both receipt foreign keys point at Departments and Instruments, which Up leaves in
            ' place, so they already exist when this runs.
            CreateTable(
                "dbo.eRequestTypes",
                Function(c) New With
                    {
                        .ERequestTypeId = c.Int(nullable:=False, identity:=True),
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
            
            ' eRequestLookupValues and eRequestPDFFields both declare foreign keys to this table.
            CreateTable(
                "dbo.eRequestLookups",
                Function(c) New With
                    {
                        .ERequestStatusId = c.Int(nullable:=False, identity:=True),
                        .ERequestLookupKey = c.String(nullable:=False, maxLength:=250)
                    }) _
                .PrimaryKey(Function(t) t.ERequestStatusId)
            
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
            
            ' Every mapped PDF field must reference an existing type, MelriBexFields row and
            ' lookup, because all three foreign-key columns are non-nullable.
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
            
            ' Links eRequestTypes to MelriBexFields through one row per pairing, with a foreign
            ' key and index on each side.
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
            
            ' Runs after CreateTable, so the table exists. Because the key is not an identity
            ' column, each row's id is fixed here, for example 5 for 'Partially Fulfilled'.
            Sql("INSERT INTO [dbo].[eRequestStatuses] ([eRequestStatusId],[Name]) VALUES (1,'In Progress')")
            Sql("INSERT INTO [dbo].[eRequestStatuses] ([eRequestStatusId],[Name]) VALUES (2,'All Items Fulfilled')")
            Sql("INSERT INTO [dbo].[eRequestStatuses] ([eRequestStatusId],[Name]) VALUES (3,'Not Fulfilled')")
            Sql("INSERT INTO [dbo].[eRequestStatuses] ([eRequestStatusId],[Name]) VALUES (4,'County Processing')")
            Sql("INSERT INTO [dbo].[eRequestStatuses] ([eRequestStatusId],[Name]) VALUES (5,'Partially Fulfilled')")

            ' Uses the same 1 to 5 explicit-id scheme as the request statuses, with names specific
            ' to documents.
            Sql("INSERT INTO [dbo].[eRequestDocumentStatuses] ([eRequestDocumentStatusId],[Name]) VALUES (1,'In Progress')")
            Sql("INSERT INTO [dbo].[eRequestDocumentStatuses] ([eRequestDocumentStatusId],[Name]) VALUES (2,'Processed')")
            Sql("INSERT INTO [dbo].[eRequestDocumentStatuses] ([eRequestDocumentStatusId],[Name]) VALUES (3,'No Record')")
            Sql("INSERT INTO [dbo].[eRequestDocumentStatuses] ([eRequestDocumentStatusId],[Name]) VALUES (4,'Rejected')")
            Sql("INSERT INTO [dbo].[eRequestDocumentStatuses] ([eRequestDocumentStatusId],[Name]) VALUES (5,'County Processing')")

            ' Reverses Up's first block in mirror order: foreign keys are dropped, then primary
            ' keys, then the columns are changed, and the keys and foreign keys are added back in
            ' reverse.
            DropForeignKey("dbo.eRequestTypeMelriBexFields", "MelriBexFieldId", "dbo.MelriBexFields")
            DropForeignKey("dbo.eRequestPDFFields", "MelriBexFieldId", "dbo.MelriBexFields")
            DropPrimaryKey("dbo.eRequestTypeMelriBexFields")
            DropPrimaryKey("dbo.MelriBexFields")
            AlterColumn("dbo.eRequestTypeMelriBexFields", "eRequestTypeMelriBexFieldId", Function(c) c.Int(nullable:=False, identity:=True))
            AlterColumn("dbo.MelriBexFields", "MelriBexFieldId", Function(c) c.Int(nullable:=False, identity:=True))
            AddPrimaryKey("dbo.eRequestTypeMelriBexFields", "eRequestTypeMelriBexFieldId")
            AddPrimaryKey("dbo.MelriBexFields", "MelriBexFieldId")
            AddForeignKey("dbo.eRequestTypeMelriBexFields", "MelriBexFieldId", "dbo.MelriBexFields", "MelriBexFieldId")
            AddForeignKey("dbo.eRequestPDFFields", "MelriBexFieldId", "dbo.MelriBexFields", "MelriBexFieldId")
        End Sub
    End Class
End Namespace
