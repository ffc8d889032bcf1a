' Up and Down have no steps, so applying or reverting this migration changes no schema.
Option Explicit On
Option Strict On

Imports System.Data.Entity.Migrations

Namespace Migrations
Public Partial Class Initial
    Inherits DbMigration

    Public Overrides Sub Up()
    End Sub

    Public Overrides Sub Down()
    End Sub

End Class
End Namespace
