' Entity Framework migration that relabels the field code of MelriBexFields row 30 and deletes
' rows 31 and 32, with a Down that restores all three rows to their earlier values. EF reads the
' Id, Source and Target metadata to place and run the migration, and the IDBUpdate list gives the
' application a readable summary tagged with a release string.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Resources
Imports BrateNo.Common.POCO
Namespace Migrations
    <GeneratedCode("EntityFramework.Migrations", "6.4.4")>
    Public NotInheritable Class UpdateFieldCodesMigration
        Inherits DbMigration
        Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata, IDBUpdate
        ''' <summary>
        ''' Resources are looked up by this class's type, so Target comes from the resource set
        ''' named after the class.
        ''' </summary>
        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(UpdateFieldCodesMigration))
        Private ReadOnly Property Id As String Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata.Id
            Get
                ' EF records this id in its migration history and orders migrations by its
                ' timestamp prefix, so it must stay unique and unchanged once applied.
                Return "202305101938551_2023_3_3_0_1"
            End Get
        End Property
        Private ReadOnly Property Source As String Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata.Source
            Get
                Return Nothing
            End Get
        End Property
        Private ReadOnly Property Target As String Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata.Target
            Get
                Return Resources.GetString("Target")
            End Get
        End Property
        Private Const RELEASE_VERSION As String = "2023.3.0.0"

        Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim updateList As List(Of DBUpdate) = New List(Of DBUpdate)
                updateList.Add(New DBUpdate("Updated values in MelriBexFields table.", RELEASE_VERSION))
                Return updateList
            End Get
        End Property
        Public Overrides Sub Up()
            Sql("UPDATE [dbo].[MelriBexFields] SET [FieldCode] = 'MARRIAGE DATE' WHERE [MelriBexFieldId] = 30")
            Sql($"DELETE FROM [dbo].[MelriBexFields] WHERE [MelriBexFieldId] = 31")
            Sql($"DELETE FROM [dbo].[MelriBexFields] WHERE [MelriBexFieldId] = 32")
        End Sub
        Public Overrides Sub Down()
            Sql("UPDATE [dbo].[MelriBexFields] SET [FieldCode] = 'MARRIAGE DATE - DAY' WHERE [MelriBexFieldId] = 30")
            ' Explicit ids 31 and 32 bring the rows back under the same keys Up removed, both
            ' pointing at MarriageLicenses.MarriageDate with AlwaysShow off.
            Sql($"INSERT INTO [dbo].[MelriBexFields] ([MelriBexFieldId],[Table],[Column],[AlwaysShow],[FieldCode]) VALUES (31,'MarriageLicenses', 'MarriageDate', 0, 'MARRIAGE DATE - MONTH')")
            Sql($"INSERT INTO [dbo].[MelriBexFields] ([MelriBexFieldId],[Table],[Column],[AlwaysShow],[FieldCode]) VALUES (32,'MarriageLicenses', 'MarriageDate', 0, 'MARRIAGE DATE - YEAR')")
        End Sub
    End Class
End Namespace
