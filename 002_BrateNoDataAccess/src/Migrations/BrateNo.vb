' Defines Entity Framework 6 code-based migrations that change the schema and seed data of tables
' such as Titles, MelriBexFields, eRequestDocuments and eRequests. Each class inherits
' DbMigration, so the migrator calls Up to apply it and Down to revert it. Each also implements
' IMigrationMetadata, which lets the migrator read the class's Id and the model snapshot that
' Target loads from the class's resources. Through IDBUpdate, each class also exposes DBUpdate
' records that pair a readable description with the class's release constant. The migrator orders
' migrations by their Id strings, not by their position in this file, and records applied Ids in
' its history table.
Imports System.Data.Common
Imports System.Data.Entity
Imports System.Data.Entity.Infrastructure
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Data.Entity.Validation
Imports System.ServiceModel.Configuration
Imports BrateNo.Common
Imports BrateNo.Common.Core
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO

Namespace Migrations

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("EntityFramework.Migrations", "6.4.4")>
    Public NotInheritable Class AddUserDefinedModelName
        Inherits DbMigration
        Implements IMigrationMetadata
        Implements IDBUpdate

        ''' <summary>
        ''' Looks up resources embedded under this type's full name; Target reads its "Target" entry
        ''' on every access, and nothing is cached.
        ''' </summary>
        Private ReadOnly Resources As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager(GetType(AddUserDefinedModelName))

        ''' <summary>
        ''' The release string is attached to every DBUpdate this class reports; it has no part in
        ''' migration ordering or in history matching.
        ''' </summary>
        Const RELEASE_VERSION As String = "2023.1.3.2"
        Private ReadOnly Property IMigrationMetadata_Id As String Implements IMigrationMetadata.Id
            Get
                ' The Id must stay unique and keep its leading digits, because EF6 sorts
                ' migrations by this string. If the Id changes after deployment, the history table
                ' will show this migration as unapplied.
                Return "202303142056009_2023_1_3_2_P1"
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Source As String Implements IMigrationMetadata.Source
            Get
                ' Returning Nothing leaves the source model unspecified; the migrator relies on
                ' the Target snapshot instead.
                Return Nothing
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Target As String Implements IMigrationMetadata.Target
            Get
                Return Resources.GetString("Target")
            End Get
        End Property

        ''' <summary>
        ''' A new list is built on each read, so a caller that changes the returned list does not
        ''' affect later reads.
        ''' </summary>
        ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim lst As New List(Of DBUpdate)
                lst.Add(New DBUpdate("Added new column to Titles to store a user entered model name.", RELEASE_VERSION))
                Return lst
            End Get
        End Property

        Public Overrides Sub Up()
            ' The column is non-nullable but has an empty-string default, so it can be added to a
            ' table that already has rows. Existing rows receive "" instead of violating NOT NULL.
            ' With unicode False, SQL Server stores it as varchar(40).
            AddColumn("dbo.Titles", "UserDefinedModelName", Function(c) c.String(nullable:=False, maxLength:=40, unicode:=False, defaultValue:=""))
        End Sub

        Public Overrides Sub Down()
            ' Dropping the column discards every model name users have entered; Up cannot restore
            ' them.
            DropColumn("dbo.Titles", "UserDefinedModelName")
        End Sub
    End Class

    ''' <summary>
    ''' Adds FieldCode to MelriBexFields, then seeds and labels rows that depend on it.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("EntityFramework.Migrations", "6.4.4")>
    Public NotInheritable Class AddMelriBexFieldCode
        Inherits DbMigration
        Implements IMigrationMetadata
        Implements IDBUpdate

        Private ReadOnly Resources As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager(GetType(AddMelriBexFieldCode))

        Const RELEASE_VERSION As String = "2023.2.0.0"
        Private ReadOnly Property IMigrationMetadata_Id As String Implements IMigrationMetadata.Id
            Get
                Return "202303221933396_2023_2_6_0_1"
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Source As String Implements IMigrationMetadata.Source
            Get
                Return Nothing
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Target As String Implements IMigrationMetadata.Target
            Get
                Return Resources.GetString("Target")
            End Get
        End Property

        ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim lst As New List(Of DBUpdate)
                lst.Add(New DBUpdate("Added FieldCode to DocuemntProFields table.", RELEASE_VERSION))
                Return lst
            End Get
        End Property

        Public Overrides Sub Up()
            ' FieldCode must exist before the Sql calls below, because each statement writes to
            ' it; reversing this order would make the inserts fail.
            AddColumn("dbo.MelriBexFields", "FieldCode", Function(c) c.String(nullable:=False, maxLength:=50, unicode:=False))
            ' String.Format substitutes the id into {0}, so 10 becomes VALUES
            ' (10,'MarriageParties', 'Street', 0, 'PARTY 1 STREET'). The id is supplied
            ' explicitly, not generated.
            Sql(String.Format("INSERT INTO [dbo].[MelriBexFields] ([MelriBexFieldId],[Table],[Column],[AlwaysShow],[FieldCode]) VALUES ({0},'MarriageParties', 'Street', 0, 'PARTY 1 STREET')", 10))
            Sql(String.Format("INSERT INTO [dbo].[MelriBexFields] ([MelriBexFieldId],[Table],[Column],[AlwaysShow],[FieldCode]) VALUES ({0},'MarriageParties', 'Street', 0, 'PARTY 2 STREET')", 20))
            ' Rows 1 through 4 are updated, not inserted, so they must already exist. An UPDATE
            ' that matches no row still succeeds and leaves that row's FieldCode unset.
            Sql(String.Format("UPDATE [dbo].[MelriBexFields] SET [FieldCode] = 'PARTY 1 FIRST NAME' WHERE [MelriBexFieldId] = {0}", 1))
            Sql(String.Format("UPDATE [dbo].[MelriBexFields] SET [FieldCode] = 'PARTY 1 LAST NAME' WHERE [MelriBexFieldId] = {0}", 2))
            Sql(String.Format("UPDATE [dbo].[MelriBexFields] SET [FieldCode] = 'PARTY 2 FIRST NAME' WHERE [MelriBexFieldId] = {0}", 3))
            Sql(String.Format("UPDATE [dbo].[MelriBexFields] SET [FieldCode] = 'PARTY 2 LAST NAME' WHERE [MelriBexFieldId] = {0}", 4))
        End Sub

        ''' <summary>
        ''' The column is dropped before the deletes. This order works because the DELETE statements
        ''' filter only on MelriBexFieldId. The codes written to rows 1–4 disappear along with the
        ''' column.
        ''' </summary>
        Public Overrides Sub Down()
            DropColumn("dbo.MelriBexFields", "FieldCode")
            Sql(String.Format("DELETE FROM [dbo].[MelriBexFields] WHERE [MelriBexFieldId] = {0}", 10))
            Sql(String.Format("DELETE FROM [dbo].[MelriBexFields] WHERE [MelriBexFieldId] = {0}", 20))
        End Sub
    End Class

    ''' <summary>
    ''' Seeds one more MelriBexFields row and depends on the FieldCode column added by
    ''' AddMelriBexFieldCode.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("EntityFramework.Migrations", "6.4.4")>
    Public NotInheritable Class SeedMelriBexFields2
        Inherits DbMigration
        Implements IMigrationMetadata
        Implements IDBUpdate

        Private ReadOnly Resources As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager(GetType(SeedMelriBexFields2))

        Const RELEASE_VERSION As String = "2023.2.0.0"
        Private ReadOnly Property IMigrationMetadata_Id As String Implements IMigrationMetadata.Id
            Get
                Return "202303241619530_2023_2_6_0_2"
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Source As String Implements IMigrationMetadata.Source
            Get
                Return Nothing
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Target As String Implements IMigrationMetadata.Target
            Get
                Return Resources.GetString("Target")
            End Get
        End Property

        ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim lst As New List(Of DBUpdate)
                lst.Add(New DBUpdate("Added more seed values to the MelriBexFields table.", RELEASE_VERSION))
                Return lst
            End Get
        End Property

        Public Overrides Sub Up()
            ' The insert names FieldCode, so it succeeds only after AddMelriBexFieldCode has run.
            ' The Id ordering places this migration after that one.
            Sql(String.Format("INSERT INTO [dbo].[MelriBexFields] ([MelriBexFieldId],[Table],[Column],[AlwaysShow],[FieldCode]) VALUES ({0},'MarriageLicenses', 'MarriageDate', 0, 'MARRIAGE DATE - DAY')", 30))
        End Sub

        ''' <summary>
        ''' Down does nothing, so reverting this migration leaves row 30 in the table.
        ''' </summary>
        Public Overrides Sub Down()
        End Sub
    End Class

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("EntityFramework.Migrations", "6.4.4")>
    Public NotInheritable Class AlterERequestFormId
        Inherits DbMigration
        Implements IMigrationMetadata
        Implements IDBUpdate

        Private ReadOnly Resources As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager(GetType(AlterERequestFormId))

        Const RELEASE_VERSION As String = "2023.2.0.0"
        Private ReadOnly Property IMigrationMetadata_Id As String Implements IMigrationMetadata.Id
            Get
                Return "202303271656303_2023_2_6_0_3"
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Source As String Implements IMigrationMetadata.Source
            Get
                Return Nothing
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Target As String Implements IMigrationMetadata.Target
            Get
                Return Resources.GetString("Target")
            End Get
        End Property

        ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim lst As New List(Of DBUpdate)
                lst.Add(New DBUpdate("Updated eRequestDocuments table.", RELEASE_VERSION))
                Return lst
            End Get
        End Property

        Public Overrides Sub Up()
            ' Makes ERequestFormId nullable, which allows eRequestDocuments rows that have no form
            ' id.
            AlterColumn("dbo.eRequestDocuments", "ERequestFormId", Function(c) c.Int(nullable:=True))
        End Sub

        Public Overrides Sub Down()
            AlterColumn("dbo.eRequestDocuments", "ERequestFormId", Function(c) c.Int(nullable:=True))
        End Sub
    End Class

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("EntityFramework.Migrations", "6.4.4")>
    Public NotInheritable Class AddNameOnFileDocumentAndShipping
        Inherits DbMigration
        Implements IMigrationMetadata
        Implements IDBUpdate

        Private ReadOnly Resources As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager(GetType(AddNameOnFileDocumentAndShipping))

        Const RELEASE_VERSION As String = "2023.3.0.0"
        Private ReadOnly Property IMigrationMetadata_Id As String Implements IMigrationMetadata.Id
            Get
                Return "202304201451547_2023_3_1_1"
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Source As String Implements IMigrationMetadata.Source
            Get
                Return Nothing
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Target As String Implements IMigrationMetadata.Target
            Get
                Return Resources.GetString("Target")
            End Get
        End Property

        ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim lst As New List(Of DBUpdate)
                lst.Add(New DBUpdate("Updated eRequestDocuments table.", RELEASE_VERSION))
                Return lst
            End Get
        End Property

        Public Overrides Sub Up()
            ' NameOnFile receives an empty-string default so that existing rows satisfy NOT NULL.
            ' It is stored as varchar(250).
            AddColumn("dbo.eRequestDocuments", "NameOnFile", Function(c) c.String(nullable:=False, maxLength:=250, unicode:=False, defaultValue:=""))
            ' c.Int() with no arguments creates a nullable column. Existing rows get NULL and need
            ' no matching document.
            AddColumn("dbo.eRequestDocuments", "DocumentId", Function(c) c.Int())
            ' ShippingAmount becomes decimal(18,2). Existing whole-number values keep their value,
            ' for example 12 becomes 12.00.
            AlterColumn("dbo.eRequests", "ShippingAmount", Function(c) c.Decimal(nullable:=False, precision:=18, scale:=2))
            ' The index is created before the foreign key. Down undoes the steps in reverse (key,
            ' then index, then columns), because SQL Server will not drop a column that a
            ' constraint or index still references.
            CreateIndex("dbo.eRequestDocuments", "DocumentId")
            ' The key points at Documents.DocID, so every non-null DocumentId must match an
            ' existing document.
            AddForeignKey("dbo.eRequestDocuments", "DocumentId", "dbo.Documents", "DocID")
        End Sub

        Public Overrides Sub Down()
            DropForeignKey("dbo.eRequestDocuments", "DocumentId", "dbo.Documents")
            DropIndex("dbo.eRequestDocuments", New String() {"DocumentId"})
            ' Converting back to int loses the fractional part of stored amounts, for example
            ' 12.75 becomes 12.
            AlterColumn("dbo.eRequests", "ShippingAmount", Function(c) c.Int(nullable:=False))
            DropColumn("dbo.eRequestDocuments", "DocumentId")
            DropColumn("dbo.eRequestDocuments", "NameOnFile")
        End Sub
    End Class

    ''' <summary>
    ''' Rewrites one status name in each of two status tables to match the text produced from the
    ''' enums.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("EntityFramework.Migrations", "6.4.4")>
    Public NotInheritable Class UpdateERequestStatusDescriptions
        Inherits DbMigration
        Implements IMigrationMetadata
        Implements IDBUpdate

        Private ReadOnly Resources As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager(GetType(UpdateERequestStatusDescriptions))

        Const RELEASE_VERSION As String = "2023.3.0.0"
        Private ReadOnly Property IMigrationMetadata_Id As String Implements IMigrationMetadata.Id
            Get
                Return "202304201518246_2023_3_1_2"
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Source As String Implements IMigrationMetadata.Source
            Get
                Return Nothing
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Target As String Implements IMigrationMetadata.Target
            Get
                Return Resources.GetString("Target")
            End Get
        End Property

        ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim lst As New List(Of DBUpdate)
                lst.Add(New DBUpdate("Updated eRequest Order & Order Request Status description.", RELEASE_VERSION))
                Return lst
            End Get
        End Property

        Public Overrides Sub Up()
            ' The interpolation inserts the member's description text inside quotes and uses the
            ' member's integer value as the key. If the enum member had the value 3, the statement
            ' would end WHERE ERequestStatusId = 3. The table row therefore stays in step with the
            ' enum as it is compiled into this build.
            Sql($"UPDATE eRequestStatuses SET NAME = '{EnumHelpers.GetEnumDescription(Common.Enums.ERequestOrderStatuses.PendingActivePayment)}' WHERE ERequestStatusId = {CInt(Common.Enums.ERequestOrderStatuses.PendingActivePayment)}")
            ' The new name comes from ERequestOrderRequestStatuses, and the row id comes from CInt
            ' of the ERequestOrderStatuses member.
            Sql($"UPDATE eRequestDocumentStatuses SET NAME = '{EnumHelpers.GetEnumDescription(ERequestOrderRequestStatuses.PendingActivePayment)}' WHERE eRequestDocumentStatusId = {CInt(Common.Enums.ERequestOrderStatuses.PendingActivePayment)}")
        End Sub

        ''' <summary>
        ''' Down does nothing, so reverting this migration keeps the updated names.
        ''' </summary>
        Public Overrides Sub Down()
        End Sub
    End Class

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("EntityFramework.Migrations", "6.4.4")>
    Public NotInheritable Class RemoveNameOnFileColumn
        Inherits DbMigration
        Implements IMigrationMetadata
        Implements IDBUpdate

        Private ReadOnly Resources As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager(GetType(RemoveNameOnFileColumn))

        Const RELEASE_VERSION As String = "2023.3.0.0"
        Private ReadOnly Property IMigrationMetadata_Id As String Implements IMigrationMetadata.Id
            Get
                Return "202305081712095_2023_3_0_1"
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Source As String Implements IMigrationMetadata.Source
            Get
                Return Nothing
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Target As String Implements IMigrationMetadata.Target
            Get
                Return Resources.GetString("Target")
            End Get
        End Property

        ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim lst As New List(Of DBUpdate)
                lst.Add(New DBUpdate("Removed NameOnFile column from eRequestDocuments table.", RELEASE_VERSION))
                Return lst
            End Get
        End Property

        Public Overrides Sub Up()
            ' Drops the NameOnFile column that AddNameOnFileDocumentAndShipping added, together
            ' with any values stored in it.
            DropColumn("dbo.eRequestDocuments", "NameOnFile")
        End Sub

        Public Overrides Sub Down()
            ' Restores the column's type and length but not its previous contents.
            AddColumn("dbo.eRequestDocuments", "NameOnFile", Function(c) c.String(nullable:=False, maxLength:=250, unicode:=False))
        End Sub
    End Class
End Namespace
