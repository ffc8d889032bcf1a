' Entity Framework 6 code-first migration that changes the database schema and seed data for one
' release. It inserts uppercase-capitalization option rows, adds helper columns and foreign keys
' to WorkflowSchemas, and registers a Pending Workflow Tasks widget in a new Workflow catalog. It
' also adds security keys, creates Sources, ReturnMethods and SourceReturnMethods lookup tables,
' and adds related columns to Documents, ReceiptItemReturnTos and Customers. Up orders its steps
' so tables and columns exist before foreign keys and data updates refer to them, and Down
' reverses them, dropping foreign keys before the columns and tables they involve.
' UpdateDescriptions gives a readable list of the changes through IDBUpdate, while the metadata
' properties give Entity Framework the identifier and model snapshot it uses to track whether this
' migration has run.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports BrateNo.Common.Core

Namespace Migrations
    <GeneratedCode("EntityFramework.Migrations", "6.1.3-40302")>
    Public NotInheritable Class _2017_2
        Inherits System.Data.Entity.Migrations.DbMigration
        Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata, IDBUpdate

        ''' <summary>
        ''' Bound to this class's type, so it reads the resources compiled with the class; only the
        ''' Target property uses it.
        ''' </summary>
        Private ReadOnly Resources As New System.Resources.ResourceManager(GetType(_2017_2))

        ''' <summary>
        ''' Version tag attached to every entry that UpdateDescriptions returns.
        ''' </summary>
        Private Const RELEASE_VERSION = "2017.2"

        Private ReadOnly Property IMigrationMetadata_Id() As String Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata.Id
            Get
                ' Fixed migration identifier that Entity Framework records in its migrations
                ' history and orders migrations by, so changing it makes this migration look
                ' unapplied.
                Return "201701051647457_2017_2"
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Source() As String Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata.Source
            Get
                ' No source model is supplied for this migration.
                Return Nothing
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Target() As String Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata.Target
            Get
                ' Returns the model snapshot stored under the "Target" resource key, which Entity
                ' Framework compares with the current model to detect pending model changes.
                Return Resources.GetString("Target")
            End Get
        End Property

        ''' <summary>
        ''' Builds a new list on each read, so callers may change the result without affecting later
        ''' reads. The entries follow Up's steps in roughly the same order and are text only: they
        ''' do not drive what Up executes.
        ''' </summary>
        Public ReadOnly Property UpdateDescriptions As List(Of Common.POCO.DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim updates As New List(Of Common.POCO.DBUpdate)

                updates.Add(New Common.POCO.DBUpdate("Adding new options for uppercase capitalization settings for primary forms", RELEASE_VERSION))
                updates.Add(New Common.POCO.DBUpdate("Adding new options for uppercase capitalization settings for maintenance forms", RELEASE_VERSION))
                ' Matches the statement in Up that renames the misspelled
                ' 'uppercase_citysubdivion' key.
                updates.Add(New Common.POCO.DBUpdate("Fixing spelling on one of the new option keys", RELEASE_VERSION))

                updates.Add(New Common.POCO.DBUpdate("Add HelperDeptID, HelperInstrumentID & HelperPrivateImageID to WorkflowSchemas", RELEASE_VERSION))

                updates.Add(New Common.POCO.DBUpdate("Add Pending Workflow Tasks Widget", RELEASE_VERSION))

                updates.Add(New Common.POCO.DBUpdate("Creating Workflow Catalog", RELEASE_VERSION))
                updates.Add(New Common.POCO.DBUpdate("Add Pending Workflow Tasks widget to Workflow catalog", RELEASE_VERSION))

                updates.Add(New Common.POCO.DBUpdate("Add security keys for editing Historical Index Images", RELEASE_VERSION))

                updates.Add(New Common.POCO.DBUpdate("Add Sources table", RELEASE_VERSION))
                updates.Add(New Common.POCO.DBUpdate("Add ReturnMethods table", RELEASE_VERSION))
                updates.Add(New Common.POCO.DBUpdate("Add SourceReturnMethods table", RELEASE_VERSION))
                updates.Add(New Common.POCO.DBUpdate("Add Source and ReturnMethod to Documents table", RELEASE_VERSION))
                updates.Add(New Common.POCO.DBUpdate("Add Source and ReturnMethod to ReceiptItemReturnTos table", RELEASE_VERSION))
                updates.Add(New Common.POCO.DBUpdate("Add foreign key to Sources for DefaultReturnMethodID", RELEASE_VERSION))
                updates.Add(New Common.POCO.DBUpdate("Add foreign key to SourceReturnMethods for Sources", RELEASE_VERSION))
                updates.Add(New Common.POCO.DBUpdate("Add foreign key to SourceReturnMethods for ReturnMethods", RELEASE_VERSION))
                updates.Add(New Common.POCO.DBUpdate("Insert default ReturnMethods", RELEASE_VERSION))
                updates.Add(New Common.POCO.DBUpdate("Insert default Sources", RELEASE_VERSION))
                updates.Add(New Common.POCO.DBUpdate("Insert default SourceReturnMethods", RELEASE_VERSION))
                ' Matches the two UPDATE statements in Up that classify existing Documents as
                ' electronic or paper.
                updates.Add(New Common.POCO.DBUpdate("Update Source & ReturnMethod existing Document records", RELEASE_VERSION))
                updates.Add(New Common.POCO.DBUpdate("Setting Source & ReturnMethod to empty strings on existing records in ReceiptItemReturnTos table", RELEASE_VERSION))

                updates.Add(New Common.POCO.DBUpdate("Add SourceTypeID & ReturnMethodID to Customers", RELEASE_VERSION))
                updates.Add(New Common.POCO.DBUpdate("Add Foreign Keys for SourceTypeID and ReturnMethodID to Customers", RELEASE_VERSION))
                updates.Add(New Common.POCO.DBUpdate("Update SourceTypeID and ReturnMethodID in Customers table", RELEASE_VERSION))

                updates.Add(New Common.POCO.DBUpdate("Add Source, Return Method and Received From to FieldOptions table", RELEASE_VERSION))

                updates.Add(New Common.POCO.DBUpdate("Add Edit Book Vault Images security key", RELEASE_VERSION))

                Return updates
            End Get
        End Property

        ''' <summary>
        ''' The guard checks only 'uppercase_documents', so if that row already exists none of the
        ''' six inserts run, even when some of the other keys are missing. Each row gets DeptID 0,
        ''' UserID 0 and the value 'False'.
        ''' </summary>
        Private Function _GetCapitalizationOptionsSql() As String
            Return "IF NOT EXISTS (SELECT [OptionID] FROM [dbo].[Options] Where [OptionKey] = 'uppercase_documents') " +
                   "BEGIN " +
                   "INSERT INTO Options (DeptID, UserID, OptionKey, OptionValue) VALUES (0,0,'uppercase_documents', 'False'); " +
                   "INSERT INTO Options (DeptID, UserID, OptionKey, OptionValue) VALUES (0,0,'uppercase_receipts', 'False'); " +
                   "INSERT INTO Options (DeptID, UserID, OptionKey, OptionValue) VALUES (0,0,'uppercase_ml', 'False'); " +
                   "INSERT INTO Options (DeptID, UserID, OptionKey, OptionValue) VALUES (0,0,'uppercase_titles', 'False'); " +
                   "INSERT INTO Options (DeptID, UserID, OptionKey, OptionValue) VALUES (0,0,'uppercase_torrens', 'False'); " +
                   "INSERT INTO Options (DeptID, UserID, OptionKey, OptionValue) VALUES (0,0,'uppercase_erec', 'False'); " +
                   "END"
        End Function

        ''' <summary>
        ''' Same pattern for a second group of four keys, guarded only on
        ''' 'uppercase_instrumenttype'.
        ''' </summary>
        Private Function _GetCapitalizationOptionsSql2() As String
            Return "IF NOT EXISTS (SELECT [OptionID] FROM [dbo].[Options] Where [OptionKey] = 'uppercase_instrumenttype') " +
                   "BEGIN " +
                   "INSERT INTO Options (DeptID, UserID, OptionKey, OptionValue) VALUES (0,0,'uppercase_instrumenttype', 'False'); " +
                   "INSERT INTO Options (DeptID, UserID, OptionKey, OptionValue) VALUES (0,0,'uppercase_customers', 'False'); " +
                   "INSERT INTO Options (DeptID, UserID, OptionKey, OptionValue) VALUES (0,0,'uppercase_citysubdivision', 'False'); " +
                   "INSERT INTO Options (DeptID, UserID, OptionKey, OptionValue) VALUES (0,0,'uppercase_partylookup', 'False'); " +
                   "END"
        End Function

        Public Overrides Sub Up()
            Dim capitalizationSql As String = _GetCapitalizationOptionsSql()
            ' Runs before the rename and the second batch, so the keys from the first group are in
            ' place first.
            Me.Sql(capitalizationSql)

            ' Rewrites any row with the misspelled key to the correct key. If no such row exists,
            ' this changes nothing.
            Me.Sql("UPDATE [dbo].[Options] SET [OptionKey] = 'uppercase_citysubdivision' WHERE [OptionKey] = 'uppercase_citysubdivion'")

            capitalizationSql = _GetCapitalizationOptionsSql2()
            Me.Sql(capitalizationSql)

            ' The two helper ID columns are nullable, so existing WorkflowSchemas rows stay valid.
            ' HelperPrivateImage is non-nullable and defaults to 0, so existing rows get false.
            Me.AddColumn("dbo.WorkflowSchemas", "HelperDeptID", Function(c) c.Int(nullable:=True))
            Me.AddColumn("dbo.WorkflowSchemas", "HelperInstrumentID", Function(c) c.Int(nullable:=True))
            Me.AddColumn("dbo.WorkflowSchemas", "HelperPrivateImage", Function(c) c.Boolean(nullable:=False, defaultValueSql:=0))

            ' The constraints are added by raw SQL with fixed names that Down drops by the same
            ' names, and the columns above must exist first.
            Me.Sql("ALTER TABLE [dbo].[WorkflowSchemas] ADD CONSTRAINT FK_WorkflowSchemas_Departments FOREIGN KEY (HelperDeptID) REFERENCES [dbo].[Departments] (DeptID);")
            Me.Sql("ALTER TABLE [dbo].[WorkflowSchemas] ADD CONSTRAINT FK_WorkflowSchemas_Instruments FOREIGN KEY (HelperInstrumentID) REFERENCES [dbo].[Instruments] (InstrumentID);")

            ' InternalKey is the numeric value of the PendingWorkflowTasks enum member, cast to
            ' Short and concatenated into the statement.
            Me.Sql("INSERT INTO [dbo].[Widgets] ([Name], [InternalKey]) VALUES ('Pending Workflow Tasks', " & CType(Common.Enums.WidgetControls.PendingWorkflowTasks, Short) & ")")

            Me.Sql("INSERT INTO [dbo].[WidgetCatalog] ([Name]) VALUES ('Workflow')")
            ' Matches the widget by the enum member's description text, so a link row is inserted
            ' only if that text equals the 'Pending Workflow Tasks' name inserted above. The cross
            ' join yields one row per matching widget/catalog pair, so duplicate names produce
            ' extra links.
            Me.Sql("INSERT INTO dbo.WidgetCatalogWidgets (WidgetID, CatalogID) SELECT w.ID, wc.ID FROM dbo.Widgets w Cross Join dbo.WidgetCatalog wc WHERE w.Name = '" & EnumHelpers.GetEnumDescription(Common.Enums.WidgetControls.PendingWorkflowTasks) & "' AND wc.Name = 'Workflow'")

            ' Each key is inserted once for each KeyGroups row named 'Historical Index', and
            ' nothing is inserted if that group is absent.
            Me.Sql("INSERT INTO [dbo].[Keys] ([KeyID], [KeyGroupID], [KeyName], [Description], [Warning]) SELECT 'hi_delete_image', KeyGroupID, 'Delete Historical Index Images', '', 0 FROM KeyGroups WHERE GroupName = 'Historical Index'")
            Me.Sql("INSERT INTO [dbo].[Keys] ([KeyID], [KeyGroupID], [KeyName], [Description], [Warning]) SELECT 'hi_edit_image', KeyGroupID, 'Edit Historical Index Images', '', 0 FROM KeyGroups WHERE GroupName = 'Historical Index'")

            ' New return methods print a batch return label by default and do not print a receipt
            ' return label.
            Me.CreateTable(
                "dbo.ReturnMethods",
                Function(c) New With
                    {
                        .ReturnMethodID = c.Int(nullable:=False, identity:=True),
                        .ReturnMethodName = c.String(nullable:=False, maxLength:=50, unicode:=False),
                        .PrintBatchReturnLabel = c.Boolean(nullable:=False, defaultValueSql:=1),
                        .PrintReceiptReturnLabel = c.Boolean(nullable:=False, defaultValueSql:=0)
                    }) _
                .PrimaryKey(Function(t) t.ReturnMethodID)

            ' DefaultReturnTypeID is declared without a nullable argument, so a source can exist
            ' without a default return method.
            Me.CreateTable(
                "dbo.Sources",
                Function(c) New With
                    {
                        .SourceID = c.Int(nullable:=False, identity:=True),
                        .SourceName = c.String(nullable:=False, maxLength:=50, unicode:=False),
                        .DefaultReturnTypeID = c.Int()
                    }) _
                .PrimaryKey(Function(t) t.SourceID)

            ' Join table with a composite primary key, so each Source/ReturnMethod pair can appear
            ' only once.
            Me.CreateTable(
                "dbo.SourceReturnMethods",
                Function(c) New With
                    {
                        .SourceID = c.Int(nullable:=False),
                        .ReturnMethodID = c.Int(nullable:=False)
                    }) _
                .PrimaryKey(Function(t) New With {t.SourceID, t.ReturnMethodID})

            ' Documents and ReceiptItemReturnTos hold source and return method as text of up to 50
            ' characters, not as foreign keys to the new tables.
            Me.AddColumn("dbo.Documents", "Source", Function(c) c.String(maxLength:=50))
            Me.AddColumn("dbo.Documents", "ReturnMethod", Function(c) c.String(maxLength:=50))

            Me.AddColumn("dbo.ReceiptItemReturnTos", "Source", Function(c) c.String(maxLength:=50))
            Me.AddColumn("dbo.ReceiptItemReturnTos", "ReturnMethod", Function(c) c.String(maxLength:=50))

            ' Added only after all three tables exist. The explicit names are the ones Down passes
            ' to DropForeignKey. After this, existing Documents rows are classified: eRecorded = 1
            ' or a matching ePackageDocuments row gives 'ELECTRONIC' in both columns, while
            ' eRecorded NULL or 0 with no package row gives Source 'PAPER' and an empty
            ' ReturnMethod.
            Me.AddForeignKey("SourceReturnMethods", "SourceID", "Sources", "SourceID", name:="FK_Sources_SourceReturnMethods")
            Me.AddForeignKey("SourceReturnMethods", "ReturnMethodID", "ReturnMethods", "ReturnMethodID", name:="FK_ReturnMethods_SourceReturnMethods")
            Me.AddForeignKey("Sources", "DefaultReturnTypeID", "ReturnMethods", "ReturnMethodID", name:="FK_ReturnMethods_Sources")

            ' Electronic Documents
            Me.Sql("UPDATE [dbo].[documents] SET [ReturnMethod] = 'ELECTRONIC', [Source] = 'ELECTRONIC' WHERE ([dbo].[documents].[eRecorded] IS NOT NULL AND [dbo].[documents].[eRecorded] = 1) OR EXISTS(SELECT [DocID] FROM [dbo].[ePackageDocuments] WHERE [dbo].[Documents].[DocID] = [dbo].[ePackageDocuments].[DocID])")

            ' Paper Documents
            Me.Sql("UPDATE [dbo].[documents] SET [ReturnMethod] = '', [Source] = 'PAPER' WHERE ([dbo].[documents].[eRecorded] IS NULL OR [dbo].[documents].[eRecorded] = 0) AND NOT EXISTS(SELECT [DocID] FROM [dbo].[ePackageDocuments] WHERE [dbo].[Documents].[DocID] = [dbo].[ePackageDocuments].[DocID])")

            ' Every existing ReceiptItemReturnTos row gets empty strings in both new columns, with
            ' no filter.
            Me.Sql("UPDATE [dbo].[ReceiptItemReturnTos] SET [ReturnMethod] = '', [Source] = ''")

            ' Customers
            Me.AddColumn("dbo.Customers", "ReturnMethodID", Function(c) c.Int(identity:=False))
            ' Both Customers columns are left nullable, and no values are written to them here.
            Me.AddColumn("dbo.Customers", "SourceTypeID", Function(c) c.Int(identity:=False))
            ' Left unnamed, these keys get Entity Framework's default names, which Down spells out
            ' as 'FK_dbo.Customers_dbo.ReturnMethods_ReturnMethodID' and
            ' 'FK_dbo.Customers_dbo.Sources_SourceTypeID'.
            Me.AddForeignKey("dbo.Customers", "ReturnMethodID", "dbo.ReturnMethods", "ReturnMethodID")
            Me.AddForeignKey("dbo.Customers", "SourceTypeID", "dbo.Sources", "SourceID")

            ' No column list is given, so these values depend on the FieldOptions column order.
            ' The ids 23, 24 and 25 are fixed.
            Me.Sql("INSERT INTO [dbo].[FieldOptions] VALUES (23, 1, 'Source', 1, 23)")
            Me.Sql("INSERT INTO [dbo].[FieldOptions] VALUES (24, 1, 'Return Method', 1, 24)")
            Me.Sql("INSERT INTO [dbo].[FieldOptions] VALUES (25, 1, 'Received From', 1, 25)")

            ' Guarded on the key id, so running this again adds no second row. Otherwise one row
            ' is inserted for each KeyGroups row named 'Book Vault'.
            Me.Sql("IF NOT EXISTS (SELECT [KeyID] FROM [dbo].[Keys] Where [KeyId] = 'bv_edit_images') BEGIN " +
                   "INSERT INTO [dbo].[Keys] ([KeyID], [KeyGroupID], [KeyName], [Description], [Warning])" +
                   "SELECT 'bv_edit_images', KeyGroupID, 'Edit Book Vault Images', '', 0 FROM KeyGroups WHERE GroupName = 'Book Vault' " +
                   "END")

        End Sub

        ''' <summary>
        ''' Undoes Up roughly in reverse: data rows first, then constraints, then the columns and
        ''' tables they depended on.
        ''' </summary>
        Public Overrides Sub Down()
            ' Inserts a 'caps_lock_on' option with DeptID 0, UserID 0 and value 'False', without
            ' checking whether it already exists.
            Me.Sql("INSERT INTO Options (DeptID, UserID, OptionKey, OptionValue) VALUES (0,0,'caps_lock_on', 'False');")
            ' Each delete matches on the key alone, so it removes rows for every department and
            ' user, not only the DeptID 0 defaults that Up inserted.
            Me.Sql("DELETE FROM [dbo].[Options] WHERE [OptionKey] = 'uppercase_documents'")
            Me.Sql("DELETE FROM [dbo].[Options] WHERE [OptionKey] = 'uppercase_receipts'")
            Me.Sql("DELETE FROM [dbo].[Options] WHERE [OptionKey] = 'uppercase_ml'")
            Me.Sql("DELETE FROM [dbo].[Options] WHERE [OptionKey] = 'uppercase_titles'")
            Me.Sql("DELETE FROM [dbo].[Options] WHERE [OptionKey] = 'uppercase_torrens'")
            Me.Sql("DELETE FROM [dbo].[Options] WHERE [OptionKey] = 'uppercase_erec'")

            Me.Sql("DELETE FROM [dbo].[Options] WHERE [OptionKey] = 'uppercase_instrumenttype'")
            Me.Sql("DELETE FROM [dbo].[Options] WHERE [OptionKey] = 'uppercase_customers'")
            Me.Sql("DELETE FROM [dbo].[Options] WHERE [OptionKey] = 'uppercase_citysubdivision'")
            Me.Sql("DELETE FROM [dbo].[Options] WHERE [OptionKey] = 'uppercase_partylookup'")

            ' The constraints must go before their columns, because SQL Server refuses to drop a
            ' column that a constraint references.
            Me.Sql("ALTER TABLE dbo.WorkflowSchemas DROP CONSTRAINT FK_WorkflowSchemas_Departments;")
            Me.Sql("ALTER TABLE dbo.WorkflowSchemas DROP CONSTRAINT FK_WorkflowSchemas_Instruments;")
            Me.DropColumn("dbo.WorkflowSchemas", "HelperDeptID")
            Me.DropColumn("dbo.WorkflowSchemas", "HelperInstrumentID")
            Me.DropColumn("dbo.WorkflowSchemas", "HelperPrivateImage")

            ' The link rows are deleted before the catalog and widget they point to. The subquery
            ' must return at most one ID, or SQL Server raises an error.
            Me.Sql("DELETE FROM dbo.WidgetCatalogWidgets WHERE [WidgetID] = (SELECT [ID] FROM dbo.Widgets WHERE [Name] = '" & EnumHelpers.GetEnumDescription(Common.Enums.WidgetControls.PendingWorkflowTasks) & "')")
            Me.Sql("DELETE FROM dbo.WidgetCatalog WHERE NAME = 'Workflow'")
            ' The enum value is concatenated as a number, matching the InternalKey that Up stored.
            Me.Sql("DELETE FROM [dbo].[Widgets] WHERE [InternalKey] = " & Common.Enums.WidgetControls.PendingWorkflowTasks)

            ' Role assignments for the two keys are removed before the keys themselves.
            Me.Sql("DELETE FROM [dbo].[RoleKeys] WHERE KeyID IN ('hi_delete_image', 'hi_edit_image')")
            Me.Sql("DELETE FROM [dbo].[Keys] WHERE KeyID IN ('hi_delete_image', 'hi_edit_image')")

            ' All five foreign keys are dropped before any of the columns or tables they involve.
            Me.DropForeignKey("dbo.SourceReturnMethods", "FK_Sources_SourceReturnMethods")
            Me.DropForeignKey("dbo.SourceReturnMethods", "FK_ReturnMethods_SourceReturnMethods")
            Me.DropForeignKey("dbo.Sources", "FK_ReturnMethods_Sources")
            Me.DropForeignKey("dbo.Customers", "FK_dbo.Customers_dbo.ReturnMethods_ReturnMethodID")
            Me.DropForeignKey("dbo.Customers", "FK_dbo.Customers_dbo.Sources_SourceTypeID")
            Me.DropColumn("dbo.ReceiptItemReturnTos", "ReturnMethod")
            Me.DropColumn("dbo.ReceiptItemReturnTos", "Source")
            Me.DropColumn("dbo.Documents", "ReturnMethod")
            Me.DropColumn("dbo.Documents", "Source")
            ' The join table goes first, then Sources, then ReturnMethods, after the keys between
            ' them are gone.
            Me.DropTable("dbo.SourceReturnMethods")
            Me.DropTable("dbo.Sources")
            Me.DropTable("dbo.ReturnMethods")

            ' These columns can be dropped here because their foreign keys were removed at the
            ' start of this block.
            Me.DropColumn("dbo.Customers", "SourceTypeID")
            Me.DropColumn("dbo.Customers", "ReturnMethodID")

            ' Removes the Book Vault key by id, whichever key group it belongs to.
            Me.Sql("DELETE FROM [dbo].[Keys] WHERE [KeyId] = 'bv_edit_images'")
        End Sub
    End Class
End Namespace
