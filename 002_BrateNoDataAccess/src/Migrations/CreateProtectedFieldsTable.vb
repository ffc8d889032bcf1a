' Creates the MelriBexProtectedFields table, where each row marks one MelriBexFields entry as
' protected, and removes the table on rollback. Each row has its own identity key and a required
' reference to a field. UpdateDescriptions reports a one-line release note under RELEASE_VERSION.
Imports System.Data.Entity.Migrations

Namespace Migrations
    Partial Public Class CreateProtectedFieldsTable
        Inherits DbMigration
        Implements IDBUpdate

        Const RELEASE_VERSION = "2025.1.0.0"

        Public Overrides Sub Up()
            ' Deleting a MelriBexFields row also deletes its rows here through the cascade. The
            ' index on MelriBexFieldId is not unique, so one field may be linked more than
            ' once.
            CreateTable(
                "dbo.MelriBexProtectedFields",
                Function(c) New With
                    {
                        .MelriBexProtectedFieldId = c.Int(nullable:=False, identity:=True),
                        .MelriBexFieldId = c.Int(nullable:=False)
                    }) _
                .PrimaryKey(Function(t) t.MelriBexProtectedFieldId) _
                .ForeignKey("dbo.MelriBexFields", Function(t) t.MelriBexFieldId, cascadeDelete:=True) _
                .Index(Function(t) t.MelriBexFieldId)
        End Sub

        Public Overrides Sub Down()
            ' Down undoes Up in reverse order: the foreign key first, then the index, then the
            ' table itself. Every protection record in the table is lost on rollback.
            DropForeignKey("dbo.MelriBexProtectedFields", "MelriBexFieldId", "dbo.MelriBexFields")
            DropIndex("dbo.MelriBexProtectedFields", New String() {"MelriBexFieldId"})
            DropTable("dbo.MelriBexProtectedFields")
        End Sub

        Public ReadOnly Property UpdateDescriptions As List(Of Common.POCO.DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                ' The list is built fresh on each read and holds a single entry.
                Dim sList As New List(Of Common.POCO.DBUpdate)

                sList.Add(New Common.POCO.DBUpdate("Added table to track which fields will be treated as Protected.", RELEASE_VERSION))

                Return sList
            End Get
        End Property
    End Class
End Namespace
