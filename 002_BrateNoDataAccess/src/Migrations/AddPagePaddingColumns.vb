' Adds three page padding settings to BookTypes and drops them on rollback: a required on/off
' flag, a single padding character and a length. The Id and Target properties place it in Entity
' Framework's migration history; UpdateDescriptions reports it for the 2024.3 release.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources

Namespace Migrations
    <GeneratedCode("EntityFramework.Migrations", "6.4.4")>
    Public NotInheritable Class AddPagePaddingColumns
        Inherits DbMigration
        Implements IDBUpdate
        Implements IMigrationMetadata

        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(AddPagePaddingColumns))

        Private Const RELEASE_VERSION As String = "2024.3.0.0"

        Public ReadOnly Property UpdateDescriptions As List(Of Common.POCO.DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim result As New List(Of Common.POCO.DBUpdate)
                result.Add(New Common.POCO.DBUpdate(
                           "Added fields for page padding setup in BookTypes.", RELEASE_VERSION))
                Return result
            End Get
        End Property

        Public Overrides Sub Up()
            ' Declared non-nullable, so every BookTypes row, existing ones included, must hold a
            ' value for PadPage.
            AddColumn("dbo.BookTypes", "PadPage",
            Function(c) c.Boolean(nullable:=False))

            ' A one-character non-Unicode string, so varchar(1) on SQL Server. With no nullable
            ' argument it allows NULL, which AlterPagePaddingCharacter later tightens.
            AddColumn("dbo.BookTypes", "PagePaddingCharacter",
            Function(c) c.String(maxLength:=1, unicode:=False))

            ' Nullable int, so a book type may have no padding length at all.
            AddColumn("dbo.BookTypes", "PagePaddingLength",
            Function(c) c.Int())
        End Sub

        Public Overrides Sub Down()
            ' Undoes Up in reverse order; values stored in the three columns are lost.
            DropColumn("dbo.BookTypes", "PagePaddingLength")
            DropColumn("dbo.BookTypes", "PagePaddingCharacter")
            DropColumn("dbo.BookTypes", "PadPage")
        End Sub

        Private ReadOnly Property IMigrationMetadata_Id As String Implements IMigrationMetadata.Id
            Get
                Return "202405242325111_2024_3_4_0_2"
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
