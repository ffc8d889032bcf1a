' Migration with empty Up and Down methods, so applying or rolling it back changes nothing in the
' database.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Resources

Namespace Migrations
    
    Partial Public NotInheritable Class ModelSync6067Migration
        Inherits DbMigration
        
        Public Overrides Sub Up()
        End Sub
        
        Public Overrides Sub Down()
        End Sub
    End Class
End Namespace
