' Moves the receipt-related fields of eRequest types into a new eRequestForms table and adds a
' RECORDS eRequest type row. Up first removes the foreign keys and indexes on the old
' eRequestTypes columns, then creates eRequestForms with its own keys and indexes. It then drops
' the old columns and inserts the new type, and Down undoes these steps in reverse. The metadata
' properties and UpdateDescriptions follow the same pattern as the other migrations here, with the
' description tagged by the release constant.
Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.Migrations
Imports BrateNo.Common.Core
Imports BrateNo.Common.Enums

Namespace Migrations
Public NotInheritable Class ERequestTablesUpdateMigration
    Inherits DbMigration
    Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata
    Implements IDBUpdate

#Region "Members"

    Private ReadOnly Resources As New System.Resources.ResourceManager(GetType(ERequestTablesUpdateMigration))
    Const RELEASE_VERSION = "2023.2.0.0"
#End Region

#Region "Entity Framework"

    Private ReadOnly Property IMigrationMetadataId As String Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata.Id
        Get
            ' This Id sorts last among the migrations shown, so Entity Framework applies it after
            ' the eRequests column rename and the ServerInfo change.
            Return "202302250204295_2023_2_4_1"
        End Get
    End Property

    Private ReadOnly Property IMigrationMetadataSource As String Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata.Source
        Get
            Return Nothing
        End Get
    End Property

    Private ReadOnly Property IMigrationMetadataTarget As String Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata.Target
        Get
            Return Resources.GetString("Target")
        End Get
    End Property

    Public ReadOnly Property UpdateDescriptions() As List(Of Common.POCO.DBUpdate) Implements IDBUpdate.UpdateDescriptions
        Get
            Dim list As New List(Of Common.POCO.DBUpdate)
            list.Add(New Common.POCO.DBUpdate("Updates to eRequests tables.", RELEASE_VERSION))
            Return list
        End Get
    End Property

    Public Overrides Sub Up()
        ' SQL Server will not drop a column still referenced by a foreign key or index, so these
        ' four removals must come before the DropColumn calls below.
        DropForeignKey("dbo.eRequestTypes", "ReceiptDepartmentId", "dbo.Departments")
        DropForeignKey("dbo.eRequestTypes", "ReceiptInstrumentId", "dbo.Instruments")
        DropIndex("dbo.eRequestTypes", New String() { "ReceiptInstrumentId" })
        DropIndex("dbo.eRequestTypes", New String() { "ReceiptDepartmentId" })
        ' Each form row belongs to one eRequest type, and cascadeDelete means deleting a type,
        ' department or instrument also deletes its forms. Every column is required, and PDFPath
        ' is limited to 50 non-Unicode characters.
        CreateTable(
            "dbo.eRequestForms",
            Function(c) New With
                {
                    .ERequestFormId = c.Int(nullable:=False, identity:=True),
                    .ERequestTypeId = c.Int(nullable:=False),
                    .ProductId = c.String(nullable:=False),
                    .PDFPath = c.String(nullable:=False, maxLength:=50, unicode:=False),
                    .ReceiptInstrumentId = c.Int(nullable:=False),
                    .ReceiptDepartmentId = c.Int(nullable:=False)
                }) _
            .PrimaryKey(Function(t) t.ERequestFormId) _
            .ForeignKey("dbo.eRequestTypes", Function(t) t.ERequestTypeId, cascadeDelete:=True) _
            .ForeignKey("dbo.Departments", Function(t) t.ReceiptDepartmentId, cascadeDelete:=True) _
            .ForeignKey("dbo.Instruments", Function(t) t.ReceiptInstrumentId, cascadeDelete:=True) _
            .Index(Function(t) t.ERequestTypeId) _
            .Index(Function(t) t.ReceiptInstrumentId) _
            .Index(Function(t) t.ReceiptDepartmentId)
        ' No statement copies these columns' values into eRequestForms, so existing per-type
        ' receipt data is not carried into the new table.
        DropColumn("dbo.eRequestTypes", "ProductId")
        DropColumn("dbo.eRequestTypes", "PDFPath")
        DropColumn("dbo.eRequestTypes", "ReceiptInstrumentId")
        DropColumn("dbo.eRequestTypes", "ReceiptDepartmentId")

        'add new eRequest type value
        Sql($"INSERT INTO [dbo].[eRequestTypes] ([eRequestTypeId],[Name]) VALUES ({CInt(ERequestType.RECORDS)},'{EnumHelpers.GetEnumDescription(ERequestType.RECORDS)}')")
    End Sub

    ''' <summary>
    ''' Down re-adds the columns first, then drops eRequestForms with its keys and indexes. Next it
    ''' removes the RECORDS row by the same integer value Up inserted, and finally restores the
    ''' original indexes and the foreign keys to InstrumentID and DeptID.
    ''' </summary>
    Public Overrides Sub Down()
        AddColumn("dbo.eRequestTypes", "ReceiptDepartmentId", Function(c) c.Int(nullable:=False))
        AddColumn("dbo.eRequestTypes", "ReceiptInstrumentId", Function(c) c.Int(nullable:=False))
        AddColumn("dbo.eRequestTypes", "PDFPath", Function(c) c.String(nullable:=False, maxLength:=50, unicode:=False))
        AddColumn("dbo.eRequestTypes", "ProductId", Function(c) c.String(nullable:=False))
        DropForeignKey("dbo.eRequestForms", "ReceiptInstrumentId", "dbo.Instruments")
        DropForeignKey("dbo.eRequestForms", "ReceiptDepartmentId", "dbo.Departments")
        DropForeignKey("dbo.eRequestForms", "ERequestTypeId", "dbo.eRequestTypes")
        DropIndex("dbo.eRequestForms", New String() { "ReceiptDepartmentId" })
        DropIndex("dbo.eRequestForms", New String() { "ReceiptInstrumentId" })
        DropIndex("dbo.eRequestForms", New String() { "ERequestTypeId" })
        DropTable("dbo.eRequestForms")
        ' This runs after eRequestForms is dropped, so no form row still references the RECORDS
        ' type when it is deleted.
        Sql($"DELETE FROM [dbo].[eRequestTypes] WHERE [eRequestTypeId] = {CInt(ERequestType.RECORDS)}")
        CreateIndex("dbo.eRequestTypes", "ReceiptDepartmentId")
        CreateIndex("dbo.eRequestTypes", "ReceiptInstrumentId")
        AddForeignKey("dbo.eRequestTypes", "ReceiptInstrumentId", "dbo.Instruments", "InstrumentID", cascadeDelete:=True)
        AddForeignKey("dbo.eRequestTypes", "ReceiptDepartmentId", "dbo.Departments", "DeptID", cascadeDelete:=True)
    End Sub
#End Region

End Class
End Namespace
