' Migration that renames the display name of the doc_access_protected_fields key to include
' images, and restores the earlier name on rollback.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Resources

Namespace Migrations
    
    Partial Public NotInheritable Class RenameProtectedFieldsKey
        Inherits DbMigration
        
        Public Overrides Sub Up()
            ' Only KeyName changes; KeyID stays the same, so role links that refer to the key are
            ' unaffected.
            Sql("Update Keys SET KeyName = 'Access Protected Fields and Images' WHERE KeyID = 'doc_access_protected_fields'")
        End Sub
        
        Public Overrides Sub Down()
            Sql("Update Keys SET KeyName = 'Access Protected Fields' WHERE KeyID = 'doc_access_protected_fields'")
        End Sub
    End Class
End Namespace
