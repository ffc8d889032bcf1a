' Adds an Eraser Tool key under the Documents key group; rollback removes it.
Namespace Migrations
    Partial Public Class _2020_2_4_1
        Public Overrides Sub Up()
            Sql("INSERT INTO [dbo].[Keys] ([KeyID], [KeyGroupID], [KeyName], [Description], [Warning]) SELECT 'image_allow_erase', KeyGroupID, 'Eraser Tool', '', 0 FROM KeyGroups WHERE GroupName = 'Documents'", False)
        End Sub
        
        Public Overrides Sub Down()
            ' Role grants are removed first so that none remain for the deleted key.
            Sql("DELETE FROM [dbo].[RoleKeys] WHERE KeyID = 'image_allow_erase'", False)
            Sql("DELETE FROM [dbo].[KEYS] WHERE KeyID = 'image_allow_erase'", False)
        End Sub
    End Class
End Namespace
