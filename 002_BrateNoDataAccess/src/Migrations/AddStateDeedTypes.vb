' An Entity Framework 6 code-based migration that creates a lookup table of state deed types and a
' table associating each instrument with a deed type. It then seeds the lookup table with 28 rows,
' and through IDBUpdate it reports a one-line description tagged with its release version. Down
' undoes the schema by removing the foreign keys and indexes before dropping both tables, which
' discards the seeded rows with them.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources
Imports BrateNo.Common.POCO

Namespace Migrations
<GeneratedCode("EntityFramework.Migrations", "6.4.4")>
Public NotInheritable Class AddStateDeedTypes
    Inherits DbMigration
    Implements IMigrationMetadata
    Implements IDBUpdate

    ''' <summary>
    ''' Reads resources embedded under this class's type name; Target comes from here rather than
    ''' from code.
    ''' </summary>
    Private ReadOnly Resources As New ResourceManager(GetType(AddStateDeedTypes))

    ''' <summary>
    ''' Release tag attached to the description in UpdateDescriptions, separate from the version
    ''' embedded in the migration Id.
    ''' </summary>
    Const RELEASE_VERSION As String = "2023.1.0.0"

    Private ReadOnly Property IMigrationMetadata_Id() As String Implements IMigrationMetadata.Id
        Get
            ' The timestamp prefix 20230106 sorts before 20230120 in AddERequestsKeyGroup, so
            ' Entity Framework applies this migration first.
            Return "202301062033430_2023_2_0_1"
        End Get
    End Property

    Private ReadOnly Property IMigrationMetadata_Source() As String Implements IMigrationMetadata.Source
        Get
            Return Nothing
        End Get
    End Property

    Private ReadOnly Property IMigrationMetadata_Target() As String Implements IMigrationMetadata.Target
        Get
            ' Returns the serialized model snapshot stored under the "Target" resource key.
            Return Resources.GetString("Target")
        End Get
    End Property

    Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
        Get
            ' A new list is built on every read, so callers can change the returned list without
            ' affecting later reads.
            Return New List(Of DBUpdate) From {
                    New DBUpdate("Added new table for PT55 state deed types.", RELEASE_VERSION)
                   }

        End Get
    End Property

    Public Overrides Sub Up()
        ' Join table whose rows each pair one instrument with one state deed type. Both foreign
        ' keys have cascadeDelete off, so deleting an instrument or deed type does not remove its
        ' association rows, and each foreign key column gets its own index.
        CreateTable(
            "dbo.StateDeedTypeAssociations",
            Function(c) New With
                {
                    .StateDeedTypeAssociationId = c.Int(nullable:=False, identity:=True),
                    .StateDeedTypeId = c.Int(nullable:=False),
                    .InstrumentId = c.Int(nullable:=False)
                }
            ) _
            .PrimaryKey(Function(t) t.StateDeedTypeAssociationId) _
            .ForeignKey("dbo.Instruments", Function(t) t.InstrumentId, cascadeDelete:=False) _
            .ForeignKey("dbo.StateDeedTypes", Function(t) t.StateDeedTypeId, cascadeDelete:=False) _
            .Index(Function(t) t.StateDeedTypeId) _
            .Index(Function(t) t.InstrumentId)

        ' StateDeedTypeId is the identity key, and FieldId is a separate number supplied by the
        ' inserts below. Both text columns are non-Unicode and required, so every abbreviation
        ' must fit in 2 characters and every description in 40; the longest seeded description,
        ' Personal Representative's Deed, is 30 characters.
        CreateTable(
            "dbo.StateDeedTypes",
            Function(c) New With
                {
                    .StateDeedTypeId = c.Int(nullable:=False, identity:=True),
                    .FieldId = c.Int(nullable:=False),
                    .Abbreviation = c.String(nullable:=False, maxLength:=2, unicode:=False),
                    .Description = c.String(nullable:=False, maxLength:=40, unicode:=False)
                }
            ) _
            .PrimaryKey(Function(t) t.StateDeedTypeId)
        ' Each row is a separate Sql call whose two string parts join into one INSERT, with the
        ' closing parenthesis and space of the first part meeting the leading space of the VALUES
        ' part. The StateDeedTypeId identity is not given, so the database assigns it.
        Sql("INSERT INTO [dbo].[StateDeedTypes] ([FieldId], [Abbreviation], [Description]) " & _
            " VALUES (1, 'A', 'Abandonment') ")
        ' In T-SQL a doubled single quote inside a literal stores one apostrophe, so this row
        ' stores Administrator's Deed; the same escaping is used for the other possessive
        ' descriptions.
        Sql("INSERT INTO [dbo].[StateDeedTypes] ([FieldId], [Abbreviation], [Description]) " & _
            " VALUES (2, 'AD', 'Administrator''s Deed') ")
        Sql("INSERT INTO [dbo].[StateDeedTypes] ([FieldId], [Abbreviation], [Description]) " & _
            " VALUES (3, 'CM', 'Condemnation') ")
        Sql("INSERT INTO [dbo].[StateDeedTypes] ([FieldId], [Abbreviation], [Description]) " & _
            " VALUES (4, 'C', 'Contract') ")
        Sql("INSERT INTO [dbo].[StateDeedTypes] ([FieldId], [Abbreviation], [Description]) " & _
            " VALUES (5, 'CD', 'Contract for Deed') ")
        Sql("INSERT INTO [dbo].[StateDeedTypes] ([FieldId], [Abbreviation], [Description]) " & _
            " VALUES (6, 'CP', 'Corporate Deed') ")
        Sql("INSERT INTO [dbo].[StateDeedTypes] ([FieldId], [Abbreviation], [Description]) " & _
            " VALUES (7, 'CR', 'Correction Deed') ")
        Sql("INSERT INTO [dbo].[StateDeedTypes] ([FieldId], [Abbreviation], [Description]) " & _
            " VALUES (8, 'CV', 'Covenant') ")
        Sql("INSERT INTO [dbo].[StateDeedTypes] ([FieldId], [Abbreviation], [Description]) " & _
            " VALUES (9, 'DD', 'Transfer Death Deed') ")
        Sql("INSERT INTO [dbo].[StateDeedTypes] ([FieldId], [Abbreviation], [Description]) " & _
            " VALUES (10, 'E', 'Easement') ")
        Sql("INSERT INTO [dbo].[StateDeedTypes] ([FieldId], [Abbreviation], [Description]) " & _
            " VALUES (11, 'ED', 'Executor''s Deed') ")
        Sql("INSERT INTO [dbo].[StateDeedTypes] ([FieldId], [Abbreviation], [Description]) " & _
            " VALUES (12, 'FD', 'Final Decree') ")
        Sql("INSERT INTO [dbo].[StateDeedTypes] ([FieldId], [Abbreviation], [Description]) " & _
            " VALUES (13, 'F', 'Foreclosure') ")
        Sql("INSERT INTO [dbo].[StateDeedTypes] ([FieldId], [Abbreviation], [Description]) " & _
            " VALUES (14, 'GD', 'Guardian''s Deed') ")
        Sql("INSERT INTO [dbo].[StateDeedTypes] ([FieldId], [Abbreviation], [Description]) " & _
            " VALUES (15, 'HD', 'Highway Use Deed') ")
        Sql("INSERT INTO [dbo].[StateDeedTypes] ([FieldId], [Abbreviation], [Description]) " & _
            " VALUES (16, 'MD', 'Mineral Deed') ")
        Sql("INSERT INTO [dbo].[StateDeedTypes] ([FieldId], [Abbreviation], [Description]) " & _
            " VALUES (17, 'OT', 'Other') ")
        Sql("INSERT INTO [dbo].[StateDeedTypes] ([FieldId], [Abbreviation], [Description]) " & _
            " VALUES (18, 'P', 'Patent') ")
        Sql("INSERT INTO [dbo].[StateDeedTypes] ([FieldId], [Abbreviation], [Description]) " & _
            " VALUES (19, 'PD', 'Personal Representative''s Deed') ")
        Sql("INSERT INTO [dbo].[StateDeedTypes] ([FieldId], [Abbreviation], [Description]) " & _
            " VALUES (20, 'PR', 'Probate') ")
        Sql("INSERT INTO [dbo].[StateDeedTypes] ([FieldId], [Abbreviation], [Description]) " & _
            " VALUES (21, 'QD', 'Quitclaim Deed') ")
        Sql("INSERT INTO [dbo].[StateDeedTypes] ([FieldId], [Abbreviation], [Description]) " & _
            " VALUES (22, 'SD', 'Sheriffs Deed') ")
        Sql("INSERT INTO [dbo].[StateDeedTypes] ([FieldId], [Abbreviation], [Description]) " & _
            " VALUES (23, 'SW', 'Special Warranty Deed') ")
        Sql("INSERT INTO [dbo].[StateDeedTypes] ([FieldId], [Abbreviation], [Description]) " & _
            " VALUES (24, 'TX', 'Tax Deed') ")
        Sql("INSERT INTO [dbo].[StateDeedTypes] ([FieldId], [Abbreviation], [Description]) " & _
            " VALUES (25, 'TJ', 'Termination of Joint Tenancy') ")
        Sql("INSERT INTO [dbo].[StateDeedTypes] ([FieldId], [Abbreviation], [Description]) " & _
            " VALUES (26, 'TR', 'Trust Deed') ")
        Sql("INSERT INTO [dbo].[StateDeedTypes] ([FieldId], [Abbreviation], [Description]) " & _
            " VALUES (27, 'TD', 'Trustee''s Deed') ")
        ' This is the 28th and last seeded row, and FieldId runs from 1 to 28 with no gaps across
        ' the inserts.
        Sql("INSERT INTO [dbo].[StateDeedTypes] ([FieldId], [Abbreviation], [Description]) " & _
            " VALUES (28, 'WD', 'Warranty Deed') ")
    End Sub

    Public Overrides Sub Down()
        ' The foreign keys are dropped before the tables because SQL Server refuses to drop a
        ' table that a foreign key still references. Once they are gone, StateDeedTypes can be
        ' dropped ahead of the association table.
        DropForeignKey("dbo.StateDeedTypeAssociations", "StateDeedTypeId", "dbo.StateDeedTypes")
        DropForeignKey("dbo.StateDeedTypeAssociations", "InstrumentId", "dbo.Instruments")
        ' Each index is named by its column list so that it matches an index created in Up.
        DropIndex("dbo.StateDeedTypeAssociations", New String() {"InstrumentId"})
        DropIndex("dbo.StateDeedTypeAssociations", New String() {"StateDeedTypeId"})
        DropTable("dbo.StateDeedTypes")
        DropTable("dbo.StateDeedTypeAssociations")
    End Sub
End Class
End Namespace
