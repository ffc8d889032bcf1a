' Indexes FieldEntryID on AutoIndexEntryLocations and AutoIndexPrompts, and PromptTypeID on
' AutoIndexPrompts. It then ties PromptTypeID to AutoIndexPromptTypes with a foreign key.
Imports System.Data.Entity.Migrations

Namespace Migrations

    Partial Public NotInheritable Class _2024_1_2_0_3
        Inherits DbMigration

        Public Overrides Sub Up()
            ' These indexes cover the referencing columns. Only PromptTypeID gets a foreign key,
            ' the one Down drops.
            CreateIndex("dbo.AutoIndexEntryLocations", "FieldEntryID")
            CreateIndex("dbo.AutoIndexPrompts", "PromptTypeID")
            CreateIndex("dbo.AutoIndexPrompts", "FieldEntryID")
            ' Because of cascadeDelete, deleting a prompt type also deletes every AutoIndexPrompts
            ' row that refers to it.
            AddForeignKey("dbo.AutoIndexPrompts", "PromptTypeID", "dbo.AutoIndexPromptTypes", "PromptTypeID", cascadeDelete:=True)
        End Sub

        Public Overrides Sub Down()
            ' Down reverses Up in the opposite order, dropping the foreign key before the indexes.
            DropForeignKey("dbo.AutoIndexPrompts", "PromptTypeID", "dbo.AutoIndexPromptTypes")
            DropIndex("dbo.AutoIndexPrompts", New String() {"FieldEntryID"})
            DropIndex("dbo.AutoIndexPrompts", New String() {"PromptTypeID"})
            DropIndex("dbo.AutoIndexEntryLocations", New String() {"FieldEntryID"})
        End Sub

    End Class

End Namespace
