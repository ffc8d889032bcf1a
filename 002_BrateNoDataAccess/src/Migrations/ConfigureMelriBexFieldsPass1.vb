' Supplies a release note for the first MelriBexFields configuration pass. Up and Down issue no
' commands, so neither direction alters schema or data.
Imports System.Data.Entity.Migrations

Namespace Migrations
    Partial Public Class ConfigureMelriBexFieldsPass1
        Inherits DbMigration
        Implements IDBUpdate

        Const RELEASE_VERSION = "2025.1.0.0"

        Public Overrides Sub Up()

        End Sub

        Public Overrides Sub Down()

        End Sub

        Public ReadOnly Property UpdateDescriptions As List(Of Common.POCO.DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                ' Each read returns a fresh single-entry list, and its text matches the other
                ' passes.
                Dim sList As New List(Of Common.POCO.DBUpdate)

                sList.Add(New Common.POCO.DBUpdate("Configuration update for MelriBexFields.", RELEASE_VERSION))

                Return sList
            End Get
        End Property
    End Class
End Namespace
