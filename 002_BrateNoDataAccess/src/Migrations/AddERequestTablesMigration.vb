Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources
Imports BrateNo.Common.POCO

Namespace Migrations

    ''' <summary>
    ''' Besides the schema change, this class reports release notes through IDBUpdate.
    ''' </summary>
    <GeneratedCode("EntityFramework.Migrations", "6.4.4")>
    Public NotInheritable Class AddERequestTablesMigration
        Inherits DbMigration
        Implements IMigrationMetadata
        Implements IDBUpdate

        ''' <summary>
        ''' This reads the resource file named after this class. EF takes "Target", the model
        ''' snapshot after this migration, from that file. GetString returns Nothing if the entry is
        ''' missing.
        ''' </summary>
        Private ReadOnly Resources As New ResourceManager(GetType(AddERequestTablesMigration))

        ''' <summary>
        ''' This release number is stamped on every update note this migration reports.
        ''' </summary>
        Private Const RELEASE_VERSION As String = "2023.2.0.0"

        ''' <summary>
        ''' EF reads Id, Source and Target only through IMigrationMetadata, so these members are
        ''' private and nothing in this class calls them.
        ''' </summary>
        Private ReadOnly Property IMigrationMetadata_Id() As String Implements IMigrationMetadata.Id
            Get
                ' Migrations record this Id in __MigrationHistory and run in Id order, so the
                ' leading timestamp places it after earlier migrations. Changing the Id on a
                ' database that already has it makes it pending again, and Up then fails because
                ' the tables already exist.
                Return "202301272205364_2023_2_2_2"
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Source() As String Implements IMigrationMetadata.Source
            Get
                ' No source model snapshot is supplied here; only Target is read from the resource
                ' file.
                Return Nothing
            End Get
        End Property

        ''' <summary>
        ''' EF treats this snapshot as the model state after this migration when it checks whether
        ''' the code model has changed since, so editing or losing the resource entry changes what
        ''' EF sees as pending.
        ''' </summary>
        Private ReadOnly Property IMigrationMetadata_Target() As String Implements IMigrationMetadata.Target
            Get
                Return Resources.GetString("Target")
            End Get
        End Property

#Region "Update Notes"

        ''' <summary>
        ''' Each call builds a new list with one note tied to RELEASE_VERSION.
        ''' </summary>
        ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim u As List(Of DBUpdate) = New List(Of DBUpdate)

                'Add Statements
                u.Add(New DBUpdate("Added new tables for eRequests Module.", RELEASE_VERSION))

                ' The caller gets a fresh list, so adding to or clearing it does not affect the
                ' notes returned by later calls.
                Return u
            End Get
        End Property

#End Region

        ''' <summary>
        ''' Up creates eleven tables and then seeds the two status tables. Every column is declared
        ''' non-null, so any insert must give a value for each column that is not an identity key.
        ''' </summary>
        Public Overrides Sub Up()
            ' DataTypes has no foreign key to or from any table created here.
            CreateTable(
                "dbo.DataTypes",
                Function(c) New With
                    {
                        .DataTypeId = c.Int(nullable:=False, identity:=True),
                        .DataTypeDescription = c.String(nullable:=False, maxLength:=25, unicode:=False)
                    }) _
                .PrimaryKey(Function(t) t.DataTypeId)

            ' Table and Column are varchar(128), the same length limit SQL Server puts on table
            ' and column names. Deleting a row here cascades to its rows in eRequestPDFFields and
            ' eRequestTypeMelriBexFields.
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

            ' All three foreign keys cascade, so deleting a request, a request type or a document
            ' status removes its documents too. ERequestId points at the eRequests primary key,
            ' which is the column ePackageID. DocumentData has no maxLength, so it becomes
            ' varchar(max). Each foreign key column gets its own index.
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
                .ForeignKey("dbo.eRequestDocumentStatuses", Function(t) t.ERequestDocumentStatusId, cascadeDelete:=True) _
                .ForeignKey("dbo.eRequests", Function(t) t.ERequestId, cascadeDelete:=True) _
                .ForeignKey("dbo.eRequestTypes", Function(t) t.ERequestTypeId, cascadeDelete:=True) _
                .Index(Function(t) t.ERequestId) _
                .Index(Function(t) t.ERequestTypeId) _
                .Index(Function(t) t.ERequestDocumentStatusId)

            ' The key is not an identity column, so the seeded ids 1 to 5 go in as given without
            ' IDENTITY_INSERT. Any new status row must supply its own id.
            CreateTable(
                "dbo.eRequestDocumentStatuses",
                Function(c) New With
                    {
                        .eRequestDocumentStatusId = c.Int(nullable:=False),
                        .Name = c.String(nullable:=False, maxLength:=25, unicode:=False)
                    }) _
                .PrimaryKey(Function(t) t.eRequestDocumentStatusId)

            ' ePackageID is the identity key. RequestNumber has no unique index, so the database
            ' accepts two requests with the same number. OriginalXML is varchar(max), and
            ' ShippingAmount is an int, so it holds whole numbers only.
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
                .ForeignKey("dbo.eRequestStatuses", Function(t) t.StatusId, cascadeDelete:=True) _
                .Index(Function(t) t.StatusId)

            ' As with document statuses, the key has no identity, which lets the Sql inserts below
            ' set ids 1 to 5 directly. Because eRequests.StatusId is non-null, a request can only
            ' be saved once its status row exists.
            CreateTable(
                "dbo.eRequestStatuses",
                Function(c) New With
                    {
                        .ERequestStatusId = c.Int(nullable:=False),
                        .Name = c.String(nullable:=False, maxLength:=25, unicode:=False)
                    }) _
                .PrimaryKey(Function(t) t.ERequestStatusId)

            ' Departments and Instruments are not created in this migration, so they must already
            ' exist with int keys before Up runs. Both keys cascade, so deleting a department or
            ' instrument removes its request types and, through them, their documents, PDF fields
            ' and field links. ProductId sets neither maxLength nor unicode, so it becomes
            ' nvarchar(max).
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
                .ForeignKey("dbo.Departments", Function(t) t.ReceiptDepartmentId, cascadeDelete:=True) _
                .ForeignKey("dbo.Instruments", Function(t) t.ReceiptInstrumentId, cascadeDelete:=True) _
                .Index(Function(t) t.ReceiptInstrumentId) _
                .Index(Function(t) t.ReceiptDepartmentId)

            ' The key column here is named ERequestStatusId, and the lookupId foreign keys in
            ' eRequestLookupValues and eRequestPDFFields point at it. ERequestLookupKey omits
            ' unicode:=False, so it is nvarchar(250), unlike the varchar columns elsewhere.
            CreateTable(
                "dbo.eRequestLookups",
                Function(c) New With
                    {
                        .ERequestStatusId = c.Int(nullable:=False, identity:=True),
                        .ERequestLookupKey = c.String(nullable:=False, maxLength:=250)
                    }) _
                .PrimaryKey(Function(t) t.ERequestStatusId)

            ' Each value row belongs to one lookup through eRequestLookupId; deleting the lookup
            ' deletes its values. No unique index covers Key, so one lookup may hold the same key
            ' twice.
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
                .ForeignKey("dbo.eRequestLookups", Function(t) t.eRequestLookupId, cascadeDelete:=True) _
                .Index(Function(t) t.eRequestLookupId)

            ' Every PDF field must name a request type, a MelriBex field and a lookup, since all
            ' three columns are non-null. Deleting any of those three parents deletes the PDF
            ' field by cascade. FieldName allows at most 25 characters.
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
                .ForeignKey("dbo.MelriBexFields", Function(t) t.MelriBexFieldId, cascadeDelete:=True) _
                .ForeignKey("dbo.eRequestLookups", Function(t) t.ERequestLookupId, cascadeDelete:=True) _
                .ForeignKey("dbo.eRequestTypes", Function(t) t.eRequestTypeId, cascadeDelete:=True) _
                .Index(Function(t) t.eRequestTypeId) _
                .Index(Function(t) t.MelriBexFieldId) _
                .Index(Function(t) t.ERequestLookupId)

            ' This link table has its own identity key and no unique index on the ERequestTypeId
            ' and MelriBexFieldId pair, so the same pair can be linked more than once.
            CreateTable(
                "dbo.eRequestTypeMelriBexFields",
                Function(c) New With
                    {
                        .eRequestTypeMelriBexFieldId = c.Int(nullable:=False, identity:=True),
                        .ERequestTypeId = c.Int(nullable:=False),
                        .MelriBexFieldId = c.Int(nullable:=False)
                    }) _
                .PrimaryKey(Function(t) t.eRequestTypeMelriBexFieldId) _
                .ForeignKey("dbo.MelriBexFields", Function(t) t.MelriBexFieldId, cascadeDelete:=True) _
                .ForeignKey("dbo.eRequestTypes", Function(t) t.ERequestTypeId, cascadeDelete:=True) _
                .Index(Function(t) t.ERequestTypeId) _
                .Index(Function(t) t.MelriBexFieldId)

            ' Status ids are fixed at 1 to 5 so every database gets the same values.
            ' eRequests.StatusId must match one of these ids. Deleting a status row cascades to
            ' its requests and then to their documents.
            Sql("INSERT INTO [dbo].[eRequestStatuses] ([eRequestStatusId],[Name]) VALUES (1,'In Progress')")
            Sql("INSERT INTO [dbo].[eRequestStatuses] ([eRequestStatusId],[Name]) VALUES (2,'All Items Fulfilled')")
            Sql("INSERT INTO [dbo].[eRequestStatuses] ([eRequestStatusId],[Name]) VALUES (3,'Not Fulfilled')")
            Sql("INSERT INTO [dbo].[eRequestStatuses] ([eRequestStatusId],[Name]) VALUES (4,'County Processing')")
            Sql("INSERT INTO [dbo].[eRequestStatuses] ([eRequestStatusId],[Name]) VALUES (5,'Partially Fulfilled')")

            ' Document statuses use their own ids 1 to 5, separate from request statuses, even
            ' where the names match.
            Sql("INSERT INTO [dbo].[eRequestDocumentStatuses] ([eRequestDocumentStatusId],[Name]) VALUES (1,'In Progress')")
            Sql("INSERT INTO [dbo].[eRequestDocumentStatuses] ([eRequestDocumentStatusId],[Name]) VALUES (2,'Processed')")
            Sql("INSERT INTO [dbo].[eRequestDocumentStatuses] ([eRequestDocumentStatusId],[Name]) VALUES (3,'No Record')")
            Sql("INSERT INTO [dbo].[eRequestDocumentStatuses] ([eRequestDocumentStatusId],[Name]) VALUES (4,'Rejected')")
            Sql("INSERT INTO [dbo].[eRequestDocumentStatuses] ([eRequestDocumentStatusId],[Name]) VALUES (5,'County Processing')")

        End Sub

        ''' <summary>
        ''' Every foreign key is dropped before any table, because SQL Server will not drop a table
        ''' while another table's constraint still references it. The tables can then go in any
        ''' order. Departments and Instruments are left in place, and only the keys pointing at them
        ''' are removed. The seeded status rows go with their tables.
        ''' </summary>
        Public Overrides Sub Down()
            ' DropForeignKey takes the dependent table, its column and the principal table, and
            ' from them rebuilds EF's default constraint name, for example
            ' FK_dbo.eRequestTypeMelriBexFields_dbo.eRequestTypes_ERequestTypeId. That name has to
            ' match the one Up produced, so renaming a table or column in Up means changing the
            ' matching line here.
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
            ' Given a column array, DropIndex rebuilds EF's default name IX_<column>, which
            ' matches the indexes Up created through Index. Index names only need to be unique
            ' within a table, so two tables can each have an IX_MelriBexFieldId.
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
            ' By this point no constraint between these tables remains. Dropping eRequestStatuses
            ' before eRequests, or eRequestDocumentStatuses before eRequestDocuments, therefore
            ' succeeds.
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
            ' DataTypes comes last, but since no foreign key touches it, it could be dropped at
            ' any point in this list.
            DropTable("dbo.DataTypes")
        End Sub
    End Class
End Namespace
