' Adds two Boolean flags to MelriBexFields that mark what a field can be used for, and reports a
' one-line release note through UpdateDescriptions.
Imports System.Data.Entity.Migrations

Namespace Migrations
    Partial Public Class AddProtectedFieldFlags
        Inherits DbMigration
        Implements IDBUpdate

        Const RELEASE_VERSION = "2025.1.0.0"

        Public Overrides Sub Up()
            AddColumn("dbo.MelriBexFields", "IsRecordingAccessField", Function(c) c.Boolean(nullable:=False, defaultValue:=False))
            AddColumn("dbo.MelriBexFields", "IsProtectedField", Function(c) c.Boolean(nullable:=False, defaultValue:=False))

            ' This runs after both columns exist. Every row already present becomes a
            ' recording-access field, while rows inserted later without a value still get the
            ' False default.
            Sql("UPDATE MelriBexFields SET IsRecordingAccessField = 1")
        End Sub

        Public Overrides Sub Down()
            ' The columns are dropped in the reverse order of Up, and the flag values are lost.
            DropColumn("dbo.MelriBexFields", "IsProtectedField")
            DropColumn("dbo.MelriBexFields", "IsRecordingAccessField")

        End Sub

        Public ReadOnly Property UpdateDescriptions As List(Of Common.POCO.DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim sList As New List(Of Common.POCO.DBUpdate)

                sList.Add(New Common.POCO.DBUpdate("Added columns to MelriBexFields table to designate what they can be used for.", RELEASE_VERSION))

                Return sList
            End Get
        End Property
    End Class
End Namespace
