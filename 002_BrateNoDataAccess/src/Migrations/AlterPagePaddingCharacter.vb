' Makes BookTypes.PagePaddingCharacter a required single-character column with an empty-string
' default, after filling in rows that were null, and makes it nullable again on rollback. The Id
' and Target properties place it in Entity Framework's migration history; UpdateDescriptions
' reports it under release 2024.3.1.1.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources

Namespace Migrations
    <GeneratedCode("EntityFramework.Migrations", "6.4.4")>
    Public NotInheritable Class AlterPagePaddingCharacter
        Inherits DbMigration
        Implements IDBUpdate
        Implements IMigrationMetadata

        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(AlterPagePaddingCharacter))

        Private Const RELEASE_VERSION As String = "2024.3.1.1"

        Public ReadOnly Property UpdateDescriptions As List(Of Common.POCO.DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim result As New List(Of Common.POCO.DBUpdate)
                result.Add(New Common.POCO.DBUpdate(
                           "Updated data type of padding character in book types.", RELEASE_VERSION))
                Return result
            End Get
        End Property

        Public Overrides Sub Up()

            ' Must come before AlterColumn: changing the column to NOT NULL fails while any row
            ' still holds NULL, so nulls are first replaced with the empty string.
            Sql("Update dbo.BookTypes Set PagePaddingCharacter = '' Where PagePaddingCharacter IS NULL")

            ' Sql and AlterColumn are queued as operations and applied in the order they are
            ' called.
            AlterColumn("dbo.BookTypes", "PagePaddingCharacter", Function(c) c.String(nullable:=False, maxLength:=1, unicode:=False, defaultValue:=String.Empty))
        End Sub

        Public Overrides Sub Down()
            ' Restores nullability only; rows given the empty string by Up keep it rather than
            ' returning to NULL.
            AlterColumn("dbo.BookTypes", "PagePaddingCharacter", Function(c) c.String(maxLength:=1, unicode:=False))
        End Sub


        Private ReadOnly Property IMigrationMetadata_Id As String Implements IMigrationMetadata.Id
            Get
                Return "202407231911400_2024_3_5_1_1"
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Source As String Implements IMigrationMetadata.Source
            Get
                Return Nothing
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Target As String Implements IMigrationMetadata.Target
            Get
                Return Resources.GetString("Target")
            End Get
        End Property

    End Class
End Namespace
