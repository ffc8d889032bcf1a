' Upgrades the database for release 2017.1 as an Entity Framework code-first migration built
' almost entirely from raw T-SQL. The changes cover new security keys, Removed flags, new fee
' inputs, a FeeStructures flag, a GovernmentLots description, and a reshuffle of dashboard widget
' catalogs. Up asks the private helpers for each statement string and then queues them with Sql in
' a fixed order. Most helpers wrap their work in an IF NOT EXISTS or IF EXISTS guard, so a step
' whose result is already present is skipped. Down undoes the changes by hand, and the IDBUpdate
' list gives people a readable summary tagged with the release.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources
Imports BrateNo.Common.POCO

Namespace Migrations

    <GeneratedCode("EntityFramework.Migrations", "6.1.3-40302")>
    Public NotInheritable Class _2017_1
        Inherits DbMigration
        Implements IMigrationMetadata, IDBUpdate

        ''' <summary>
        ''' Reads the resources embedded for this type; only the "Target" entry is looked up here.
        ''' </summary>
        Private ReadOnly Resources As New ResourceManager(GetType(_2017_1))

        ''' <summary>
        ''' Every entry in UpdateDescriptions is stamped with this value.
        ''' </summary>
        Private Const RELEASE_VERSION As String = "2017.1"

        Private ReadOnly Property IMigrationMetadata_Id() As String Implements IMigrationMetadata.Id
            Get
                ' Entity Framework records this id in its migration history table, so changing it
                ' would make an already applied database see this as a new migration.
                Return "201612082159014_2017_1"
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Source() As String Implements IMigrationMetadata.Source
            Get
                ' No source model is stored; the target snapshot from resources is the only model
                ' this migration carries.
                Return Nothing
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Target() As String Implements IMigrationMetadata.Target
            Get
                ' Returns Nothing if the resources have no "Target" entry.
                Return Resources.GetString("Target")
            End Get
        End Property

        ''' <summary>
        ''' Builds a new list on every read: seventeen entries, each with RELEASE_VERSION. They
        ''' describe the work for people and do not match the twelve statements queued in Up one to
        ''' one.
        ''' </summary>
        Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim dict As New List(Of DBUpdate)
                dict.Add(New DBUpdate("Adding new security keys for Book Vault & Historical Index", RELEASE_VERSION))
                dict.Add(New DBUpdate("Adding Removed column to BookVault and HistoricalIndexListings", RELEASE_VERSION))
                dict.Add(New DBUpdate("Add SVQ Fee Input", RELEASE_VERSION))
                dict.Add(New DBUpdate("Adding RequirePagesInput column to FeeStructures", RELEASE_VERSION))
                dict.Add(New DBUpdate("Add Fee Inputs for voluntary contributions on marriage licenses", RELEASE_VERSION))
                dict.Add(New DBUpdate("Add Add Suspended Receipts security key", RELEASE_VERSION))
                dict.Add(New DBUpdate("Adding Description field to GovernmentLots", RELEASE_VERSION))
                dict.Add(New DBUpdate("Setting Description field in GovernmentLots to not allow NULL", RELEASE_VERSION))
                dict.Add(New DBUpdate("Add 'Statistics' WidgetCatalog record", RELEASE_VERSION))
                dict.Add(New DBUpdate("Add 'Submission Type Comparison' widget to Widgets table", RELEASE_VERSION))
                dict.Add(New DBUpdate("Add 'Submission Type Comparison' widget to the 'Statistics' Widget Catalog", RELEASE_VERSION))
                dict.Add(New DBUpdate("Add Manage Document Classes security key", RELEASE_VERSION))
                dict.Add(New DBUpdate("Rename Submission Type Comparison widget to Recording Volume By Source", RELEASE_VERSION))
                dict.Add(New DBUpdate("Rename Statistics WidgetCatalog to Metrics", RELEASE_VERSION))
                dict.Add(New DBUpdate("Remove Documents Recoreded from general and move to Statistics", RELEASE_VERSION))
                dict.Add(New DBUpdate("Remove Miscellaneous catalog and add Weather to General", RELEASE_VERSION))
                dict.Add(New DBUpdate("Remove Citizen Activities Widget from General catalog", RELEASE_VERSION))

                Return dict
            End Get
        End Property

        ''' <summary>
        ''' Sql only queues each statement, and they run in the order added. The order matters: the
        ''' Description column is added before it is made NOT NULL, and the Statistics catalog is
        ''' created before _GetUpdateCatalogSql looks for it by name and renames it to Metrics.
        ''' </summary>
        Public Overrides Sub Up()
            Dim sBookVaultSec As String = _GetBookVaultSecurityKeySql()
            Dim sBookVaultRemovedCol As String = _GetBookVaultHistoricalIndexRemovedColumnSql()
            Dim sSvqFeeInput As String = _GetAddSvqFeeInputSql()
            Dim sRequiredPagesFeeInput As String = _GetAddRequiredPagesInput()
            Dim sVoluntaryContributionFeeInputSql As String = _GetVolutaryContributionsFeeInputSql()
            Dim sSuspendedReceiptsSecurityKey As String = _GetSuspendedReceiptsSecurityKeySql()
            Dim sGovtLotDescriptionSql As String = _GetGovtLotsDescriptionSql()
            Dim sGovtLotDescriptionAllowNullSql As String = _GetGovtLotsDescriptionAllowNullSql()
            Dim sStatisticsWidgetCatalog As String = _GetAddStatsCatalogAndSubmissionTypeWidgetSql()
            Dim sManageDocClassesSec As String = _GetAddManageDocClassesSecurityKeySql()
            Dim sSubmissionTypeWidgetRenameSql As String = _BuildRenameSubmissionTypeComparisonWidgetSql()
            Dim sCatalogUpdate As String = _GetUpdateCatalogSql()

            Sql(sBookVaultSec)
            Sql(sBookVaultRemovedCol)
            Sql(sSvqFeeInput)
            Sql(sRequiredPagesFeeInput)
            Sql(sVoluntaryContributionFeeInputSql)
            Sql(sSuspendedReceiptsSecurityKey)
            Sql(sGovtLotDescriptionSql)
            Sql(sGovtLotDescriptionAllowNullSql)
            Sql(sStatisticsWidgetCatalog)
            Sql(sManageDocClassesSec)
            Sql(sSubmissionTypeWidgetRenameSql)
            Sql(sCatalogUpdate)

        End Sub

        ''' <summary>
        ''' Reverses Up by hand, removing keys, columns, fee inputs and widget rows, then restoring
        ''' the earlier widget and catalog names and placements.
        ''' </summary>
        Public Overrides Sub Down()
            'need to drop the keys manually
            Sql("IF EXISTS (SELECT [KeyID] FROM [dbo].[Keys] Where [KeyId] = 'bv_edit_records') BEGIN DELETE FROM [dbo].[Keys] WHERE [KeyID] = 'bv_edit_records' DELETE FROM [dbo].[Keys] WHERE [KeyID] = 'bv_remove_records' DELETE FROM [dbo].[Keys] WHERE [KeyID] = 'bv_create_documents' DELETE FROM [dbo].[Keys] WHERE [KeyID] = 'hi_edit_records' DELETE FROM [dbo].[Keys] WHERE [KeyID] = 'hi_remove_records' END")

            'need to remove col manually
            DropColumn("BookVault", "Removed")
            ' Unlike the Sql steps, these DropColumn calls have no existence guard.
            DropColumn("HistoricalIndexListings", "Removed")

            'remove svq
            Sql("DELETE FROM ReceiptInputs WHERE FeeInputID = (SELECT FeeInputID FROM FeeInputs Where Code = '[svq]')")
            ' LIKE '%svq%' matches any formula containing the text svq anywhere, not only the
            ' bracketed code.
            Sql("DELETE FROM FeeItems WHERE Formula Like '%svq%'")
            Sql("DELETE FROM FeeInputs WHERE Code = '[svq]'")

            'remove require pages input
            DropColumn("FeeStructures", "RequirePagesInput")

            'remove voluntary contributions
            Sql("DELETE FROM ReceiptInputs WHERE FeeInputID IN (SELECT FeeInputID FROM FeeInputs Where Code = '[voluntarycon1]' OR Code = '[voluntarycon2]')")
            ' Same pattern as svq, with both voluntary contribution codes matched in one pass.
            Sql("DELETE FROM FeeItems WHERE Formula Like '%voluntarycon1%' OR Formula Like '%voluntarycon2%'")
            Sql("DELETE FROM FeeInputs WHERE Code = '[voluntarycon1]' OR Code = '[voluntarycon2]'")

            'remove suspend key
            Sql("IF EXISTS (SELECT [KeyID] FROM [dbo].[Keys] Where [KeyID] = 'rec_suspend') BEGIN DELETE FROM [dbo].[Keys] WHERE [KeyID] = 'rec_suspend' END")

            'remove the govt lot descriptions
            DropColumn("GovernmentLots", "Description")

            'delete statistics widget catalog and its widget associations
            Sql("DELETE FROM WidgetCatalogWidgets WHERE CatalogID IN (SELECT ID From WidgetCatalog WHERE Name IN ('Statistics', 'Metrics'))")
            ' Matching both names covers a database whether or not the rename to Metrics has run.
            Sql("DELETE FROM WidgetCatalog WHERE Name IN ('Statistics', 'Metrics')")

            'delete widget record, associations with catalogs and assignments to dashboards
            Sql("DELETE FROM UserDashboardWidgets WHERE WidgetID IN (SELECT ID From Widgets WHERE Name IN ('Submission Type Comparison', 'Recording Volume By Source'))")
            ' Dashboard assignments for the widget go first, then the widget rows under either of
            ' their names.
            Sql("DELETE From Widgets WHERE Name IN ('Submission Type Comparison', 'Recording Volume By Source')")

            'remove manage doc classes security key
            Sql("IF EXISTS (SELECT [KeyID] FROM [dbo].[Keys] Where [KeyID] = 'manage_doc_classes') BEGIN DELETE FROM [dbo].[Keys] WHERE [KeyID] = 'manage_doc_classes' END")

            'rename recording volume widget to orginal name
            Sql("UPDATE [dbo].[Widgets] SET [Name] = 'Submission Type Comparison' WHERE [InternalKey] = " & Common.Enums.WidgetControls.RecordingVolumeBySource)
            Sql("UPDATE [dbo].[WidgetCatalog] SET [Name] = 'Statistics' WHERE [Name] = 'Metrics'; ")
            ' Removes any Statistics link for Documents Recorded and adds it back to General
            ' through the same name-filtered cross join used in Up.
            Sql("DELETE FROM [dbo].[WidgetCatalogWidgets] WHERE CatalogId = (SELECT ID FROM WidgetCatalog WHERE Name = 'Statistics') AND WidgetID = (SELECT ID From Widgets WHERE Name = 'Documents Recorded'); INSERT INTO dbo.WidgetCatalogWidgets (WidgetID, CatalogID) SELECT w.ID, wc.ID FROM dbo.Widgets w Cross Join dbo.WidgetCatalog wc WHERE w.Name = 'Documents Recorded' AND wc.Name = 'General'; ")
            ' Recreates Miscellaneous, links Weather to it, and then drops the Weather link from
            ' General.
            Sql("INSERT INTO [dbo].[WidgetCatalog] ([Name]) VALUES ('Miscellaneous'); INSERT INTO dbo.WidgetCatalogWidgets (WidgetID, CatalogID) SELECT w.ID, wc.ID FROM dbo.Widgets w Cross Join dbo.WidgetCatalog wc WHERE w.Name = 'Weather' AND wc.Name = 'Miscellaneous'; DELETE FROM [dbo].[WidgetCatalogWidgets] WHERE CatalogId = (SELECT ID FROM WidgetCatalog WHERE Name = 'General') AND WidgetID = (SELECT ID From Widgets WHERE Name = 'Weather'); ")
            Sql("INSERT INTO dbo.WidgetCatalogWidgets (WidgetID, CatalogID) SELECT w.ID, wc.ID FROM dbo.Widgets w Cross Join dbo.WidgetCatalog wc WHERE w.Name = 'Citizen Activities' AND wc.Name = 'General'; ")

        End Sub

        Private Function _BuildRenameSubmissionTypeComparisonWidgetSql() As String
            ' Finds the widget by InternalKey instead of by name, so the rename works whatever the
            ' row is currently called. The enum value is concatenated into the text as the number
            ' compared with that column.
            Return "UPDATE [dbo].[Widgets] SET [Name] = '" & "Recording Volume By Source" & "' WHERE [InternalKey] = " & Common.Enums.WidgetControls.RecordingVolumeBySource
        End Function

        Private Function _GetAddManageDocClassesSecurityKeySql() As String
            ' The INSERT ... SELECT reads the group id from KeyGroups. If no group is named
            ' 'Maintenance', no key is inserted and no error is raised; each extra group with that
            ' name adds another row.
            Return "IF NOT EXISTS (SELECT [KeyID] FROM [dbo].[Keys] Where [KeyID] = 'manage_doc_classes') BEGIN INSERT INTO [dbo].[Keys] ([KeyID], [KeyGroupID], [KeyName], [Description], [Warning]) SELECT 'manage_doc_classes', KeyGroupID, 'Manage Document Classes', '', 0 FROM [dbo].[KeyGroups] WHERE [GroupName] = 'Maintenance'; END"
        End Function

        Private Function _GetAddStatsCatalogAndSubmissionTypeWidgetSql() As String
            ' Only the catalog's existence is checked, so when Statistics already exists the
            ' widget insert and its link are skipped too. The cross join, filtered by both names,
            ' yields one link row for each matching widget and catalog pair.
            Return "IF NOT EXISTS (SELECT [ID] FROM [dbo].[WidgetCatalog] Where [Name] = 'Statistics') BEGIN INSERT INTO [dbo].[WidgetCatalog] ([Name]) VALUES ('Statistics'); INSERT INTO [dbo].[Widgets] ([Name], [InternalKey]) VALUES ('Submission Type Comparison', 7); INSERT INTO dbo.WidgetCatalogWidgets (WidgetID, CatalogID) SELECT w.ID, wc.ID FROM dbo.Widgets w Cross Join dbo.WidgetCatalog wc WHERE w.Name = 'Submission Type Comparison' AND wc.Name = 'Statistics'; END"
        End Function

        Private Function _GetGovtLotsDescriptionAllowNullSql() As String
            ' Every row with a NULL Description gets an empty one before the column becomes NOT NULL. If any NULL
            ' were left, the ALTER COLUMN would fail.
            Return "UPDATE [dbo].[GovernmentLots] SET [Description] = '' WHERE [Description] IS NULL; ALTER TABLE [dbo].[GovernmentLots] ALTER COLUMN [Description] VARCHAR(50) NOT NULL; "
        End Function

        Private Function _GetGovtLotsDescriptionSql() As String
            ' Checks sys.columns before ALTER TABLE, so running it again against a table that
            ' already has the column does nothing.
            Return "IF NOT EXISTS (SELECT * FROM sys.columns WHERE Name = 'Description' AND Object_ID = Object_ID('GovernmentLots')) BEGIN ALTER TABLE [dbo].[GovernmentLots] ADD [Description] VARCHAR(50) NULL; END"
        End Function

        Private Function _GetSuspendedReceiptsSecurityKeySql() As String
            ' The new key is granted to every role that already holds rec_add by copying those
            ' RoleKeys rows. For example, if roles 3 and 5 hold rec_add, rows (3, 'rec_suspend')
            ' and (5, 'rec_suspend') are added.
            Return "IF NOT EXISTS (SELECT [KeyID] FROM [dbo].[Keys] Where [KeyID] = 'rec_suspend') BEGIN INSERT INTO Keys ([KeyID], [KeyGroupID], [KeyName], [Description], [Warning]) SELECT 'rec_suspend', KeyGroupID, 'Add Suspended Receipts', '', 0 FROM KeyGroups WHERE GroupName = 'Receipting'; INSERT INTO [dbo].[RoleKeys] ([RoleId], [KeyId]) SELECT RoleId, 'rec_suspend' FROM [dbo].[RoleKeys] WHERE [KeyId] = 'rec_add'; END"
        End Function

        Private Function _GetUpdateCatalogSql() As String
            ' Runs only while a catalog named Statistics exists, and renames it to Metrics first.
            ' The later steps then use the new name: Documents Recorded moves from General to
            ' Metrics, Miscellaneous loses its links and then its row, Weather joins General, and
            ' Citizen Activities leaves General.
            Return "IF EXISTS (SELECT [ID] FROM [dbo].[WidgetCatalog] WHERE [Name] = 'Statistics') BEGIN UPDATE [dbo].[WidgetCatalog] SET [Name] = 'Metrics' WHERE [Name] = 'Statistics'; DELETE FROM [dbo].[WidgetCatalogWidgets] WHERE [CatalogID] = (SELECT [ID] FROM [dbo].[WidgetCatalog] WHERE [Name] = 'General') AND [WidgetID] = (SELECT [ID] FROM [dbo].[Widgets] WHERE [Name] = 'Documents Recorded'); INSERT INTO dbo.WidgetCatalogWidgets (WidgetID, CatalogID) SELECT w.ID, wc.ID FROM dbo.Widgets w Cross Join dbo.WidgetCatalog wc WHERE w.Name = 'Documents Recorded' AND wc.Name = 'Metrics'; DELETE FROM [dbo].[WidgetCatalogWidgets] WHERE [CatalogID] = (SELECT [ID] FROM [dbo].[WidgetCatalog] WHERE [Name] = 'Miscellaneous');DELETE FROM [dbo].[WidgetCatalog] WHERE [Name] = 'Miscellaneous';INSERT INTO dbo.WidgetCatalogWidgets (WidgetID, CatalogID) SELECT w.ID, wc.ID FROM dbo.Widgets w Cross Join dbo.WidgetCatalog wc WHERE w.Name = 'Weather' AND wc.Name = 'General'; DELETE FROM [dbo].[WidgetCatalogWidgets] WHERE [CatalogID] = (SELECT [ID] FROM [dbo].[WidgetCatalog] WHERE [Name] = 'General') AND [WidgetID] = (SELECT [ID] FROM [dbo].[Widgets] WHERE [Name] = 'Citizen Activities'); END"
        End Function

        Private Function _GetVolutaryContributionsFeeInputSql() As String
            ' Only App1 is checked, but both inputs are inserted inside the same block, so they
            ' are added as a pair.
            Return "IF NOT EXISTS (SELECT [FeeInputID] FROM [dbo].[FeeInputs] Where [Name] = 'Voluntary Contribution App1') BEGIN INSERT INTO FeeInputs ([Name], [Code], [Type], [SortOrder]) VALUES ('Voluntary Contribution App1','[voluntarycon1]','b',1100); INSERT INTO FeeInputs ([Name], [Code], [Type], [SortOrder]) VALUES ('Voluntary Contribution App2','[voluntarycon2]','b',1110); END"
        End Function

        Private Function _GetAddRequiredPagesInput() As String
            ' Because the new column is NOT NULL with DEFAULT 1, SQL Server fills every existing
            ' FeeStructures row with 1.
            Return "IF NOT EXISTS (SELECT * FROM sys.columns WHERE Name = 'RequirePagesInput' AND Object_ID = Object_ID('FeeStructures')) BEGIN ALTER TABLE [dbo].[FeeStructures] ADD RequirePagesInput bit NOT NULL DEFAULT 1; END"
        End Function

        Private Function _GetAddSvqFeeInputSql() As String
            ' Unlike the voluntary contribution inputs, this row also sets InternalType.
            Return "IF NOT EXISTS (SELECT [FeeInputID] FROM [dbo].[FeeInputs] Where [Name] = 'SVQ') BEGIN INSERT INTO [dbo].[FeeInputs] (Name, Code, Type, InternalType, SortOrder) VALUES ('SVQ', '[svq]', 'b', 'create_svq', 1010) END"
        End Function

        Private Function _GetBookVaultHistoricalIndexRemovedColumnSql() As String
            ' Only BookVault is checked. HistoricalIndexListings gets its column in the same
            ' block, and existing rows in both tables get 0.
            Return "IF NOT EXISTS (SELECT * FROM sys.columns WHERE Name = 'Removed' AND Object_ID = Object_ID('BookVault')) BEGIN ALTER TABLE [dbo].[BookVault] ADD [Removed] bit NOT NULL DEFAULT 0; ALTER TABLE [dbo].[HistoricalIndexListings] ADD [Removed] bit NOT NULL DEFAULT 0; END"
        End Function

        Private Function _GetBookVaultSecurityKeySql() As String
            ' Adds five keys under the guard on bv_edit_records: three in the 'Book Vault' group
            ' and two in 'Historical Index'. Each INSERT takes its group id by name, so a missing
            ' group silently skips that key.
            Return "IF NOT EXISTS (SELECT [KeyID] FROM [dbo].[Keys] Where [KeyId] = 'bv_edit_records') BEGIN INSERT INTO [dbo].[Keys] ([KeyID], [KeyGroupID], [KeyName], [Description], [Warning])SELECT 'bv_edit_records', KeyGroupID, 'Edit Book Vault Records', '', 0 FROM KeyGroups WHERE GroupName = 'Book Vault';INSERT INTO [dbo].[Keys] ([KeyID], [KeyGroupID], [KeyName], [Description], [Warning])SELECT 'bv_remove_records', KeyGroupID, 'Remove Book Vault Records', '', 0 FROM KeyGroups WHERE GroupName = 'Book Vault'; INSERT INTO [dbo].[Keys] ([KeyID], [KeyGroupID], [KeyName], [Description], [Warning]) SELECT 'bv_create_documents', KeyGroupID, 'Create Documents', '', 0 FROM KeyGroups WHERE GroupName = 'Book Vault'; INSERT INTO [dbo].[Keys] ([KeyID], [KeyGroupID], [KeyName], [Description], [Warning]) SELECT 'hi_edit_records', KeyGroupID, 'Edit Historical Index Records', '', 0 FROM KeyGroups WHERE GroupName = 'Historical Index'; INSERT INTO [dbo].[Keys] ([KeyID], [KeyGroupID], [KeyName], [Description], [Warning])SELECT 'hi_remove_records', KeyGroupID, 'Remove Historical Index Records', '', 0 FROM KeyGroups WHERE GroupName = 'Historical Index';END"
        End Function

    End Class

End Namespace
