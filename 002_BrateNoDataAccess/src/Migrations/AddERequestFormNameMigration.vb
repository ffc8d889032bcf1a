' Adds a required, non-Unicode Name column of up to 250 characters to dbo.eRequestForms, and drops
' it again when rolled back. Entity Framework reads Id, Source and Target through
' IMigrationMetadata to order and record the migration. UpdateDescriptions supplies a one-line
' summary tagged with RELEASE_VERSION for the IDBUpdate listing.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources

Namespace Migrations
    <GeneratedCode("EntityFramework.Migrations", "6.4.4")>
    Public NotInheritable Class AddERequestFormNameMigration
        Inherits DbMigration
        Implements IMigrationMetadata
        Implements IDBUpdate

        ''' <summary>
        ''' Resources are looked up by this class's full type name, and the stored Target model is
        ''' read from there.
        ''' </summary>
        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(AddERequestFormNameMigration))
        Private Const RELEASE_VERSION = "2023.2.0.0"
        Private ReadOnly Property Id() As String Implements IMigrationMetadata.Id
            Get
                ' Migrations run in ascending Id order, so this one runs before the other
                ' migrations here, whose Ids sort higher.
                Return "202302262326538_2023_2_4_16"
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
                UpdateDesc.Add(New Common.POCO.DBUpdate("Add Name column to ERequestForms table.", RELEASE_VERSION))
                Return UpdateDesc
            End Get
        End Property

        Public Overrides Sub Up()
            AddColumn("dbo.eRequestForms", "Name", Function(c) c.String(nullable:=False, maxLength:=250, unicode:=False))
        End Sub

        Public Overrides Sub Down()
            DropColumn("dbo.eRequestForms", "Name")
        End Sub
    End Class
End Namespace
