' Changes the maximum length of the Block column on dbo.Legals from 4 to 7 characters, and Down
' restores the 4-character limit.
Imports System.Data.Entity.Migrations
Imports BrateNo.Common.POCO

Namespace Migrations
    Partial Public NotInheritable Class FixLegalsBlockMaxLength
        Inherits DbMigration
        Implements IDBUpdate

        Private Const RELEASE_VERSION As String = "2023.4.0.0"

        Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim _description As New List(Of DBUpdate)
                _description.Add(New DBUpdate("Fixed max length on Legals.Block entity.", RELEASE_VERSION))
                Return _description
            End Get
        End Property

        Public Overrides Sub Up()
            ' AlterColumn restates the column definition; nullable is not given, so EF treats the
            ' column as nullable.
            AlterColumn("dbo.Legals", "Block", Function(c) c.String(maxLength:=7))
        End Sub

        Public Overrides Sub Down()
            ' SQL Server refuses this narrowing while any stored Block value is longer than 4
            ' characters.
            AlterColumn("dbo.Legals", "Block", Function(c) c.String(maxLength:=4))
        End Sub
    End Class
End Namespace
