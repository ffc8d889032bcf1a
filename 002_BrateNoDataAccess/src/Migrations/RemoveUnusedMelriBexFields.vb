Imports System.Data.Entity.Migrations

Namespace Migrations
    Partial Public Class RemoveUnusedMelriBexFields
        Inherits DbMigration
        Implements IDBUpdate

        Const RELEASE_VERSION = "2025.1.0.0"

        Public Overrides Sub Up()
            ' This relies on IDs 707, 709 and 710 naming the same rows in every database. Linked
            ' MelriBexProtectedFields rows are removed by the cascade.
            Sql("delete from melribexfields where MelriBexFieldId IN (707,709,710)")
        End Sub

        ''' <summary>
        ''' Down is empty, so rolling back does not restore the deleted rows.
        ''' </summary>
        Public Overrides Sub Down()

        End Sub

        Public ReadOnly Property UpdateDescriptions As List(Of Common.POCO.DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim sList As New List(Of Common.POCO.DBUpdate)

                sList.Add(New Common.POCO.DBUpdate("Removed unused columns from MelriBexFields table.", RELEASE_VERSION))

                Return sList
            End Get
        End Property
    End Class
End Namespace
