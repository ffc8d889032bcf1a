' Entity Framework migration that adds a non-null bit column MortgageRegReport, defaulting to 0,
' to FeeItems, and removes it on rollback.
Imports System.Data.Entity.Migrations

Namespace Migrations
Public Partial Class _2017_1_P2
    Inherits DbMigration

    Public Overrides Sub Up()
        ' The existence check lets Up run harmlessly when the column is already there.
        Dim sSql As String = 
            "IF NOT EXISTS (SELECT * FROM sys.columns WHERE Name = 'MortgageRegReport' AND Object_ID = Object_ID('FeeItems'))" & " " &
            "BEGIN" & " " &
            "ALTER TABLE [dbo].[FeeItems] ADD [MortgageRegReport] bit NOT NULL DEFAULT 0;" & " " &
            "END"
        Sql(sSql)
    End Sub

    Public Overrides Sub Down()
        ' Drops the column without any existence check.
        DropColumn("dbo.FeeItems", "MortgageRegReport")
    End Sub

End Class
End Namespace
