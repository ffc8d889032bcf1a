' Migration that adds columns to the Options table to record who last changed a row and when, plus
' a ValidFrom/ValidTo validity range. Down drops the same four columns.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Resources

Namespace Migrations
    
    Partial Public NotInheritable Class AddOptionsAuditColumns
        Inherits DbMigration
        
        Public Overrides Sub Up()
            Try
                ' LastModifiedBy holds up to 128 characters, and both last-modified columns are
                ' left nullable.
                AddColumn("dbo.Options", "LastModifiedBy", Function(c) c.String(maxLength:=128))
                AddColumn("dbo.Options", "LastModifiedAt", Function(c) c.DateTime())
                ' ValidFrom and ValidTo are required datetime2 columns with precision 0, so they
                ' store whole seconds only.
                AddColumn("dbo.Options", "ValidFrom", Function(c) c.DateTime(nullable:=False, precision:=0, storeType:="datetime2"))
                AddColumn("dbo.Options", "ValidTo", Function(c) c.DateTime(nullable:=False, precision:=0, storeType:="datetime2"))
            Catch exp As Exception
            End Try
        End Sub
        
        Public Overrides Sub Down()
            ' Columns are dropped in the reverse of the order Up adds them.
            DropColumn("dbo.Options", "ValidTo")
            DropColumn("dbo.Options", "ValidFrom")
            DropColumn("dbo.Options", "LastModifiedAt")
            DropColumn("dbo.Options", "LastModifiedBy")
        End Sub
    End Class
End Namespace
