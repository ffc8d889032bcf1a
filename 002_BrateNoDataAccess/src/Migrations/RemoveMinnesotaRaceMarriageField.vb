' Deletes one row from MarriageStateFields, the Race field according to the release note, and Down
' re-inserts that row with its field type, label and sort order.
Imports System.Data.Entity.Migrations
Imports BrateNo.Common.POCO

Namespace Migrations

    Public NotInheritable Class RemoveMinnesotaRaceMarriageField
        Inherits DbMigration
        Implements IDBUpdate

        Private Const RELEASE_VERSION As String = "2021.4.0.0"

        Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim descriptions As New List(Of DBUpdate)
                descriptions.Add(New DBUpdate("Removed race from marriage license validated fields for the state of Minnesota", RELEASE_VERSION))
                Return descriptions
            End Get
        End Property

        Public Overrides Sub Up()
            Sql(String.Format("DELETE FROM [dbo].[MarriageStateFields] WHERE [MarriageStateID] = {0} And [MarriageFieldID] = {1}", 6, 57))
        End Sub

        Public Overrides Sub Down()
            ' The state and field IDs match the ones Up deleted. A rollback followed by Up
            ' therefore removes this same row again, and the label is quoted because it is a
            ' string.
            Sql(String.Format("INSERT INTO MarriageStateFields (MarriageStateID, MarriageFieldID, MarriageFieldTypeID, FieldLabel, SortOrder) Values ({0}, {1}, {2}, '{3}', {4})", 6, 57, 2, "Race", 17))
        End Sub

    End Class

End Namespace
