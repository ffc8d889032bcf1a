' Widens dbo.Users.Password to 250 characters and narrows it back to 32 on rollback. It reports
' one description entry under the release constant.
Imports System.Data.Entity.Migrations
Imports BrateNo.Common.POCO
Namespace Migrations
    Public NotInheritable Class IncreasePasswordLength
        Inherits DbMigration
        Implements IDBUpdate

        Private Const RELEASE_VERSION As String = "2024.2.0.0"

        ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim updates = New List(Of DBUpdate) From {
                    New DBUpdate("Increased length of Password field for encryption purposes.", RELEASE_VERSION)
                    }
                Return updates
            End Get
        End Property

        Public Overrides Sub Up()
            AlterColumn("dbo.Users", "Password", Function(c) c.String(maxLength:=250))
        End Sub

        Public Overrides Sub Down()
            ' Narrowing can fail on SQL Server if any stored password is longer than 32
            ' characters, so stored values must fit before reverting.
            AlterColumn("dbo.Users", "Password", Function(c) c.String(maxLength:=32))
        End Sub
    End Class
End Namespace
