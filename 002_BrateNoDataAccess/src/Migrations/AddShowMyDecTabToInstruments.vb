' Adds a ShowMyDecTab flag to the Instruments table and drops it on rollback. UpdateDescriptions
' reports the change under the release constant, and the migration runner calls Up or Down.
Imports System.Data.Entity.Migrations

Namespace Migrations
    Public Partial Class AddShowMyDecTabToInstruments
        Inherits DbMigration
        Implements IDBUpdate

        Private Const RELEASE_VERSION As String = "2026.1.0.0"

        Public ReadOnly Property UpdateDescriptions As List(Of BrateNo.Common.POCO.DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim updates As New List(Of BrateNo.Common.POCO.DBUpdate)
                updates.Add(New BrateNo.Common.POCO.DBUpdate("Added ShowMyDec field to Instruments table for Illinois counties.", RELEASE_VERSION))
                Return updates
            End Get
        End Property

        Public Overrides Sub Up()
            ' Because of the False default, the non-null column can be added to a table that
            ' already has rows, and each existing instrument starts with the flag off.
            AddColumn("dbo.Instruments", "ShowMyDecTab", Function(c) c.Boolean(nullable:=False, defaultValue:=False))
        End Sub

        Public Overrides Sub Down()
            DropColumn("dbo.Instruments", "ShowMyDecTab")
        End Sub
    End Class
End Namespace
