' Widens dbo.eRequestForms.PDFPath from 50 to 260 non-Unicode characters, keeping it non-nullable,
' and narrows it back on rollback. As with the other migrations, Id and the stored Target model
' let Entity Framework order and record it. UpdateDescriptions reports one summary under
' RELEASE_VERSION.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources

Namespace Migrations
    <GeneratedCode("EntityFramework.Migrations", "6.4.4")>
    Public NotInheritable Class WidenERequestPdfPathMigration
        Inherits DbMigration
        Implements IMigrationMetadata
        Implements IDBUpdate

        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(WidenERequestPdfPathMigration))
        Private Const RELEASE_VERSION = "2023.2.0.0"
        Private ReadOnly Property Id() As String Implements IMigrationMetadata.Id
            Get
                ' By Id this sorts after the Name migration and before the IsRequired one, so the
                ' three run in that order.
                Return "202302270004012_2023_2_4_17"
            End Get
        End Property

        Private ReadOnly Property Source() As String Implements IMigrationMetadata.Source
            Get
                Return Nothing
            End Get
        End Property

        Private ReadOnly Property Target() As String Implements IMigrationMetadata.Target
            Get
                Return Resources.GetString("Target")
            End Get
        End Property

        Public ReadOnly Property UpdateDescriptions As List(Of Common.POCO.DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim UpdateDesc = New List(Of Common.POCO.DBUpdate)
                UpdateDesc.Add(New Common.POCO.DBUpdate("Increased max length of PDFFile column to max length of a windows path.", RELEASE_VERSION))
                Return UpdateDesc
            End Get
        End Property

        Public Overrides Sub Up()
            ' 260 matches the classic Windows MAX_PATH length.
            AlterColumn("dbo.eRequestForms", "PDFPath", Function(c) c.String(nullable:=False, maxLength:=260, unicode:=False))
        End Sub

        Public Overrides Sub Down()
            ' Narrowing back to 50 only succeeds if no stored path is longer. For example, a
            ' 120-character path saved after Up makes SQL Server reject this change rather than
            ' truncate the value.
            AlterColumn("dbo.eRequestForms", "PDFPath", Function(c) c.String(nullable:=False, maxLength:=50, unicode:=False))
        End Sub
    End Class
End Namespace
