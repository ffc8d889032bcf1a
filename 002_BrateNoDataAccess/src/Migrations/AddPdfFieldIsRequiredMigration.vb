' Adds a non-nullable IsRequired bit column to dbo.eRequestPDFFields and removes it on rollback.
' The metadata properties expose the Id and the stored Target model, which Entity Framework uses
' to order and record the migration. UpdateDescriptions adds a single summary paired with
' RELEASE_VERSION.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources

Namespace Migrations
    <GeneratedCode("EntityFramework.Migrations", "6.4.4")>
    Public NotInheritable Class AddPdfFieldIsRequiredMigration
        Inherits DbMigration
        Implements IMigrationMetadata
        Implements IDBUpdate

        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(AddPdfFieldIsRequiredMigration))
        Private Const RELEASE_VERSION = "2023.2.0.0"
        Private ReadOnly Property Id() As String Implements IMigrationMetadata.Id
            Get
                Return "202303021342354_2023_2_4_18"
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
                ' A new list is built on each read, so a caller can change the returned list
                ' without affecting later reads.
                UpdateDesc.Add(New Common.POCO.DBUpdate("Added required flag to eRequestPDFField.", RELEASE_VERSION))
                Return UpdateDesc
            End Get
        End Property

        Public Overrides Sub Up()
            ' The False default fills the column for rows that already exist, which a NOT NULL
            ' column added to a populated table needs, so every existing field starts as not
            ' required.
            AddColumn("dbo.eRequestPDFFields", "IsRequired", Function(c) c.Boolean(nullable:=False, defaultValue:=False))
        End Sub

        Public Overrides Sub Down()
            DropColumn("dbo.eRequestPDFFields", "IsRequired")
        End Sub
    End Class
End Namespace
