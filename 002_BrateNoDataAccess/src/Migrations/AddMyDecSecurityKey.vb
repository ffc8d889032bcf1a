' Entity Framework migration that adds a permission key named Access MyDec Integration, with ID
' util_mydec, to the Utilities key group. Rolling back removes it, first from any roles holding it
' and then from the key list.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Resources

Namespace Migrations
    
    Partial Public NotInheritable Class AddMyDecSecurityKey
        Inherits DbMigration
        
        Public Overrides Sub Up()
            ' The group ID is looked up by the name Utilities, so if no such group exists nothing
            ' is inserted.
            Sql("INSERT INTO [dbo].[Keys] ([KeyID], [KeyGroupID], [KeyName], [Description], [Warning]) SELECT 'util_mydec', KeyGroupID, 'Access MyDec Integration', '', 0 FROM KeyGroups WHERE GroupName = 'Utilities'")
        End Sub
        
        Public Overrides Sub Down()
            ' Role links are removed before the key row, so no role keeps a reference to a deleted
            ' key.
            Sql("DELETE FROM [dbo].[RoleKeys] WHERE KeyID = 'util_mydec'")
            Sql("DELETE FROM [dbo].[Keys] WHERE KeyID = 'util_mydec'")
        End Sub
    End Class
End Namespace
