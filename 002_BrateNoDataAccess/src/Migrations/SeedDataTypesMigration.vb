' Seeds the DataTypes table with one row per listed ERequestDataTypes member, then links
' dbo.eRequestPDFFields to that table through a new DataTypeId foreign key. The old DataType
' column is kept under the name PDFFileDataType. Each seeded row's key is the enum member's
' integer value and its description comes from EnumHelpers.GetEnumDescription, so the stored rows
' follow the enum as it stands when the migration runs. Down reverses the column, index and key
' changes.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources

Namespace Migrations
    <GeneratedCode("EntityFramework.Migrations", "6.4.4")>
    Public NotInheritable Class SeedDataTypesMigration
        Inherits DbMigration
        Implements IMigrationMetadata
        Implements IDBUpdate

        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(SeedDataTypesMigration))
        Private Const RELEASE_VERSION = "2023.2.0.0"
        Private ReadOnly Property Id() As String Implements IMigrationMetadata.Id
            Get
                Return "202303022112262_2023_2_4_20"
            End Get
        End Property

        Private ReadOnly Property Source() As String Implements IMigrationMetadata.Source
            Get
                Return Nothing
            End Get
        End Property

        Private ReadOnly Property Target() As String Implements IMigrationMetadata.Target
            Get
                Return Resources.GetString("Target")
            End Get
        End Property

        Public ReadOnly Property UpdateDescriptions As List(Of Common.POCO.DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim UpdateDesc = New List(Of Common.POCO.DBUpdate)
                UpdateDesc.Add(New Common.POCO.DBUpdate("Seeding DocumentTypes table.", RELEASE_VERSION))
                Return UpdateDesc
            End Get
        End Property

        Public Overrides Sub Up()
            ' Each description is placed between single quotes as written, so it must contain no
            ' apostrophe for the INSERT to parse.
            Sql($"INSERT INTO DataTypes (DataTypeId, DataTypeDescription, VitalsKey) VALUES ({CInt(Common.Enums.ERequestDataTypes.BitField)}, '{Common.Core.EnumHelpers.GetEnumDescription(Common.Enums.ERequestDataTypes.BitField)}', 'integer')")
            Sql($"INSERT INTO DataTypes (DataTypeId, DataTypeDescription, VitalsKey) VALUES ({CInt(Common.Enums.ERequestDataTypes.CodeSetTable)}, '{Common.Core.EnumHelpers.GetEnumDescription(Common.Enums.ERequestDataTypes.CodeSetTable)}', '{String.Empty}')")
            Sql($"INSERT INTO DataTypes (DataTypeId, DataTypeDescription, VitalsKey) VALUES ({CInt(Common.Enums.ERequestDataTypes.Currency)}, '{Common.Core.EnumHelpers.GetEnumDescription(Common.Enums.ERequestDataTypes.Currency)}', 'boolean')")
            Sql($"INSERT INTO DataTypes (DataTypeId, DataTypeDescription, VitalsKey) VALUES ({CInt(Common.Enums.ERequestDataTypes.Decimal)}, '{Common.Core.EnumHelpers.GetEnumDescription(Common.Enums.ERequestDataTypes.Decimal)}', 'decimal')")
            Sql($"INSERT INTO DataTypes (DataTypeId, DataTypeDescription, VitalsKey) VALUES ({CInt(Common.Enums.ERequestDataTypes.Date)}, '{Common.Core.EnumHelpers.GetEnumDescription(Common.Enums.ERequestDataTypes.Date)}','date')")
            Sql($"INSERT INTO DataTypes (DataTypeId, DataTypeDescription, VitalsKey) VALUES ({CInt(Common.Enums.ERequestDataTypes.DateTime)}, '{Common.Core.EnumHelpers.GetEnumDescription(Common.Enums.ERequestDataTypes.DateTime)}', 'datetime')")
            Sql($"INSERT INTO DataTypes (DataTypeId, DataTypeDescription, VitalsKey) VALUES ({CInt(Common.Enums.ERequestDataTypes.String)}, '{Common.Core.EnumHelpers.GetEnumDescription(Common.Enums.ERequestDataTypes.String)}', 'string')")
            ' Renaming keeps the existing values under PDFFileDataType instead of dropping them.
            RenameColumn("dbo.eRequestPDFFields", "DataType", "PDFFileDataType")
            ' Existing rows get DataTypeId 1, so the foreign key below can only be created if
            ' DataTypes already holds a row with id 1. The inserts above therefore have to run
            ' first, and a member that converts to 1 must be among them.
            AddColumn("dbo.eRequestPDFFields", "DataTypeId", Function(c) c.Int(nullable:=False, defaultValue:=1))
            CreateIndex("dbo.eRequestPDFFields", "DataTypeId")
            ' With cascadeDelete, deleting a DataTypes row also deletes every eRequestPDFFields
            ' row that references it.
            AddForeignKey("dbo.eRequestPDFFields", "DataTypeId", "dbo.DataTypes", "DataTypeId", cascadeDelete:=True)
        End Sub

        Public Overrides Sub Down()
            RenameColumn("dbo.eRequestPDFFields", "PDFFileDataType", "DataType")
            ' The foreign key and then the index must go before the column, because SQL Server
            ' will not drop a column that either of them still depends on.
            DropForeignKey("dbo.eRequestPDFFields", "DataTypeId", "dbo.DataTypes")
            DropIndex("dbo.eRequestPDFFields", New String() {"DataTypeId"})
            DropColumn("dbo.eRequestPDFFields", "DataTypeId")
        End Sub
    End Class
End Namespace
