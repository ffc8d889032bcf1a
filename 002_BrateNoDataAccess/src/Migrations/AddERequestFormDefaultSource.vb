' Links each eRequest form to a default row in Sources through a new required DefaultSourceId
' column, as an EF6 migration. Up adds the column, indexes it and then adds the foreign key. Down
' undoes those steps in reverse, so nothing still refers to the column when it is dropped.
' UpdateDescriptions reports the change in the application's update list.
Imports BrateNo.Common.POCO
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources

Namespace Migrations
    <GeneratedCodeAttribute("EntityFramework.Migrations", "6.4.4")>
    Public NotInheritable Class AddERequestFormDefaultSource
        Inherits DbMigration
        Implements IMigrationMetadata
        Implements IDBUpdate

        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(AddERequestFormDefaultSource))

        Private Const RELEASE_VERSION = "2023.3.0.0"

        Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim updates As New List(Of DBUpdate)

                updates.Add(New DBUpdate("Added column to store default source for eRequest forms", RELEASE_VERSION))

                Return updates
            End Get
        End Property

        Private ReadOnly Property Id As String Implements IMigrationMetadata.Id
            Get
                Return "202306220322295_2023_3_6_0_7"
            End Get
        End Property

        Private ReadOnly Property Source As String Implements IMigrationMetadata.Source
            Get
                Return Nothing
            End Get
        End Property

        Private ReadOnly Property Target As String Implements IMigrationMetadata.Target
            Get
                Return Resources.GetString("Target")
            End Get
        End Property

        Public Overrides Sub Up()
            ' Existing rows are filled with 1. So when the table has rows, a Sources row with
            ' SourceID 1 must exist, or adding the foreign key below fails.
            AddColumn("dbo.eRequestForms", "DefaultSourceId", Function(c) c.Int(nullable:=False, defaultValue:=1))
            CreateIndex("dbo.eRequestForms", "DefaultSourceId")
            ' With cascade delete, deleting a Sources row also deletes every eRequest form whose
            ' default source it is.
            AddForeignKey("dbo.eRequestForms", "DefaultSourceId", "dbo.Sources", "SourceID", cascadeDelete:=True)
        End Sub

        Public Overrides Sub Down()
            DropForeignKey("dbo.eRequestForms", "DefaultSourceId", "dbo.Sources")
            DropIndex("dbo.eRequestForms", New String() { "DefaultSourceId" })
            DropColumn("dbo.eRequestForms", "DefaultSourceId")
        End Sub
    End Class
End Namespace
