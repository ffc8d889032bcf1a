Imports BrateNo.Common.Core
Imports BrateNo.Common.POCO
Imports BrateNo.Common.Enums
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports BrateNo.DataAccess.Migrations
Imports System.Data.Entity.Migrations.Builders

Namespace Migrations
    ''' <summary>
    ''' An EF 6 migration that also exposes, through IDBUpdate, a list of the changes it makes. Each
    ''' entry is tagged with the release version it belongs to. Up applies the changes and Down
    ''' reverses them.
    ''' </summary>
    <GeneratedCode("EntityFramework.Migrations", "6.1.3-40302")>
    Public NotInheritable Class ReleaseUpdate2017_3
        Inherits DbMigration
        Implements IMigrationMetadata
        Implements IDBUpdate

        ''' <summary>
        ''' Resources are looked up by this type's full name, so the resource file must keep the
        ''' matching name.
        ''' </summary>
        Private ReadOnly Resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(ReleaseUpdate2017_3))

        ''' <summary>
        ''' Version strings attached to the entries of UpdateDescriptions.
        ''' </summary>
        Private Const SPRINT_1_RELEASE_VERSION As String = "2017.3.1.0"
        ''' <summary>
        ''' Tags fourteen of the twenty-one entries, more than any other version. They cover the two
        ''' Book Vault keys, the grant of one of them, and every marriage-related change from the
        ''' new race table through the license validation entry.
        ''' </summary>
        Private Const SPRINT_3_RELEASE_VERSION As String = "2017.3.3.0"
        ''' <summary>
        ''' Tags three entries: the Server Clock widget, its link to the General catalog, and the
        ''' MarriageRaces.SortOrder column. All three match statements that Up runs after the
        ''' MarriageLicenses column.
        ''' </summary>
        Private Const SPRINT_5_RELEASE_VERSION As String = "2017.3.5.0"
        ''' <summary>
        ''' Tags a single entry, the standard receipt reports. It stands for the twelve Sql calls at
        ''' the end of Up: four ReportDefinitions rows, each with a 'ReceiptItems' and a 'Payments'
        ''' subdefinition.
        ''' </summary>
        Private Const SPRINT_8_RELEASE_VERSION As String = "2017.3.8.0"

        ''' <summary>
        ''' The property is Private with an Implements clause, so EF reaches it only through
        ''' IMigrationMetadata and class code never sees it directly. EF sorts migrations by
        ''' comparing these Ids, so the leading digits set where this migration runs relative to the
        ''' others in the assembly.
        ''' </summary>
        Private ReadOnly Property IMigrationMetadata_Id() As String Implements IMigrationMetadata.Id
            Get
                ' EF records this Id in its migration history table. Changing it makes EF treat
                ' the migration as not yet applied.
                Return "201706131628591_2017_3"
            End Get
        End Property

        ''' <summary>
        ''' Also reachable only through the interface. Because no source snapshot is given, EF gets
        ''' no model from this class for the state before the migration; only Target carries a
        ''' model.
        ''' </summary>
        Private ReadOnly Property IMigrationMetadata_Source() As String Implements IMigrationMetadata.Source
            Get
                ' Nothing means no source model snapshot is supplied.
                Return Nothing
            End Get
        End Property

        ''' <summary>
        ''' ResourceManager.GetString returns Nothing when the resource set has no "Target" entry.
        ''' It throws when the embedded resource file for this type cannot be found at all, so the
        ''' resx must ship with the class under the type's full name.
        ''' </summary>
        Private ReadOnly Property IMigrationMetadata_Target() As String Implements IMigrationMetadata.Target
            Get
                ' Reads the model snapshot stored under the "Target" key of this class's
                ' resources. EF uses it as the model this migration leads to.
                Return Resources.GetString("Target")
            End Get
        End Property

        ''' <summary>
        ''' Builds a new list on every read. The entries are descriptions only; Up does not read
        ''' them.
        ''' </summary>
        Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                ' The list starts empty and is filled in a fixed order: by version first, and
                ' within a version in roughly the order Up runs the matching statements. A caller
                ' that edits the returned list changes only its own copy, because the next read
                ' builds the list again.
                Dim descriptions As New List(Of Common.POCO.DBUpdate)
                ' Describes the nullable PriorPackageNumber column, which holds at most 150
                ' characters. Up also creates IX_PackageNumber on the same table in the next step,
                ' and that index has no entry of its own in this list.
                descriptions.Add(New DBUpdate("Adding 'PriorPackageNumber' to ePackage table", SPRINT_1_RELEASE_VERSION))
                ' Matches the Keys insert for 'hi_add_records' under the 'Historical Index' group.
                ' Down deletes that key by its id without touching RoleKeys, because Up grants it
                ' to no role.
                descriptions.Add(New DBUpdate("Add ""Add Historical Index Records"" security key", SPRINT_1_RELEASE_VERSION))
                ' Matches the non-null integer column on Titles, whose default of 10 is written
                ' into every title row that exists when Up runs.
                descriptions.Add(New DBUpdate("Add VINValidationResponse to Titles", SPRINT_1_RELEASE_VERSION))
                ' Matches the 'bv_view_inactivate_records' key. The grant entry that follows
                ' depends on this key being inserted first.
                descriptions.Add(New DBUpdate("Adding 'View Inactive Book Vault Records' security key", SPRINT_3_RELEASE_VERSION))
                ' Describes the RoleKeys insert that copies each role holding 'access_book_vault'.
                ' A role that gains 'access_book_vault' after Up has run does not receive this key
                ' automatically.
                descriptions.Add(New DBUpdate("Grant access to view inactive book vault records for roles with book vault access", SPRINT_3_RELEASE_VERSION))
                ' Matches the 'bv_add_records' key. Up grants it to no role, so after the
                ' migration the key exists but no role holds it until one is assigned.
                descriptions.Add(New DBUpdate("Adding 'Add Book Vault Records' security key", SPRINT_3_RELEASE_VERSION))
                ' Covers several steps in Up: the table is created, races are copied in, foreign
                ' keys and indexes are added, RaceID is reset to 0 in every party, and the
                ' column's MS_Description is set to the deprecation text.
                descriptions.Add(New DBUpdate("Add MarriagePartyRaces table and deprecated MarriageParties.Race field.", SPRINT_3_RELEASE_VERSION))
                ' POBForeignState is a non-Unicode string of up to 50 characters. It defaults to
                ' an empty string, so existing parties get "" and never NULL.
                descriptions.Add(New DBUpdate("Add MarriageParties.POBForeignState column.", SPRINT_3_RELEASE_VERSION))
                ' PuertoRican is a non-null Boolean. It defaults to False, so every existing party
                ' reads as not Puerto Rican until the value is set.
                descriptions.Add(New DBUpdate("Add MarriageParties.PuertoRican column for RealID information.", SPRINT_3_RELEASE_VERSION))
                ' Describes the OtherSpanish Boolean, added the same way as the other flags with a
                ' default of False.
                descriptions.Add(New DBUpdate("MarriageParties.OtherSpanish column for RealID information.", SPRINT_3_RELEASE_VERSION))
                ' Describes the Mexican Boolean flag, which defaults to False for every existing
                ' party row.
                descriptions.Add(New DBUpdate("Add MarriageParties.Mexican column for RealID information.", SPRINT_3_RELEASE_VERSION))
                ' Describes the Cuban Boolean flag, which also defaults to False.
                descriptions.Add(New DBUpdate("Add MarriageParties.Cuban column for RealID information.", SPRINT_3_RELEASE_VERSION))
                ' Unlike the four flags above it, OtherHispanic is a non-Unicode string of up to
                ' 50 characters with an empty default, so it holds text rather than a true or
                ' false value.
                descriptions.Add(New DBUpdate("Add MarriageParties.OtherHispanic column for RealID information.", SPRINT_3_RELEASE_VERSION))
                ' AdditionalRace is a Boolean on MarriageRaces, not on the parties. Every existing
                ' race gets False when the column is added.
                descriptions.Add(New DBUpdate("Add MarriageRaces.AdditionalRace column.", SPRINT_3_RELEASE_VERSION))
                ' MarriageNotes is a non-Unicode string of up to 250 characters on
                ' MarriageLicenses, with an empty-string default for existing licenses.
                descriptions.Add(New DBUpdate("Add MarriageLicenses.MarriageNotes column.", SPRINT_3_RELEASE_VERSION))
                ' Each entry is plain text plus a version string, and nothing links it to a
                ' statement in Up. The list and the body of Up therefore have to be kept in step
                ' by hand whenever either one changes.
                descriptions.Add(New DBUpdate("Insert default MarriageRaces for WY.", SPRINT_3_RELEASE_VERSION))
                ' Like every entry, this one is built by the DBUpdate constructor from a
                ' description and a version. Nothing in this class reads the entry back.
                descriptions.Add(New DBUpdate("Update Marriage License validation for WY.", SPRINT_3_RELEASE_VERSION))
                ' Matches the Widgets insert in Up. That insert takes the widget's name from the
                ' enum description and its InternalKey from the enum's integer value.
                descriptions.Add(New DBUpdate("Add Server Clock widget.", SPRINT_5_RELEASE_VERSION))
                ' Matches the cross-join insert, which adds one link row for each pair of widget
                ' and catalog whose names match. With exactly one widget and one 'General'
                ' catalog, that is a single row.
                descriptions.Add(New DBUpdate("Add Server Clock widget to General catalog.", SPRINT_5_RELEASE_VERSION))
                ' Describes the SortOrder column that Up adds as a non-null integer with a default
                ' of 0. Every race row therefore holds 0 once the column is created.
                descriptions.Add(New DBUpdate("Add SortOrder to MarriageRaces and auto-populate for WY.", SPRINT_5_RELEASE_VERSION))
                ' Stands for the four report definitions 'Standard Continuous', 'Standard Letter',
                ' 'Standard POA Continuous' and 'Standard POA Letter', each stored with ReportType
                ' 1 and two subreport layouts.
                descriptions.Add(New DBUpdate("Add standard receipt reports.", SPRINT_8_RELEASE_VERSION))

                ' Returns twenty-one entries. Because the list is rebuilt on each read, two reads
                ' give equal but separate lists.
                Return descriptions
            End Get
        End Property

        ''' <summary>
        ''' Steps run in the order written. For the race move, the order is: create the table, copy
        ''' the data, add foreign keys and indexes, then reset MarriageParties.RaceID.
        ''' </summary>
        Public Overrides Sub Up()
            ' The column is nullable, so existing packages keep NULL here.
            AddColumn("dbo.ePackage", "PriorPackageNumber", Function(c) c.String(maxLength:=150))
            ' The index takes the default name IX_PackageNumber, and Down drops it by that name,
            ' so renaming it here means changing Down as well.
            CreateIndex("dbo.ePackage", "PackageNumber")
            ' Inserts one key for each KeyGroups row named 'Historical Index'. If no such group
            ' exists, no key is added and no error is raised.
            Sql("INSERT INTO [dbo].[Keys] ([KeyID], [KeyGroupID], [KeyName], [Description], [Warning]) " &
              "SELECT 'hi_add_records', KeyGroupID, 'Add Historical Index Records', '', 0 FROM KeyGroups WHERE GroupName = 'Historical Index'")

            ' The column is non-null with a default of 10, so every existing title receives 10
            ' when the column is added.
            AddColumn("dbo.Titles", "VINValidationResponse", Function(c) c.Int(nullable:=False, defaultValue:=10))

            ' Same pattern as above, using the 'Book Vault' group. The grant below depends on this
            ' key id.
            Sql("INSERT INTO [dbo].[Keys] ([KeyID], [KeyGroupID], [KeyName], [Description], [Warning]) " &
              "SELECT 'bv_view_inactivate_records', KeyGroupID, 'View Inactive Book Vault Records', '', 0 FROM KeyGroups WHERE GroupName = 'Book Vault'")

            ' Grants the new key to every role that already holds 'access_book_vault', adding one
            ' row per such role. This must follow the insert of the key above.
            Sql("INSERT INTO [dbo].[RoleKeys] ([RoleID], [KeyID]) " &
            "SELECT RoleID , 'bv_view_inactivate_records' From RoleKeys WHERE KeyID = 'access_book_vault' ")

            ' Follows the same SELECT pattern as the other key inserts: one Keys row is written
            ' for each KeyGroups row named 'Book Vault'. If that group is missing, the key is
            ' skipped without an error, and Down's delete by KeyID then finds nothing.
            Sql("INSERT INTO [dbo].[Keys] ([KeyID], [KeyGroupID], [KeyName], [Description], [Warning]) " &
              "SELECT 'bv_add_records', KeyGroupID, 'Add Book Vault Records', '', 0 FROM KeyGroups WHERE GroupName = 'Book Vault'")

            ' AdditionalRaceText is non-null, and the rows copied from MarriageParties below get
            ' an empty string. A party may have several rows here, where MarriageParties held a
            ' single RaceID.
            CreateTable(
                "dbo.MarriagePartyRaces",
                Function(c) New With
                    {
                        .ID = c.Int(nullable:=False, identity:=True),
                        .PartyID = c.Int(nullable:=False),
                        .RaceID = c.Int(nullable:=False),
                        .AdditionalRaceText = c.String(nullable:=False, maxLength:=50, unicode:=False)
                    }) _
                .PrimaryKey(Function(t) t.ID)

            ' Only rows whose RaceId is non-null, non-zero and present in MarriageRaces are
            ' copied, because the foreign keys added next are refused if any RaceID has no
            ' matching MarriageRaces row. Ordering by PartyId makes the identity IDs rise with
            ' PartyId. Down relies on the lowest ID per party when it copies races back.
            Sql("INSERT INTO [dbo].[MarriagePartyRaces] ([PartyID], [RaceID], [AdditionalRaceText]) " &
            "SELECT [PartyId], [RaceId], '' FROM [dbo].[MarriageParties] " &
            "WHERE [RaceId] IS NOT NULL AND [RaceId] <> 0 AND EXISTS (SELECT 1 FROM MarriageRaces WHERE MarriageRaces.[RaceID] = MarriageParties.[RaceID]) " &
            "ORDER BY [PartyId]")

            ' The names are given explicitly so Down can drop these keys by the same names.
            AddForeignKey("MarriagePartyRaces", "PartyID", "MarriageParties", "PartyID", name:="FK_MarriagePartyRaces_MarriageParties")
            ' Can be created only because the copy above kept rows whose RaceID exists in
            ' MarriageRaces. A RaceID of 0, or one with no matching race, would make SQL Server
            ' reject this constraint.
            AddForeignKey("MarriagePartyRaces", "RaceID", "MarriageRaces", "RaceID", name:="FK_MarriagePartyRaces_MarriageRaces")
            ' With no name given, the indexes take the IX_ plus column name form (IX_PartyID,
            ' IX_RaceID). The column-array DropIndex calls in Down resolve to the same names.
            CreateIndex("MarriagePartyRaces", "PartyID")
            ' IX_RaceID supports lookups of parties by race. Down's DropIndex with the column
            ' array {"RaceID"} resolves to this same name.
            CreateIndex("MarriagePartyRaces", "RaceID")

            ' This reset must stay after the copy above. Run earlier, it would leave no non-zero
            ' RaceID to copy. Afterwards every party has RaceID 0, including those whose race was
            ' null or named a missing MarriageRaces row, and MarriagePartyRaces is the only place
            ' race data is held.
            Sql("UPDATE [dbo].[MarriageParties] SET RaceID = 0")

            ' sp_addextendedproperty raises an error when the property already exists, and
            ' sp_updateextendedproperty raises one when it does not. Each call is therefore
            ' guarded by a check on the MS_Description property of MarriageParties.RaceID.
            Sql("If Not EXISTS(SELECT NULL FROM SYS.EXTENDED_PROPERTIES WHERE [major_id] = OBJECT_ID('MarriageParties') AND [name] = N'MS_Description' AND [minor_id] = (SELECT [column_id] FROM SYS.COLUMNS WHERE [name] = 'RaceID' AND [object_id] = OBJECT_ID('MarriageParties'))) " &
                "EXEC sp_addextendedproperty " &
                "@name = N'MS_Description', " &
                "@value = 'This column has been deprecated (2017_3) and race data is now stored in MarriagePartyRaces', " &
                "@level0type = N'Schema',   " &
                "@level0name = 'dbo', " &
                "@level1type = N'Table',    " &
                "@level1name = 'MarriageParties', " &
                "@level2type = N'Column',   " &
                "@level2name = 'RaceID'; ")

            ' The statement above has just created the property if it was missing, so this check
            ' always passes. The description ends up as the deprecation text whatever it held
            ' before.
            Sql("If EXISTS(SELECT NULL FROM SYS.EXTENDED_PROPERTIES WHERE [major_id] = OBJECT_ID('MarriageParties') AND [name] = N'MS_Description' AND [minor_id] = (SELECT [column_id] FROM SYS.COLUMNS WHERE [name] = 'RaceID' AND [object_id] = OBJECT_ID('MarriageParties'))) " &
                "EXEC sp_updateextendedproperty " &
                "@name = N'MS_Description', " &
                "@value = 'This column has been deprecated (2017_3) and race data is now stored in MarriagePartyRaces', " &
                "@level0type = N'Schema',   " &
                "@level0name = 'dbo', " &
                "@level1type = N'Table',    " &
                "@level1name = 'MarriageParties', " &
                "@level2type = N'Column',   " &
                "@level2name = 'RaceID'; ")

            ' The new columns are non-null, so each carries a default that fills existing party
            ' rows: empty strings for the text columns and False for the flags.
            AddColumn("dbo.MarriageParties", "POBForeignState", Function(c) c.String(nullable:=False, maxLength:=50, unicode:=False, defaultValue:=""))
            ' A new party is False here unless the application sets the flag. The flag does not
            ' depend on the race rows held in MarriagePartyRaces.
            AddColumn("dbo.MarriageParties", "PuertoRican", Function(c) c.Boolean(nullable:=False, defaultValue:=False))
            ' Added the same way as PuertoRican: non-null, with a default of False applied to
            ' existing rows.
            AddColumn("dbo.MarriageParties", "OtherSpanish", Function(c) c.Boolean(nullable:=False, defaultValue:=False))
            ' Non-null Boolean with a default of False. Down drops it together with the other
            ' party columns added here.
            AddColumn("dbo.MarriageParties", "Mexican", Function(c) c.Boolean(nullable:=False, defaultValue:=False))
            ' Non-null Boolean with a default of False. Down drops it together with the other
            ' party columns added here.
            AddColumn("dbo.MarriageParties", "Cuban", Function(c) c.Boolean(nullable:=False, defaultValue:=False))
            ' Declared as a 50-character non-Unicode string rather than a Boolean, so code reading
            ' this column must treat it as text. Existing parties get "".
            AddColumn("dbo.MarriageParties", "OtherHispanic", Function(c) c.String(nullable:=False, maxLength:=50, unicode:=False, defaultValue:=""))

            ' Existing races receive False.
            AddColumn("dbo.MarriageRaces", "AdditionalRace", Function(c) c.Boolean(nullable:=False, defaultValue:=False))

            ' Existing licenses receive an empty string. The column holds at most 250 non-Unicode
            ' characters.
            AddColumn("dbo.MarriageLicenses", "MarriageNotes", Function(c) c.String(nullable:=False, maxLength:=250, unicode:=False, defaultValue:=""))

            ' Name holds the enum's description and InternalKey its integer value. Down removes
            ' the widget by InternalKey and its catalog links by Name.
            Sql("INSERT INTO [dbo].[Widgets] (Name, InternalKey) " &
                "VALUES ('" & EnumHelpers.GetEnumDescription(WidgetControls.ServerClock) & "', " & CInt(WidgetControls.ServerClock) & ")")
            ' The widget is found by the name written in the statement above, so both must use the
            ' same enum description. Nothing is linked if no catalog is named 'General'.
            Sql("INSERT INTO dbo.WidgetCatalogWidgets (WidgetID, CatalogID) " &
                "SELECT w.ID, wc.ID FROM dbo.Widgets w Cross Join dbo.WidgetCatalog wc WHERE w.Name = '" & EnumHelpers.GetEnumDescription(WidgetControls.ServerClock) & "' AND wc.Name = 'General'")

            ' Every existing race receives SortOrder 0, so all races share the same value until it
            ' is set.
            AddColumn("dbo.MarriageRaces", "SortOrder", Function(c) c.Int(nullable:=False, defaultValue:=0))

            ' Each layout is concatenated between single quotes into the INSERT statements below,
            ' so the XML must hold no apostrophe: one would end the SQL literal early. Quotes
            ' inside the XML are written as doubled VB quotes or as &quot; entities.
            Dim rptLayoutData As String = "<?xml version=""1.0"" encoding=""utf-16""?><ActiveReportsLayout Version=""3.2"" PrintWidth=""4320"" DocumentName=""ActiveReports Document"" ScriptLang=""VB.NET"" MasterReport=""0""><StyleSheet><Style Name=""Normal"" Value=""font-style: normal; text-decoration: none; font-weight: normal; color: Black; text-align: left; vertical-align: top; font-family: &quot;Tahoma&quot;; ddo-char-set: 186; font-size: 9.75pt"" /><Style Name=""Heading1"" Value=""font-style: normal; font-weight: bold; font-family: &quot;Tahoma&quot;; ddo-char-set: 186; font-size: 9.75pt"" /><Style Name=""Heading2"" Value=""font-style: italic; font-weight: bold; font-family: &quot;Tahoma&quot;; ddo-char-set: 186; font-size: 9.75pt"" /><Style Name=""Heading3"" Value=""font-style: normal; font-weight: bold; font-family: &quot;Tahoma&quot;; ddo-char-set: 186; font-size: 9.75pt"" /></StyleSheet><Sections><Section Type=""ReportHeader"" Name=""PageHeader"" Height=""1815"" BackColor=""16777215""><Control Type=""AR.Field"" Name=""TextBox2"" DataField=""ReceiptDate"" Left=""192.96"" Top=""298.0799"" Width=""3872.16"" Height=""324.0001"" Text=""ReceiptDate"" Style=""font-family: Tahoma; font-size: 9.75pt; text-align: center; ddo-char-set: 1"" /><Control Type=""AR.Field"" Name=""TextBox1"" DataField=""=&quot;Receipt # &quot; + ReceiptNumber"" Left=""194.4"" Top=""0"" Width=""3872.16"" Height=""324.0001"" Text=""=&quot;Receipt # &quot; + ReceiptNumber"" Style=""font-family: Tahoma; font-size: 9.75pt; text-align: center"" /><Control Type=""AR.Field"" Name=""TextBox3"" DataField=""CountyName"" Left=""195.84"" Top=""894.24"" Width=""3872.16"" Height=""324.0001"" Text=""CountyName"" Style=""font-family: Tahoma; font-size: 9.75pt; text-align: center; ddo-char-set: 1"" /><Control Type=""AR.Field"" Name=""TextBox4"" DataField=""OfficeName"" Left=""192.96"" Top=""1192.32"" Width=""3872.16"" Height=""324.0001"" Text=""OfficeName"" Style=""font-family: Tahoma; font-size: 9.75pt; text-align: center; ddo-char-set: 1"" /><Control Type=""AR.Field"" Name=""TextBox5"" DataField=""OfficeCity"" Left=""192.96"" Top=""1490.4"" Width=""3872.16"" Height=""324.0001"" Text=""OfficeCity"" Style=""font-family: Tahoma; font-size: 9.75pt; text-align: center; ddo-char-set: 1"" /><Control Type=""AR.Field"" Name=""TextBox6"" DataField=""ReprintDate"" Left=""192.96"" Top=""596.16"" Width=""3872.16"" Height=""324.0001"" Text=""ReprintDate"" Style=""font-weight: bold; text-align: center"" /></Section><Section Type=""Detail"" Name=""Detail"" Height=""3018.841"" BackColor=""16777215""><Control Type=""AR.Field"" Name=""TextBox7"" DataField=""=&quot;User: &quot; + Username"" Left=""201.6"" Top=""288.0001"" Width=""3863.52"" Height=""288"" Text=""=&quot;User: &quot; + Username"" Style=""font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 1"" /><Control Type=""AR.Field"" Name=""TextBox8"" DataField=""=&quot;Drawer: &quot; + CashDrawer"" Left=""201.6"" Top=""576"" Width=""3863.52"" Height=""288"" Text=""=&quot;Drawer: &quot; + CashDrawer"" Style=""font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 1"" /><Control Type=""AR.Field"" Name=""TextBox9"" DataField=""=&quot;Cust: &quot; + CustomerName"" Left=""201.6"" Top=""0"" Width=""3863.52"" Height=""288"" Text=""=&quot;Cust: &quot; + CustomerName"" Style=""font-family: Tahoma; font-size: 9.75pt; text-align: left; ddo-char-set: 1"" /><Control Type=""AR.Field"" Name=""TextBox17"" DataField=""=&quot;Fees:&quot;"" Left=""198.7202"" Top=""863.9999"" Width=""1365.12"" Height=""288"" Text=""=&quot;Fees:&quot;"" Style=""font-family: Tahoma; font-size: 9pt; font-weight: bold; ddo-char-set: 1"" /><Control Type=""AR.Subreport"" Name=""SubReport3"" DataField=""ReceiptItems"" Left=""201.6"" Top=""1152"" Width=""3863.52"" Height=""224.64"" ReportName=""ReceiptItems"" /><Control Type=""AR.Field"" Name=""TextBox18"" DataField=""=&quot;Payments &amp; Refunds:&quot;"" Left=""198.7202"" Top=""2489.76"" Width=""3869.278"" Height=""288"" Text=""=&quot;Payments &amp; Refunds:&quot;"" Style=""font-family: Tahoma; font-size: 9.75pt; font-weight: bold; ddo-char-set: 1"" /><Control Type=""AR.Subreport"" Name=""SubReport4"" DataField=""Payments"" Left=""198.7202"" Top=""2777.76"" Width=""3869.278"" Height=""224.6402"" ReportName=""Payments"" /><Control Type=""AR.Field"" Name=""TextBox19"" DataField=""=&quot;Total Fees:&quot;"" Left=""195.8404"" Top=""1438.56"" Width=""1899.36"" Height=""288"" Text=""=&quot;Total Fees:&quot;"" Style=""font-family: Tahoma; font-size: 9.75pt; font-weight: bold; ddo-char-set: 1"" /><Control Type=""AR.Field"" Name=""TextBox20"" DataField=""=&quot;Amount Received:&quot;"" Left=""195.8404"" Top=""1726.56"" Width=""1899.36"" Height=""288"" Text=""=&quot;Amount Received:&quot;"" Style=""font-family: Tahoma; font-size: 9.75pt; font-weight: bold; ddo-char-set: 1"" /><Control Type=""AR.Field"" Name=""TextBox21"" DataField=""=&quot;Change:&quot;"" Left=""195.8404"" Top=""2014.56"" Width=""1899.36"" Height=""288"" Text=""=&quot;Change:&quot;"" Style=""font-family: Tahoma; font-size: 9.75pt; font-weight: bold; ddo-char-set: 1"" /><Control Type=""AR.Field"" Name=""TextBox22"" DataField=""ChangeDue"" Left=""2508.48"" Top=""2014.56"" Width=""1568.16"" Height=""288"" Text=""ChangeDue"" Style=""font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"" /><Control Type=""AR.Field"" Name=""TextBox23"" DataField=""TotalAmountReceived"" Left=""2508.48"" Top=""1726.56"" Width=""1568.16"" Height=""288"" Text=""TotalAmountReceived"" Style=""font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"" /><Control Type=""AR.Field"" Name=""TextBox24"" DataField=""TotalFees"" Left=""2508.48"" Top=""1438.56"" Width=""1568.16"" Height=""288"" Text=""TotalFees"" Style=""font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 1"" /></Section><Section Type=""ReportFooter"" Name=""PageFooter"" Height=""0"" BackColor=""16777215"" /></Sections><ReportComponentTray /><PageSettings LeftMargin=""0"" RightMargin=""0"" TopMargin=""0"" BottomMargin=""0"" /><Parameters /></ActiveReportsLayout>"

            ' The subreport layouts are stored under the names 'ReceiptItems' and 'Payments'.
            ' These must equal the ReportName of the AR.Subreport controls in the parent layout.
            Dim subRptLayoutDataItems As String = "<?xml version=""1.0"" encoding=""utf-16""?><ActiveReportsLayout Version=""3.2"" PrintWidth=""4320"" DocumentName=""ActiveReports Document"" ScriptLang=""VB.NET"" MasterReport=""0""><StyleSheet><Style Name=""Normal"" Value=""font-family: Tahoma ; font-style: normal; text-decoration: none; font-weight: normal; font-size: 10pt; color: Black; text-align: left; vertical-align: top; ddo-char-set: 1"" /><Style Name=""Heading1"" Value=""font-family: Tahoma ; font-size: 16pt; font-style: normal; font-weight: bold"" /><Style Name=""Heading2"" Value=""font-family: Times New Roman; font-size: 14pt; font-style: italic; font-weight: bold"" /><Style Name=""Heading3"" Value=""font-family: Tahoma ; font-size: 13pt; font-style: normal; font-weight: bold"" /></StyleSheet><Sections><Section Type=""Detail"" Name=""Detail"" Height=""855.36"" BackColor=""16777215""><Control Type=""AR.Field"" Name=""TextBox1"" DataField=""DocumentNumberPrefixed"" Left=""165.6"" Top=""0"" Width=""2160"" Height=""288"" Text=""DocumentNumberPrefixed"" Style=""font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"" /><Control Type=""AR.Field"" Name=""TextBox2"" DataField=""InstrumentType"" Left=""165.6"" Top=""288"" Width=""3715.2"" Height=""288"" Text=""InstrumentType"" Style=""font-family: Tahoma; font-size: 9.75pt; white-space: nowrap; ddo-char-set: 0; ddo-wrap-mode: nowrap"" /><Control Type=""AR.Field"" Name=""TextBox3"" DataField=""=Pages + &quot; pages&quot;"" Left=""165.6"" Top=""576"" Width=""1785.6"" Height=""288"" Text=""X Pages"" Style=""font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"" /><Control Type=""AR.Field"" Name=""TextBox4"" DataField=""Amount"" Left=""2306.88"" Top=""567.36"" Width=""1568.16"" Height=""288"" Text=""Amount"" Style=""font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"" /></Section></Sections><PageSettings /><Parameters /></ActiveReportsLayout>"
            ' The continuous Payments layout shows PaymentType and PaymentReferenceNumber joined
            ' by a space in one field and has no amount field. The letter and POA payment layouts
            ' further down add PaymentAmount, and the POA ones read PaymentReference instead.
            Dim subRptLayoutDataPayments As String = "<?xml version=""1.0"" encoding=""utf-16""?><ActiveReportsLayout Version=""3.2"" PrintWidth=""4320"" DocumentName=""ActiveReports Document"" ScriptLang=""VB.NET"" MasterReport=""0""><StyleSheet><Style Name=""Normal"" Value=""font-family: Tahoma ; font-style: normal; text-decoration: none; font-weight: normal; font-size: 10pt; color: Black; text-align: left; vertical-align: top; ddo-char-set: 1"" /><Style Name=""Heading1"" Value=""font-family: Tahoma ; font-size: 16pt; font-style: normal; font-weight: bold"" /><Style Name=""Heading2"" Value=""font-family: Times New Roman; font-size: 14pt; font-style: italic; font-weight: bold"" /><Style Name=""Heading3"" Value=""font-family: Tahoma ; font-size: 13pt; font-style: normal; font-weight: bold"" /></StyleSheet><Sections><Section Type=""Detail"" Name=""Detail"" Height=""330.0002"" BackColor=""16777215""><Control Type=""AR.Field"" Name=""TextBox2"" DataField=""=PaymentType+ &quot; &quot; + PaymentReferenceNumber"" Left=""180"" Top=""0"" Width=""3952.8"" Height=""224.64"" Text=""PaymentReferenceNumber"" Style=""font-family: Tahoma; font-size: 9.75pt"" /></Section></Sections><PageSettings /><Parameters /></ActiveReportsLayout>"

            ' The continuous layouts have a PrintWidth of about 4320 and the letter layouts about
            ' 9360. Each subreport layout carries the same width as its parent.
            Sql("INSERT INTO ReportDefinitions (Name, Description, ReportType, LayoutData) VALUES ('Standard Continuous', 'Default Standard Continuous receipt report', " & 1 & ", '" & rptLayoutData & "')")
            ' The parent row is found by name, so this must run after the ReportDefinitions insert
            ' above. If no definition has the name, nothing is inserted; if several share it, each
            ' gets its own copy.
            Sql("INSERT INTO ReportSubDefinitions (ReportDefinitionID, Name, LayoutData) SELECT ReportDefinitionID, 'ReceiptItems', '" & subRptLayoutDataItems & "' FROM ReportDefinitions WHERE Name = 'Standard Continuous'")
            ' Like the ReceiptItems insert before it, this finds its parent by the name 'Standard
            ' Continuous' and stores the layout under 'Payments', matching the ReportName of
            ' SubReport4 in the parent layout.
            Sql("INSERT INTO ReportSubDefinitions (ReportDefinitionID, Name, LayoutData) SELECT ReportDefinitionID, 'Payments', '" & subRptLayoutDataPayments & "' FROM ReportDefinitions WHERE Name = 'Standard Continuous'")

            ' The three layout variables are reused for each report. All three must be reassigned
            ' before the next group of inserts, or a report would receive the previous report's
            ' subreport layouts.
            rptLayoutData = "<?xml version=""1.0"" encoding=""utf-16""?><ActiveReportsLayout Version=""3.2"" PrintWidth=""9360"" DocumentName=""ActiveReports Document"" ScriptLang=""VB.NET"" MasterReport=""0""><StyleSheet><Style Name=""Normal"" Value=""font-family: Tahoma ; font-style: normal; text-decoration: none; font-weight: normal; font-size: 10pt; color: Black; text-align: left; vertical-align: top; ddo-char-set: 1"" /><Style Name=""Heading1"" Value=""font-family: Tahoma ; font-size: 16pt; font-style: normal; font-weight: bold"" /><Style Name=""Heading2"" Value=""font-family: Times New Roman; font-size: 14pt; font-style: italic; font-weight: bold"" /><Style Name=""Heading3"" Value=""font-family: Tahoma ; font-size: 13pt; font-style: normal; font-weight: bold"" /></StyleSheet><Sections><Section Type=""ReportHeader"" Name=""PageHeader"" Height=""1170.24"" BackColor=""16777215""><Control Type=""AR.Field"" Name=""TextBox1"" DataField=""=&quot;Receipt #&quot;+ReceiptNumber"" Left=""75"" Top=""90"" Width=""3359.4"" Height=""287.28"" Text=""=&quot;Receipt #&quot;+ReceiptNumber"" Style=""font-family: Tahoma; font-size: 12pt; font-weight: bold; ddo-char-set: 1"" /><Control Type=""AR.Field"" Name=""TextBox3"" DataField=""ReceiptDate"" Left=""74.88"" Top=""377.28"" Width=""3359.52"" Height=""288"" Text=""ReceiptDate"" Style=""font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"" /><Control Type=""AR.Field"" Name=""TextBox4"" DataField=""ReprintDate"" Left=""74.88"" Top=""665.28"" Width=""3359.52"" Height=""288"" Text=""ReprintDate"" Style=""font-family: Tahoma; font-size: 9.75pt; font-weight: bold; ddo-char-set: 1"" /><Control Type=""AR.Field"" Name=""TextBox5"" DataField=""=CountyName+ &quot; &quot;+OfficeName"" Left=""5849.28"" Top=""89.28001"" Width=""3466.08"" Height=""288"" Text=""=CountyName+ &quot; &quot;+OfficeName"" Style=""font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"" /><Control Type=""AR.Field"" Name=""TextBox6"" DataField=""=OfficeAddress+ &quot; &quot; + OfficeAddressLine2"" Left=""4993.92"" Top=""377.28"" Width=""4321.439"" Height=""288"" Text=""=OfficeAddress+ &quot; &quot; + OfficeAddressLine2"" Style=""font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"" /><Control Type=""AR.Field"" Name=""TextBox7"" DataField=""=OfficeCity + &quot;, &quot; + OfficeState + &quot;  &quot; + OfficeZip"" Left=""5849.28"" Top=""665.28"" Width=""3466.08"" Height=""288"" Text=""=OfficeCity + &quot;, &quot; + OfficeState + &quot;  &quot; + OfficeZip"" Style=""font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"" /><Control Type=""AR.Line"" Name=""Line1"" X1=""0"" Y1=""1080"" X2=""9645"" Y2=""1080"" /></Section><Section Type=""Detail"" Name=""Detail"" Height=""4964.76"" BackColor=""16777215""><Control Type=""AR.Field"" Name=""TextBox8"" DataField=""CustomerName"" Left=""1424.16"" Top=""165.6"" Width=""5326.56"" Height=""288"" Text=""CustomerName"" Style=""font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"" /><Control Type=""AR.Field"" Name=""TextBox9"" DataField=""=CustomerAddress+ &quot; &quot; + CustomerAddressLine2"" Left=""1424.16"" Top=""453.6"" Width=""5326.56"" Height=""288"" Text=""=CustomerAddress+ &quot; &quot; + CustomerAddressLine2"" Style=""font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"" /><Control Type=""AR.Field"" Name=""TextBox10"" DataField=""=CustomerCity+ &quot;, &quot; + CustomerState + &quot;  &quot; + CustomerZip"" Left=""1424.16"" Top=""741.6"" Width=""5326.56"" Height=""288"" Text=""=CustomerCity+ &quot;, &quot; + CustomerState + &quot;  &quot; + CustomerZip"" Style=""font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"" /><Control Type=""AR.Field"" Name=""TextBox11"" DataField=""Username"" Left=""1424.16"" Top=""1334.88"" Width=""5326.56"" Height=""288"" Text=""Username"" Style=""font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"" /><Control Type=""AR.Field"" Name=""TextBox12"" DataField=""=&quot;Customer:&quot;"" Left=""74.88"" Top=""165.6"" Width=""1440"" Height=""288"" Text=""=&quot;Customer:&quot;"" Style=""font-family: Tahoma; font-size: 9.75pt; font-weight: bold; ddo-char-set: 1"" /><Control Type=""AR.Field"" Name=""TextBox13"" DataField=""=&quot;User:&quot;"" Left=""74.88"" Top=""1334.88"" Width=""1440"" Height=""288"" Text=""=&quot;User:&quot;"" Style=""font-family: Tahoma; font-size: 9.75pt; font-weight: bold; ddo-char-set: 1"" /><Control Type=""AR.Field"" Name=""TextBox14"" DataField=""CashDrawer"" Left=""1424.16"" Top=""1622.88"" Width=""5326.56"" Height=""288"" Text=""CashDrawer"" Style=""font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"" /><Control Type=""AR.Field"" Name=""TextBox15"" DataField=""=&quot;Drawer:&quot;"" Left=""74.88"" Top=""1622.88"" Width=""1440"" Height=""288"" Text=""=&quot;Drawer:&quot;"" Style=""font-family: Tahoma; font-size: 9.75pt; font-weight: bold; ddo-char-set: 1"" /><Control Type=""AR.Field"" Name=""TextBox16"" DataField=""=&quot;Fees:&quot;"" Left=""74.88"" Top=""2210.4"" Width=""1440"" Height=""288"" Text=""=&quot;Fees:&quot;"" Style=""font-family: Tahoma; font-size: 9.75pt; font-weight: bold; ddo-char-set: 1"" /><Control Type=""AR.Subreport"" Name=""SubReport1"" DataField=""ReceiptItems"" Left=""74.88"" Top=""2498.4"" Width=""9285.121"" Height=""210.2399"" ReportName=""ReceiptItems"" /><Control Type=""AR.Field"" Name=""TextBox17"" DataField=""=&quot;Payments &amp; Refunds:&quot;"" Left=""74.88"" Top=""4250.88"" Width=""7464.96"" Height=""288"" Text=""=&quot;Payments &amp; Refunds:&quot;"" Style=""font-family: Tahoma; font-size: 9.75pt; font-weight: bold; ddo-char-set: 1"" /><Control Type=""AR.Subreport"" Name=""SubReport2"" DataField=""Payments"" Left=""74.88"" Top=""4538.88"" Width=""9285.121"" Height=""224.6402"" ReportName=""Payments"" /><Control Type=""AR.Field"" Name=""TextBox2"" DataField=""=&quot;Total Fees:&quot;"" Left=""5613.12"" Top=""3214.08"" Width=""1974.24"" Height=""288"" Text=""=&quot;Total Fees:&quot;"" Style=""font-family: Tahoma; font-size: 9.75pt; font-weight: bold; ddo-char-set: 1"" /><Control Type=""AR.Field"" Name=""TextBox18"" DataField=""=&quot;Amount Received:&quot;"" Left=""5613.12"" Top=""3502.08"" Width=""1974.24"" Height=""288"" Text=""=&quot;Amount Received:&quot;"" Style=""font-family: Tahoma; font-size: 9.75pt; font-weight: bold; ddo-char-set: 1"" /><Control Type=""AR.Field"" Name=""TextBox19"" DataField=""=&quot;Change:&quot;"" Left=""5613.12"" Top=""3790.08"" Width=""1974.24"" Height=""288"" Text=""=&quot;Change:&quot;"" Style=""font-family: Tahoma; font-size: 9.75pt; font-weight: bold; ddo-char-set: 1"" /><Control Type=""AR.Field"" Name=""TextBox20"" DataField=""ChangeDue"" Left=""7539.84"" Top=""3790.08"" Width=""1728"" Height=""288"" Text=""ChangeDue"" Style=""font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"" /><Control Type=""AR.Field"" Name=""TextBox22"" DataField=""TotalAmountReceived"" Left=""7539.84"" Top=""3502.08"" Width=""1728"" Height=""288"" Text=""TotalAmountReceived"" Style=""font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"" /><Control Type=""AR.Field"" Name=""TextBox21"" DataField=""TotalFees"" Left=""7539.84"" Top=""3214.08"" Width=""1728"" Height=""288"" Text=""TotalFees"" Style=""font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"" /></Section><Section Type=""ReportFooter"" Name=""PageFooter"" Height=""0"" BackColor=""16777215"" /></Sections><ReportComponentTray /><PageSettings /><Parameters /></ActiveReportsLayout>"

            ' The letter items layout puts DocumentNumberPrefixed, InstrumentType, the page count
            ' and Amount on one line across the 9360 width. The continuous version stacks them
            ' over three lines.
            subRptLayoutDataItems = "<?xml version=""1.0"" encoding=""utf-16""?><ActiveReportsLayout Version=""3.2"" PrintWidth=""9360"" DocumentName=""ActiveReports Document"" ScriptLang=""VB.NET"" MasterReport=""0""><StyleSheet><Style Name=""Normal"" Value=""font-family: Tahoma ; font-style: normal; text-decoration: none; font-weight: normal; font-size: 10pt; color: Black; text-align: left; vertical-align: top; ddo-char-set: 1"" /><Style Name=""Heading1"" Value=""font-family: Tahoma ; font-size: 16pt; font-style: normal; font-weight: bold"" /><Style Name=""Heading2"" Value=""font-family: Times New Roman; font-size: 14pt; font-style: italic; font-weight: bold"" /><Style Name=""Heading3"" Value=""font-family: Tahoma ; font-size: 13pt; font-style: normal; font-weight: bold"" /></StyleSheet><Sections><Section Type=""Detail"" Name=""Detail"" Height=""464.9999"" BackColor=""16777215""><Control Type=""AR.Field"" Name=""TextBox1"" DataField=""DocumentNumberPrefixed"" Left=""0"" Top=""105.12"" Width=""1814.4"" Height=""288"" Text=""DocumentNumberPrefixed"" Style=""font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"" /><Control Type=""AR.Field"" Name=""TextBox2"" DataField=""InstrumentType"" Left=""1965.6"" Top=""105.12"" Width=""2564.64"" Height=""288"" Text=""InstrumentType"" Style=""font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"" /><Control Type=""AR.Field"" Name=""TextBox3"" DataField=""=Pages + &quot; pages&quot;"" Left=""4530.24"" Top=""105.12"" Width=""1440"" Height=""288"" Text=""=Pages + &quot; pages&quot;"" Style=""font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"" /><Control Type=""AR.Field"" Name=""TextBox4"" DataField=""Amount"" Left=""7470.72"" Top=""105.12"" Width=""1728"" Height=""288"" Text=""Amount"" Style=""font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"" /></Section></Sections><PageSettings /><Parameters /></ActiveReportsLayout>"
            ' Adds a right-aligned PaymentAmount field beside the type and reference text, which
            ' the continuous Payments layout does not show.
            subRptLayoutDataPayments = "<?xml version=""1.0"" encoding=""utf-16""?><ActiveReportsLayout Version=""3.2"" PrintWidth=""9360"" DocumentName=""ActiveReports Document"" ScriptLang=""VB.NET"" MasterReport=""0""><StyleSheet><Style Name=""Normal"" Value=""font-style: normal; text-decoration: none; font-weight: normal; font-size: 10pt; color: Black; text-align: left; vertical-align: top; font-family: &quot;Tahoma&quot;; ddo-char-set: 186"" /><Style Name=""Heading1"" Value=""font-family: Tahoma ; font-size: 16pt; font-style: normal; font-weight: bold"" /><Style Name=""Heading2"" Value=""font-family: Times New Roman; font-size: 14pt; font-style: italic; font-weight: bold"" /><Style Name=""Heading3"" Value=""font-family: Tahoma ; font-size: 13pt; font-style: normal; font-weight: bold"" /></StyleSheet><Sections><Section Type=""Detail"" Name=""Detail"" Height=""525.0001"" BackColor=""16777215""><Control Type=""AR.Field"" Name=""TextBox1"" DataField=""=PaymentType+ &quot; &quot; + PaymentReferenceNumber"" Left=""0"" Top=""119.52"" Width=""3165.12"" Height=""288"" Text=""=PaymentType+ &quot; &quot; + PaymentReferenceNumber"" Style=""font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"" /><Control Type=""AR.Field"" Name=""TextBox2"" DataField=""PaymentAmount"" Left=""7472.16"" Top=""119.52"" Width=""1728"" Height=""288"" Text=""PaymentAmount"" Style=""font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"" /></Section></Sections><PageSettings /><Parameters /></ActiveReportsLayout>"

            ' The integer 1 is joined into the SQL as the ReportType, so this and the other three
            ' definitions share type 1. The Name 'Standard Letter' is the key that the
            ' subdefinition inserts and Down use to find this row.
            Sql("INSERT INTO ReportDefinitions (Name, Description, ReportType, LayoutData) VALUES ('Standard Letter', 'Default Standard Letter receipt report', " & 1 & ", '" & rptLayoutData & "')")
            ' Finds its parent by the name 'Standard Letter', so it must run after the insert
            ' above. It stores the letter items layout under 'ReceiptItems', the ReportName used
            ' by SubReport1.
            Sql("INSERT INTO ReportSubDefinitions (ReportDefinitionID, Name, LayoutData) SELECT ReportDefinitionID, 'ReceiptItems', '" & subRptLayoutDataItems & "' FROM ReportDefinitions WHERE Name = 'Standard Letter'")
            ' Stores the letter Payments layout under 'Payments', matching SubReport2's ReportName
            ' in the letter layout.
            Sql("INSERT INTO ReportSubDefinitions (ReportDefinitionID, Name, LayoutData) SELECT ReportDefinitionID, 'Payments', '" & subRptLayoutDataPayments & "' FROM ReportDefinitions WHERE Name = 'Standard Letter'")

            ' The POA continuous layout centers the office and receipt header. In place of fees,
            ' received and change it shows Amount Applied bound to TotalFees, Amount Received, and
            ' a CustomerBalance line. Its PrintWidth is 4322.88 rather than exactly 4320.
            rptLayoutData = "<?xml version=""1.0"" encoding=""utf-16""?><ActiveReportsLayout Version=""3.2"" PrintWidth=""4322.88"" DocumentName=""ActiveReports Document"" ScriptLang=""VB.NET"" MasterReport=""0""><StyleSheet><Style Name=""Normal"" Value=""font-family: Tahoma ; font-style: normal; text-decoration: none; font-weight: normal; font-size: 10pt; color: Black; text-align: left; vertical-align: top; ddo-char-set: 1"" /><Style Name=""Heading1"" Value=""font-family: Tahoma ; font-size: 16pt; font-style: normal; font-weight: bold"" /><Style Name=""Heading2"" Value=""font-family: Times New Roman; font-size: 14pt; font-style: italic; font-weight: bold"" /><Style Name=""Heading3"" Value=""font-family: Tahoma ; font-size: 13pt; font-style: normal; font-weight: bold"" /></StyleSheet><Sections><Section Type=""ReportHeader"" Name=""PageHeader"" Height=""1935.24"" BackColor=""16777215""><Control Type=""AR.Field"" Name=""TextBox1"" DataField=""=&quot;Receipt #&quot;+ReceiptNumber"" Left=""180"" Top=""90"" Width=""3873.6"" Height=""287.28"" Text=""=&quot;Receipt #&quot;+ReceiptNumber"" Style=""font-family: Tahoma; font-size: 12pt; font-weight: bold; text-align: center; ddo-char-set: 1"" /><Control Type=""AR.Field"" Name=""TextBox3"" DataField=""ReceiptDate"" Left=""180"" Top=""377.28"" Width=""3873.6"" Height=""288"" Text=""ReceiptDate"" Style=""font-family: Tahoma; font-size: 9.75pt; text-align: center; ddo-char-set: 0"" /><Control Type=""AR.Field"" Name=""TextBox4"" DataField=""ReprintDate"" Left=""180"" Top=""665.28"" Width=""3873.6"" Height=""288"" Text=""ReprintDate"" Style=""font-family: Tahoma; font-size: 9.75pt; font-weight: bold; text-align: center; ddo-char-set: 1"" /><Control Type=""AR.Field"" Name=""TextBox5"" DataField=""=CountyName+ &quot; &quot;+OfficeName"" Left=""180"" Top=""1033.92"" Width=""3873.6"" Height=""288"" Text=""=CountyName+ &quot; &quot;+OfficeName"" RightToLeft=""1"" Style=""font-family: Tahoma; font-size: 9.75pt; text-align: center; ddo-char-set: 0"" /><Control Type=""AR.Field"" Name=""TextBox6"" DataField=""=OfficeAddress+ &quot; &quot; + OfficeAddressLine2"" Left=""180"" Top=""1321.92"" Width=""3873.6"" Height=""288"" Text=""=OfficeAddress+ &quot; &quot; + OfficeAddressLine2"" Style=""font-family: Tahoma; font-size: 9.75pt; text-align: center; ddo-char-set: 0"" /><Control Type=""AR.Field"" Name=""TextBox7"" DataField=""=OfficeCity + &quot;, &quot; + OfficeState + &quot;  &quot; + OfficeZip"" Left=""180"" Top=""1609.92"" Width=""3873.6"" Height=""288"" Text=""=OfficeCity + &quot;, &quot; + OfficeState + &quot;  &quot; + OfficeZip"" Style=""font-family: Tahoma; font-size: 9.75pt; text-align: center; ddo-char-set: 0"" /></Section><Section Type=""Detail"" Name=""Detail"" Height=""2916.48"" BackColor=""16777215""><Control Type=""AR.Field"" Name=""TextBox8"" DataField=""=&quot;Cust: &quot; +CustomerName"" Left=""180"" Top=""0"" Width=""3873.6"" Height=""288"" Text=""=&quot;Cust: &quot; +CustomerName"" Style=""font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"" /><Control Type=""AR.Field"" Name=""TextBox11"" DataField=""=&quot;User: &quot;+Username"" Left=""180"" Top=""419.0401"" Width=""3873.6"" Height=""288"" Text=""=&quot;User: &quot;+Username"" Style=""font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"" /><Control Type=""AR.Field"" Name=""TextBox14"" DataField=""=&quot;Drawer: &quot; +CashDrawer"" Left=""180"" Top=""781.92"" Width=""3873.6"" Height=""288"" Text=""=&quot;Drawer: &quot; +CashDrawer"" Style=""font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"" /><Control Type=""AR.Subreport"" Name=""SubReport2"" DataField=""Payments"" Left=""180"" Top=""2255.04"" Width=""3978.72"" Height=""288"" ReportName=""Payments"" /><Control Type=""AR.Subreport"" Name=""SubReport1"" DataField=""ReceiptItems"" Left=""180"" Top=""1605.6"" Width=""3978.72"" Height=""288"" ReportName=""ReceiptItems"" /><Control Type=""AR.Field"" Name=""TextBox23"" DataField=""CustomerBalance"" Left=""2268"" Top=""2577.6"" Width=""1890.72"" Height=""288"" Text=""CustomerBalance"" Style=""color: Black; font-family: Tahoma; font-size: 9.75pt; font-weight: bold; text-align: right"" /><Control Type=""AR.Field"" Name=""TextBox24"" DataField=""=&quot;Balance: &quot;"" Left=""180"" Top=""2577.6"" Width=""1440"" Height=""288"" Text=""=&quot;Balance: &quot;"" Style=""color: Black; font-family: Tahoma; font-size: 9.75pt; font-weight: bold; ddo-char-set: 1"" /><Control Type=""AR.Field"" Name=""TextBox16"" DataField=""TotalAmountReceived"" Left=""2268"" Top=""1967.04"" Width=""1890.72"" Height=""288"" Text=""TotalAmountReceived"" Style=""font-family: Tahoma; font-size: 9.75pt; font-weight: bold; text-align: right"" /><Control Type=""AR.Field"" Name=""TextBox17"" DataField=""=&quot;Amount Received:&quot;"" Left=""180"" Top=""1967.04"" Width=""2160"" Height=""288"" Text=""=&quot;Amount Received:&quot;"" Style=""font-family: Tahoma; font-size: 9.75pt; font-weight: bold; ddo-char-set: 1"" /><Control Type=""AR.Field"" Name=""TextBox18"" DataField=""=&quot;Amount Applied:&quot;"" Left=""180"" Top=""1128.96"" Width=""2160"" Height=""288"" Text=""=&quot;Amount Applied:&quot;"" Style=""font-family: Tahoma; font-size: 9.75pt; font-weight: bold; ddo-char-set: 1"" /><Control Type=""AR.Field"" Name=""TextBox19"" DataField=""TotalFees"" Left=""2268"" Top=""1128.96"" Width=""1890.72"" Height=""288"" Text=""TotalFees"" Style=""font-family: Tahoma; font-size: 9.75pt; font-weight: bold; text-align: right"" /></Section><Section Type=""ReportFooter"" Name=""PageFooter"" Height=""0"" BackColor=""16777215"" /></Sections><ReportComponentTray /><PageSettings LeftMargin=""0"" RightMargin=""0"" TopMargin=""0"" BottomMargin=""0"" /><Parameters /></ActiveReportsLayout>"

            ' The POA items layout binds DocumentNumberAlternate, the page count and
            ' PaidFromPOAAmount. The standard layouts bind DocumentNumberPrefixed, InstrumentType
            ' and Amount, so the POA reports read different fields from each receipt item.
            subRptLayoutDataItems = "<?xml version=""1.0"" encoding=""utf-16""?><ActiveReportsLayout Version=""3.2"" PrintWidth=""4320"" DocumentName=""ActiveReports Document"" ScriptLang=""VB.NET"" MasterReport=""0""><StyleSheet><Style Name=""Normal"" Value=""font-family: Tahoma ; font-style: normal; text-decoration: none; font-weight: normal; font-size: 10pt; color: Black; text-align: left; vertical-align: top; ddo-char-set: 1"" /><Style Name=""Heading1"" Value=""font-family: Tahoma ; font-size: 16pt; font-style: normal; font-weight: bold"" /><Style Name=""Heading2"" Value=""font-family: Times New Roman; font-size: 14pt; font-style: italic; font-weight: bold"" /><Style Name=""Heading3"" Value=""font-family: Tahoma ; font-size: 13pt; font-style: normal; font-weight: bold"" /></StyleSheet><Sections><Section Type=""Detail"" Name=""Detail"" Height=""302.9999"" BackColor=""16777215""><Control Type=""AR.Field"" Name=""TextBox1"" DataField=""PaidFromPOAAmount"" Left=""2088"" Top=""0"" Width=""1890.72"" Height=""288"" Text=""PaidFromPOAAmount"" Style=""font-family: Tahoma; font-size: 9.75pt; text-align: right"" /><Control Type=""AR.Field"" Name=""TextBox2"" DataField=""DocumentNumberAlternate"" Left=""180"" Top=""0"" Width=""2714.4"" Height=""288"" Text=""DocumentNumberAlternate"" Style=""font-family: Tahoma; font-size: 9.75pt"" /><Control Type=""AR.Field"" Name=""TextBox4"" DataField=""=Pages +&quot; page(s)&quot;"" Left=""1440"" Top=""0"" Width=""1440"" Height=""288"" Text=""=Pages +&quot; page(s)&quot;"" Style=""font-family: Tahoma; font-size: 9.75pt; text-align: right"" /></Section></Sections><PageSettings /><Parameters /></ActiveReportsLayout>"
            ' The POA Payments layout reads PaymentReference, joined to PaymentType with two
            ' spaces, and PaymentAmount. Its margins are zero, as in the parent continuous layout.
            subRptLayoutDataPayments = "<?xml version=""1.0"" encoding=""utf-16""?><ActiveReportsLayout Version=""3.2"" PrintWidth=""4320"" DocumentName=""ActiveReports Document"" ScriptLang=""VB.NET"" MasterReport=""0""><StyleSheet><Style Name=""Normal"" Value=""font-style: normal; text-decoration: none; font-weight: normal; font-size: 10pt; color: Black; text-align: left; vertical-align: top; font-family: &quot;Tahoma&quot;; ddo-char-set: 186"" /><Style Name=""Heading1"" Value=""font-family: Tahoma ; font-size: 16pt; font-style: normal; font-weight: bold"" /><Style Name=""Heading2"" Value=""font-family: Times New Roman; font-size: 14pt; font-style: italic; font-weight: bold"" /><Style Name=""Heading3"" Value=""font-family: Tahoma ; font-size: 13pt; font-style: normal; font-weight: bold"" /></StyleSheet><Sections><Section Type=""Detail"" Name=""Detail"" Height=""288.12"" BackColor=""16777215""><Control Type=""AR.Field"" Name=""TextBox4"" DataField=""=PaymentType+ &quot;  &quot; +PaymentReference"" Left=""165.6"" Top=""0"" Width=""3448.8"" Height=""288"" Text=""=PaymentType+ &quot;  &quot; +PaymentReference"" Style=""color: Black; font-size: 9.75pt; ddo-char-set: 1"" /><Control Type=""AR.Field"" Name=""TextBox1"" DataField=""PaymentAmount"" Left=""2102.4"" Top=""0"" Width=""1890.72"" Height=""288"" Text=""PaymentAmount"" Style=""font-size: 9.75pt; text-align: right; ddo-char-set: 1"" /></Section></Sections><PageSettings LeftMargin=""0"" RightMargin=""0"" TopMargin=""0"" BottomMargin=""0"" /><Parameters /></ActiveReportsLayout>"

            ' Inserts the POA continuous definition with ReportType 1. The two subdefinitions
            ' below find it through the name 'Standard POA Continuous'.
            Sql("INSERT INTO ReportDefinitions (Name, Description, ReportType, LayoutData) VALUES ('Standard POA Continuous', 'Default Standard Continuous POA receipt report', " & 1 & ", '" & rptLayoutData & "')")
            ' Must follow the definition insert above. It stores the POA items layout under
            ' 'ReceiptItems', the ReportName used by SubReport1 in the POA continuous layout.
            Sql("INSERT INTO ReportSubDefinitions (ReportDefinitionID, Name, LayoutData) SELECT ReportDefinitionID, 'ReceiptItems', '" & subRptLayoutDataItems & "' FROM ReportDefinitions WHERE Name = 'Standard POA Continuous'")
            ' Stores the POA Payments layout under 'Payments', matching SubReport2. This completes
            ' the third group of three inserts.
            Sql("INSERT INTO ReportSubDefinitions (ReportDefinitionID, Name, LayoutData) SELECT ReportDefinitionID, 'Payments', '" & subRptLayoutDataPayments & "' FROM ReportDefinitions WHERE Name = 'Standard POA Continuous'")

            ' The POA letter layout keeps the letter header with its horizontal line, now ending
            ' at 9360.001, and lays out Amount Applied, Amount Received and Balance with
            ' right-aligned values near the right edge.
            rptLayoutData = "<?xml version=""1.0"" encoding=""utf-16""?><ActiveReportsLayout Version=""3.2"" PrintWidth=""9360.001"" DocumentName=""ActiveReports Document"" ScriptLang=""VB.NET"" MasterReport=""0""><StyleSheet><Style Name=""Normal"" Value=""font-family: Tahoma ; font-style: normal; text-decoration: none; font-weight: normal; font-size: 10pt; color: Black; text-align: left; vertical-align: top; ddo-char-set: 1"" /><Style Name=""Heading1"" Value=""font-family: Tahoma ; font-size: 16pt; font-style: normal; font-weight: bold"" /><Style Name=""Heading2"" Value=""font-family: Times New Roman; font-size: 14pt; font-style: italic; font-weight: bold"" /><Style Name=""Heading3"" Value=""font-family: Tahoma ; font-size: 13pt; font-style: normal; font-weight: bold"" /></StyleSheet><Sections><Section Type=""ReportHeader"" Name=""PageHeader"" Height=""1035.24"" BackColor=""16777215""><Control Type=""AR.Field"" Name=""TextBox1"" DataField=""=&quot;Receipt #&quot;+ReceiptNumber"" Left=""75"" Top=""90"" Width=""3990.12"" Height=""287.28"" Text=""=&quot;Receipt #&quot;+ReceiptNumber"" Style=""font-family: Tahoma; font-size: 12pt; font-weight: bold; ddo-char-set: 1"" /><Control Type=""AR.Field"" Name=""TextBox3"" DataField=""ReceiptDate"" Left=""74.88"" Top=""377.28"" Width=""3359.52"" Height=""288"" Text=""ReceiptDate"" Style=""font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"" /><Control Type=""AR.Field"" Name=""TextBox4"" DataField=""ReprintDate"" Left=""74.88"" Top=""665.28"" Width=""3359.52"" Height=""288"" Text=""ReprintDate"" Style=""font-family: Tahoma; font-size: 9.75pt; font-weight: bold; ddo-char-set: 1"" /><Control Type=""AR.Field"" Name=""TextBox5"" DataField=""=CountyName+ &quot; &quot;+OfficeName"" Left=""5849.28"" Top=""89.28001"" Width=""3466.08"" Height=""288"" Text=""=CountyName+ &quot; &quot;+OfficeName"" Style=""font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"" /><Control Type=""AR.Field"" Name=""TextBox6"" DataField=""=OfficeAddress+ &quot; &quot; + OfficeAddressLine2"" Left=""4919.04"" Top=""377.28"" Width=""4396.32"" Height=""288"" Text=""=OfficeAddress+ &quot; &quot; + OfficeAddressLine2"" Style=""font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"" /><Control Type=""AR.Field"" Name=""TextBox7"" DataField=""=OfficeCity + &quot;, &quot; + OfficeState + &quot;  &quot; + OfficeZip"" Left=""5849.28"" Top=""665.28"" Width=""3466.08"" Height=""288"" Text=""=OfficeCity + &quot;, &quot; + OfficeState + &quot;  &quot; + OfficeZip"" Style=""font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"" /><Control Type=""AR.Line"" Name=""Line1"" X1=""0"" Y1=""953.2801"" X2=""9360.001"" Y2=""953.2801"" /></Section><Section Type=""Detail"" Name=""Detail"" Height=""4626.479"" BackColor=""16777215""><Control Type=""AR.Field"" Name=""TextBox8"" DataField=""CustomerName"" Left=""1424.16"" Top=""165.6"" Width=""5326.56"" Height=""288"" Text=""CustomerName"" Style=""font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"" /><Control Type=""AR.Field"" Name=""TextBox9"" DataField=""=CustomerAddress+ &quot; &quot; + CustomerAddressLine2"" Left=""1424.16"" Top=""453.6"" Width=""5326.56"" Height=""288"" Text=""=CustomerAddress+ &quot; &quot; + CustomerAddressLine2"" Style=""font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"" /><Control Type=""AR.Field"" Name=""TextBox10"" DataField=""=CustomerCity+ &quot;, &quot; + CustomerState + &quot;  &quot; + CustomerZip"" Left=""1424.16"" Top=""741.6"" Width=""5326.56"" Height=""288"" Text=""=CustomerCity+ &quot;, &quot; + CustomerState + &quot;  &quot; + CustomerZip"" Style=""font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"" /><Control Type=""AR.Field"" Name=""TextBox11"" DataField=""Username"" Left=""1424.16"" Top=""1334.88"" Width=""5326.56"" Height=""288"" Text=""Username"" Style=""font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"" /><Control Type=""AR.Field"" Name=""TextBox12"" DataField=""=&quot;Customer:&quot;"" Left=""74.88"" Top=""165.6"" Width=""1440"" Height=""288"" Text=""=&quot;Customer:&quot;"" Style=""font-family: Tahoma; font-size: 9.75pt; font-weight: bold; ddo-char-set: 1"" /><Control Type=""AR.Field"" Name=""TextBox13"" DataField=""=&quot;User:&quot;"" Left=""74.88"" Top=""1334.88"" Width=""1440"" Height=""288"" Text=""=&quot;User:&quot;"" Style=""font-family: Tahoma; font-size: 9.75pt; font-weight: bold; ddo-char-set: 1"" /><Control Type=""AR.Field"" Name=""TextBox14"" DataField=""CashDrawer"" Left=""1424.16"" Top=""1622.88"" Width=""5326.56"" Height=""288"" Text=""CashDrawer"" Style=""font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"" /><Control Type=""AR.Field"" Name=""TextBox15"" DataField=""=&quot;Drawer:&quot;"" Left=""74.88"" Top=""1622.88"" Width=""1440"" Height=""288"" Text=""=&quot;Drawer:&quot;"" Style=""font-family: Tahoma; font-size: 9.75pt; font-weight: bold; ddo-char-set: 1"" /><Control Type=""AR.Subreport"" Name=""SubReport2"" DataField=""Payments"" Left=""74.88"" Top=""3752.64"" Width=""9285.121"" Height=""224.6402"" ReportName=""Payments"" /><Control Type=""AR.Subreport"" Name=""SubReport1"" DataField=""ReceiptItems"" Left=""74.88"" Top=""2521.44"" Width=""9285.121"" Height=""210.2399"" ReportName=""ReceiptItems"" /><Control Type=""AR.Field"" Name=""TextBox23"" DataField=""CustomerBalance"" Left=""7416"" Top=""4150.08"" Width=""1890.72"" Height=""288"" Text=""CustomerBalance"" Style=""color: Black; font-family: Tahoma; font-size: 9.75pt; font-weight: bold; text-align: right"" /><Control Type=""AR.Field"" Name=""TextBox24"" DataField=""=&quot;Balance: &quot;"" Left=""74.88"" Top=""4150.08"" Width=""1440"" Height=""288"" Text=""=&quot;Balance: &quot;"" Style=""color: Black; font-family: Tahoma; font-size: 9.75pt; font-weight: bold; ddo-char-set: 1"" /><Control Type=""AR.Field"" Name=""TextBox16"" DataField=""TotalAmountReceived"" Left=""7416"" Top=""3293.28"" Width=""1890.72"" Height=""288"" Text=""TotalAmountReceived"" Style=""font-family: Tahoma; font-size: 9.75pt; font-weight: bold; text-align: right"" /><Control Type=""AR.Field"" Name=""TextBox17"" DataField=""=&quot;Amount Received:&quot;"" Left=""74.88007"" Top=""3293.28"" Width=""4095.36"" Height=""288"" Text=""=&quot;Amount Received:&quot;"" Style=""font-family: Tahoma; font-size: 9.75pt; font-weight: bold; ddo-char-set: 1"" /><Control Type=""AR.Field"" Name=""TextBox18"" DataField=""=&quot;Amount Applied:&quot;"" Left=""74.88"" Top=""2034.72"" Width=""4095.36"" Height=""288"" Text=""=&quot;Amount Applied:&quot;"" Style=""font-family: Tahoma; font-size: 9.75pt; font-weight: bold; ddo-char-set: 1"" /><Control Type=""AR.Field"" Name=""TextBox19"" DataField=""TotalFees"" Left=""7416"" Top=""2034.72"" Width=""1890.72"" Height=""288"" Text=""TotalFees"" Style=""font-family: Tahoma; font-size: 9.75pt; font-weight: bold; text-align: right"" /></Section><Section Type=""ReportFooter"" Name=""PageFooter"" Height=""0"" BackColor=""16777215"" /></Sections><ReportComponentTray /><PageSettings /><Parameters /></ActiveReportsLayout>"

            ' Binds the same three POA item fields as the continuous version, spread across the
            ' letter width: PaidFromPOAAmount starts at Left 7329.6 instead of 2088.
            subRptLayoutDataItems = "<?xml version=""1.0"" encoding=""utf-16""?><ActiveReportsLayout Version=""3.2"" PrintWidth=""9360"" DocumentName=""ActiveReports Document"" ScriptLang=""VB.NET"" MasterReport=""0""><StyleSheet><Style Name=""Normal"" Value=""font-family: Tahoma ; font-style: normal; text-decoration: none; font-weight: normal; font-size: 10pt; color: Black; text-align: left; vertical-align: top; ddo-char-set: 1"" /><Style Name=""Heading1"" Value=""font-family: Tahoma ; font-size: 16pt; font-style: normal; font-weight: bold"" /><Style Name=""Heading2"" Value=""font-family: Times New Roman; font-size: 14pt; font-style: italic; font-weight: bold"" /><Style Name=""Heading3"" Value=""font-family: Tahoma ; font-size: 13pt; font-style: normal; font-weight: bold"" /></StyleSheet><Sections><Section Type=""Detail"" Name=""Detail"" Height=""302.9999"" BackColor=""16777215""><Control Type=""AR.Field"" Name=""TextBox1"" DataField=""PaidFromPOAAmount"" Left=""7329.6"" Top=""0"" Width=""1890.72"" Height=""288"" Text=""PaidFromPOAAmount"" Style=""font-family: Tahoma; font-size: 9.75pt; text-align: right"" /><Control Type=""AR.Field"" Name=""TextBox2"" DataField=""DocumentNumberAlternate"" Left=""74.87998"" Top=""0"" Width=""3854.88"" Height=""288"" Text=""DocumentNumberAlternate"" Style=""font-family: Tahoma; font-size: 9.75pt"" /><Control Type=""AR.Field"" Name=""TextBox4"" DataField=""=Pages +&quot; page(s)&quot;"" Left=""4409.28"" Top=""0"" Width=""1440"" Height=""288"" Text=""=Pages +&quot; page(s)&quot;"" Style=""font-family: Tahoma; font-size: 9.75pt; text-align: right"" /></Section></Sections><PageSettings /><Parameters /></ActiveReportsLayout>"
            ' Binds the same two fields as the POA continuous Payments layout, placed across the
            ' letter width with PaymentAmount right-aligned near the right edge.
            subRptLayoutDataPayments = "<?xml version=""1.0"" encoding=""utf-16""?><ActiveReportsLayout Version=""3.2"" PrintWidth=""9360"" DocumentName=""ActiveReports Document"" ScriptLang=""VB.NET"" MasterReport=""0""><StyleSheet><Style Name=""Normal"" Value=""font-style: normal; text-decoration: none; font-weight: normal; font-size: 10pt; color: Black; text-align: left; vertical-align: top; font-family: &quot;Tahoma&quot;; ddo-char-set: 186"" /><Style Name=""Heading1"" Value=""font-family: Tahoma ; font-size: 16pt; font-style: normal; font-weight: bold"" /><Style Name=""Heading2"" Value=""font-family: Times New Roman; font-size: 14pt; font-style: italic; font-weight: bold"" /><Style Name=""Heading3"" Value=""font-family: Tahoma ; font-size: 13pt; font-style: normal; font-weight: bold"" /></StyleSheet><Sections><Section Type=""Detail"" Name=""Detail"" Height=""393.12"" BackColor=""16777215""><Control Type=""AR.Field"" Name=""TextBox4"" DataField=""=PaymentType+ &quot;  &quot; +PaymentReference"" Left=""74.88"" Top=""90.72"" Width=""3509.28"" Height=""288"" Text=""=PaymentType+ &quot;  &quot; +PaymentReference"" Style=""color: Black; font-size: 9.75pt; ddo-char-set: 1"" /><Control Type=""AR.Field"" Name=""TextBox1"" DataField=""PaymentAmount"" Left=""7348.319"" Top=""105.12"" Width=""1890.72"" Height=""288"" Text=""PaymentAmount"" Style=""font-size: 9.75pt; text-align: right; ddo-char-set: 1"" /></Section></Sections><PageSettings /><Parameters /></ActiveReportsLayout>"

            ' This is the last of the four definitions, again with ReportType 1. Down deletes it
            ' last, after removing its subdefinitions.
            Sql("INSERT INTO ReportDefinitions (Name, Description, ReportType, LayoutData) VALUES ('Standard POA Letter', 'Default Standard Letter POA receipt report', " & 1 & ", '" & rptLayoutData & "')")
            ' Finds its parent by the name 'Standard POA Letter' and stores the POA letter items
            ' layout under 'ReceiptItems'.
            Sql("INSERT INTO ReportSubDefinitions (ReportDefinitionID, Name, LayoutData) SELECT ReportDefinitionID, 'ReceiptItems', '" & subRptLayoutDataItems & "' FROM ReportDefinitions WHERE Name = 'Standard POA Letter'")
            ' Stores the POA letter Payments layout under 'Payments'. Up ends here, and no
            ' statement after it depends on the layout variables.
            Sql("INSERT INTO ReportSubDefinitions (ReportDefinitionID, Name, LayoutData) SELECT ReportDefinitionID, 'Payments', '" & subRptLayoutDataPayments & "' FROM ReportDefinitions WHERE Name = 'Standard POA Letter'")
        End Sub

        ''' <summary>
        ''' Reverses Up. Race data is copied back to MarriageParties before MarriagePartyRaces is
        ''' dropped. Widget links and report subdefinitions are removed before the rows they point
        ''' at.
        ''' </summary>
        Public Overrides Sub Down()
            ' Drops the index created on PackageNumber in Up, by its default name.
            DropIndex("dbo.ePackage", "IX_PackageNumber")
            ' The index on PackageNumber was dropped just above. Dropping this column discards
            ' every PriorPackageNumber value stored since Up ran.
            DropColumn("dbo.ePackage", "PriorPackageNumber")

            ' Deletes every Keys row with this id, including any added outside this migration. Up
            ' granted the key to no role, so no RoleKeys cleanup comes first.
            Sql("DELETE FROM KEYS WHERE KEYID = 'hi_add_records'")

            ' Removes VINValidationResponse and the values held in it, including the default 10
            ' that Up wrote into existing titles.
            DropColumn("dbo.Titles", "VINValidationResponse")

            ' Grants are removed before the key itself, so no RoleKeys row is left naming a
            ' deleted key.
            Sql("DELETE FROM [dbo].[RoleKeys] WHERE KeyID = 'bv_view_inactivate_records'")
            ' Removes the key after its RoleKeys grants are gone. That order matters if RoleKeys
            ' references Keys through a constraint.
            Sql("DELETE FROM KEYS WHERE KEYID = 'bv_view_inactivate_records'")
            ' Up granted 'bv_add_records' to no role, so the key row is deleted directly. Any
            ' RoleKeys rows added for it after Up are left untouched.
            Sql("DELETE FROM KEYS WHERE KEYID = 'bv_add_records'")

            ' Foreign keys and indexes go first, then the data is copied back, and only then is
            ' the table dropped.
            DropForeignKey("dbo.MarriagePartyRaces", "FK_MarriagePartyRaces_MarriageRaces")
            ' Uses the name given explicitly in Up's AddForeignKey. Renaming the key in either
            ' method breaks this drop.
            DropForeignKey("dbo.MarriagePartyRaces", "FK_MarriagePartyRaces_MarriageParties")
            ' The column array makes EF build the default name IX_RaceID, which is the name Up's
            ' unnamed CreateIndex produced.
            DropIndex("dbo.MarriagePartyRaces", New String() {"RaceID"})
            ' Resolves to IX_PartyID in the same way. Both indexes are removed before the table is
            ' dropped.
            DropIndex("dbo.MarriagePartyRaces", New String() {"PartyID"})

            ' Copies back one race per party, taken from the row with the lowest ID. For data
            ' migrated by Up, that is the row Up inserted. Example: a party with rows ID 5 (RaceID
            ' 3) and ID 9 (RaceID 7) gets RaceID 3, and RaceID 7 is lost when the table is dropped
            ' below. This must run while MarriagePartyRaces still exists.
            Sql("UPDATE MarriageParties SET RaceID = (SELECT TOP 1 RaceID FROM MarriagePartyRaces WHERE PartyID = MarriageParties.PartyID ORDER BY ID)")

            ' The subquery yields NULL for parties with no MarriagePartyRaces rows, so those
            ' parties are set back to 0, the value Up left in every row.
            Sql("UPDATE [dbo].[MarriageParties] SET [RaceID] = 0 WHERE [RaceID] IS NULL")
            ' This relies on the MS_Description property that Up created or updated. The value is
            ' set to an empty string; the property itself stays.
            Sql("EXEC sp_updateextendedproperty " &
                "@name = N'MS_Description', " &
                "@value = '', " &
                "@level0type = N'Schema',   " &
                "@level0name = 'dbo', " &
                "@level1type = N'Table',    " &
                "@level1name = 'MarriageParties', " &
                "@level2type = N'Column',   " &
                "@level2name = 'RaceID'; ")

            ' Dropping the table discards every race row beyond the one per party copied back
            ' above, along with all AdditionalRaceText values.
            DropTable("dbo.MarriagePartyRaces")
            ' Drops the MarriageRaces flag added in Up, together with any values set since.
            DropColumn("dbo.MarriageRaces", "AdditionalRace")
            ' Drops the 50-character OtherHispanic text column, together with its stored values.
            DropColumn("dbo.MarriageParties", "OtherHispanic")
            ' Drops the Cuban flag from every party row.
            DropColumn("dbo.MarriageParties", "Cuban")
            ' Drops the Mexican flag from every party row.
            DropColumn("dbo.MarriageParties", "Mexican")
            ' Drops the OtherSpanish flag from every party row.
            DropColumn("dbo.MarriageParties", "OtherSpanish")
            ' Drops the PuertoRican flag from every party row.
            DropColumn("dbo.MarriageParties", "PuertoRican")
            ' Drops POBForeignState. This is the last of the six MarriageParties columns Up added,
            ' removed in the reverse of the order Up added them.
            DropColumn("dbo.MarriageParties", "POBForeignState")
            ' Drops MarriageNotes, so every note entered on a license since Up ran is lost.
            DropColumn("dbo.MarriageLicenses", "MarriageNotes")

            ' Catalog links are found through the widget name, which is the same enum description
            ' used in Up, so the subquery must find at most one widget. The links go first; the
            ' widget is then removed by InternalKey.
            Sql("DELETE FROM dbo.WidgetCatalogWidgets WHERE [WidgetID] = (SELECT [ID] FROM dbo.Widgets WHERE [Name] = '" & EnumHelpers.GetEnumDescription(WidgetControls.ServerClock) & "')")
            ' Runs after the catalog links are removed, so no WidgetCatalogWidgets row is left
            ' naming this widget.
            Sql("DELETE FROM [dbo].[Widgets] WHERE [InternalKey] = " & CInt(WidgetControls.ServerClock))

            ' Drops SortOrder along with any order values set on races after Up gave them all 0.
            DropColumn("dbo.MarriageRaces", "SortOrder")

            ' The '=' comparison expects at most one ReportDefinitions row per name; if there are
            ' two, SQL Server rejects the subquery. Subdefinitions are deleted before the
            ' definition they belong to.
            Sql("DELETE FROM ReportSubDefinitions WHERE ReportDefinitionID = (SELECT ReportDefinitionID FROM ReportDefinitions WHERE Name = 'Standard Continuous')")
            ' Runs after the subdefinition delete above, so no ReportSubDefinitions row is left
            ' pointing at a removed definition. It deletes every definition with this name.
            Sql("DELETE FROM ReportDefinitions WHERE Name = 'Standard Continuous'")

            ' Same pattern for 'Standard Letter': the '=' subquery expects a single definition
            ' with this name.
            Sql("DELETE FROM ReportSubDefinitions WHERE ReportDefinitionID = (SELECT ReportDefinitionID FROM ReportDefinitions WHERE Name = 'Standard Letter')")
            ' Removes the letter definition once its two subdefinitions are gone.
            Sql("DELETE FROM ReportDefinitions WHERE Name = 'Standard Letter'")

            ' Same pattern for the POA continuous report: the subdefinitions are deleted first,
            ' found through the definition's ID.
            Sql("DELETE FROM ReportSubDefinitions WHERE ReportDefinitionID = (SELECT ReportDefinitionID FROM ReportDefinitions WHERE Name = 'Standard POA Continuous')")
            ' Removes the POA continuous definition once its subdefinitions are gone.
            Sql("DELETE FROM ReportDefinitions WHERE Name = 'Standard POA Continuous'")

            ' Same pattern for the POA letter report, the last of the four definitions Up
            ' inserted.
            Sql("DELETE FROM ReportSubDefinitions WHERE ReportDefinitionID = (SELECT ReportDefinitionID FROM ReportDefinitions WHERE Name = 'Standard POA Letter')")
            ' Deletes the final definition. After this statement, no row that Up added to
            ' ReportDefinitions or ReportSubDefinitions remains.
            Sql("DELETE FROM ReportDefinitions WHERE Name = 'Standard POA Letter'")
        End Sub
    End Class
End Namespace
