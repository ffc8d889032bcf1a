' A migration that changes no schema or data, because Up and Down are empty. It only adds one
' description entry, under its patch version, through IDBUpdate.
Imports System.Data.Entity.Migrations

Namespace Migrations

    Partial Public NotInheritable Class _2017_4_P2
        Inherits DbMigration
        Implements IDBUpdate

        Private Const PATCH_VERSION As String = "2017.4 P2"

        Public ReadOnly Property UpdateDescriptions As List(Of Common.POCO.DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim descriptions = New List(Of Common.POCO.DBUpdate)()

                descriptions.Add(New Common.POCO.DBUpdate("Adding My Workflow Statistics report to the Find It widget", PATCH_VERSION))

                Return descriptions
            End Get
        End Property

        Public Overrides Sub Up()

        End Sub

        Public Overrides Sub Down()

        End Sub

    End Class

End Namespace
