' Creates two tables for eRequest rejections and seeds one reason. The first is a per-document
' list of reason text linked to eRequestDocuments; the second is a lookup of rejection reasons.
' Down removes the document link's foreign key and index before dropping both tables.
Imports System.Data.Entity.Migrations
Imports BrateNo.Common.POCO

Namespace Migrations
    Partial Public NotInheritable Class AddERequestRejectionTables
        Inherits DbMigration
        Implements IDBUpdate

        Private Const RELEASE_VERSION As String = "2023.4.0.0"

        Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim _description As New List(Of DBUpdate)
                _description.Add(New DBUpdate("Added tables to handle eRequest Document rejections.", RELEASE_VERSION))
                Return _description
            End Get
        End Property

        Public Overrides Sub Up()
            ' Each row holds up to 500 characters of reason text for one eRequest document. With
            ' cascadeDelete, deleting a document deletes its reason rows, and the index supports
            ' lookups by document.
            CreateTable(
                "dbo.ERequestDocumentRejectionReasons",
                Function(c) New With
                    {
                        .ERequestDocumentRejectionReasonId = c.Int(nullable:=False, identity:=True),
                        .ERequestDocumentId = c.Int(nullable:=False),
                        .Reason = c.String(nullable:=False, maxLength:=500)
                    }) _
                .PrimaryKey(Function(t) t.ERequestDocumentRejectionReasonId) _
                .ForeignKey("dbo.eRequestDocuments", Function(t) t.ERequestDocumentId, cascadeDelete:=True) _
                .Index(Function(t) t.ERequestDocumentId)

            ' Standalone lookup table with no foreign keys, so its creation and removal do not
            ' depend on the other table.
            CreateTable(
                "dbo.ERequestRejectionReasons",
                Function(c) New With
                    {
                        .ERequestRejectionReasonId = c.Int(nullable:=False, identity:=True),
                        .Reason = c.String(nullable:=False, maxLength:=500)
                    }) _
                .PrimaryKey(Function(t) t.ERequestRejectionReasonId)

            ' VALUES gives only Reason because the database fills the identity column; this works
            ' only while Reason is the sole non-identity column.
            Sql("INSERT INTO ERequestRejectionReasons VALUES ('Identity validation failed')")
        End Sub

        Public Overrides Sub Down()
            ' The constraint and index added in Up are removed before the table that owns them is
            ' dropped.
            DropForeignKey("dbo.ERequestDocumentRejectionReasons", "ERequestDocumentId", "dbo.eRequestDocuments")
            DropIndex("dbo.ERequestDocumentRejectionReasons", New String() { "ERequestDocumentId" })
            DropTable("dbo.ERequestRejectionReasons")
            DropTable("dbo.ERequestDocumentRejectionReasons")
        End Sub
    End Class
End Namespace
