Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports BrateNo.Common.POCO

Namespace Migrations
    ''' <summary>
    ''' Runs as an Entity Framework migration and also reports its change through IDBUpdate, so one
    ''' class both alters the schema and describes what it altered.
    ''' </summary>
    <GeneratedCode("EntityFramework.Migrations", "6.4.4")>
    Public NotInheritable Class AddOptionSetNameColumn
        Inherits DbMigration
        Implements IMigrationMetadata
        Implements IDBUpdate

        ''' <summary>
        ''' Looks up resources embedded under this class's type, and the Target property reads its
        ''' model snapshot from here.
        ''' </summary>
        Private ReadOnly Resources As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager(GetType(AddOptionSetNameColumn))
        ''' <summary>
        ''' Release label attached to the one description that UpdateDescriptions returns.
        ''' </summary>
        Private Const RELEASE_VERSION As String = "2023.2.0.0"

        Private ReadOnly Property IMigrationMetadata_Id() As String Implements IMigrationMetadata.Id
            Get
                ' Entity Framework applies migrations in order of this Id and records it once
                ' applied, so it must stay unique and unchanged.
                Return "202302262131425_2023_2_4_14"
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Source() As String Implements IMigrationMetadata.Source
            Get
                ' No source model snapshot is supplied for this migration.
                Return Nothing
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Target() As String Implements IMigrationMetadata.Target
            Get
                ' Model snapshot after this migration, which Entity Framework compares against to
                ' detect later model changes.
                Return Resources.GetString("Target")
            End Get
        End Property

        Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                ' A new list is built on every read, so a caller that changes it does not affect
                ' later reads.
                Dim dbUpdates As New List(Of DBUpdate)
                dbUpdates.Add(New DBUpdate("Added Name column to ERequestFieldValueOptionSets table.", RELEASE_VERSION))
                Return dbUpdates
            End Get
        End Property

        ''' <summary>
        ''' Name is required and holds up to 250 characters.
        ''' </summary>
        Public Overrides Sub Up()
            AddColumn("dbo.ERequestFieldValueOptionSets", "Name", Function(c) c.String(nullable:=False, maxLength:=250))
            ' Shrinking the key from 250 to 25 characters fails if any stored key is longer than
            ' 25.
            AlterColumn("dbo.ERequestFieldValueOptionSets", "ERequestFieldValueOptionKey", Function(c) c.String(nullable:=False, maxLength:=25))
        End Sub

        ''' <summary>
        ''' Widening back to 250 cannot truncate any value. Dropping Name discards every set's name.
        ''' </summary>
        Public Overrides Sub Down()
            ' Reverses Up in the opposite order: the key is widened first, then Name is dropped.
            AlterColumn("dbo.ERequestFieldValueOptionSets", "ERequestFieldValueOptionKey", Function(c) c.String(nullable:=False, maxLength:=250))
            DropColumn("dbo.ERequestFieldValueOptionSets", "Name")
        End Sub
    End Class
End Namespace
