' Adds a text column to MelriBexFields that associates a field with internal object property
' names, and drops it on rollback. UpdateDescriptions reports a one-line release note.
Imports System.Data.Entity.Migrations

Namespace Migrations
    Partial Public Class AddObjectPropertyNamesColumn
        Inherits DbMigration
        Implements IDBUpdate

        Const RELEASE_VERSION = "2025.1.0.0"

        Public Overrides Sub Up()
            ' The column is non-nullable and capped at 1000 characters, so every later insert or
            ' update must supply a value of that length or shorter.
            AddColumn("dbo.MelriBexFields", "ObjectPropertyNames", Function(c) c.String(nullable:=False, maxLength:=1000))
        End Sub

        Public Overrides Sub Down()
            DropColumn("dbo.MelriBexFields", "ObjectPropertyNames")
        End Sub

        Public ReadOnly Property UpdateDescriptions As List(Of Common.POCO.DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim sList As New List(Of Common.POCO.DBUpdate)

                sList.Add(New Common.POCO.DBUpdate("Added column to MelriBexFields table for associated fields with internal object properties.", RELEASE_VERSION))

                Return sList
            End Get
        End Property
    End Class
End Namespace
