Imports System.Data.Entity.Migrations

Namespace Migrations
    Partial Public Class AddSortOrderAndDocumentTab
        Inherits DbMigration
        Implements IDBUpdate

        ''' <summary>
        ''' Adds two non-null columns to the MelriBexFields table as an Entity Framework migration,
        ''' removes them again on downgrade, and reports a single description entry for the change,
        ''' stamped with this release constant.
        ''' </summary>
        Const RELEASE_VERSION = "2025.1.0.0"

        Public Overrides Sub Up()
            ' Both columns are non-null with defaults, so existing rows get SortOrder 0 and an
            ' empty DocumentTab.
            AddColumn("dbo.MelriBexFields", "SortOrder", Function(c) c.Int(nullable:=False, defaultValue:=0))
            ' DocumentTab holds at most 50 characters.
            AddColumn("dbo.MelriBexFields", "DocumentTab", Function(c) c.String(nullable:=False, maxLength:=50, defaultValue:=""))
        End Sub

        Public Overrides Sub Down()
            ' Columns are dropped in the reverse of the order Up adds them, which returns the
            ' table to its earlier shape.
            DropColumn("dbo.MelriBexFields", "DocumentTab")
            DropColumn("dbo.MelriBexFields", "SortOrder")
        End Sub

        Public ReadOnly Property UpdateDescriptions As List(Of Common.POCO.DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                ' A fresh list is built on every read, so each access returns one new entry.
                Dim sList As New List(Of Common.POCO.DBUpdate)

                sList.Add(New Common.POCO.DBUpdate("Added columns to MelriBexFields table for sorting.", RELEASE_VERSION))

                Return sList
            End Get
        End Property
    End Class
End Namespace
