' Adds two helper-image flag columns to WorkflowSchemas and removes them again on rollback. Entity
' Framework orders this migration by its Id, just after the P2 migration and before P5.
' UpdateDescriptions gives a single readable summary of the change, tagged with the patch string.
Imports BrateNo.Common.POCO
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources
Namespace Migrations
    <GeneratedCode("EntityFramework.Migrations", "6.1.3-40302")>
    Public NotInheritable Class _2017_3_P3
        Inherits DbMigration
        Implements IMigrationMetadata
        Implements IDBUpdate

        Private ReadOnly Resources As New ResourceManager(GetType(_2017_3_P3))

        Private Const PATCH_VERSION As String = "2017.3 P3"

        Private ReadOnly Property IMigrationMetadata_Id() As String Implements IMigrationMetadata.Id
            Get
                Return "201707012101430_2017_3_P3"
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Source() As String Implements IMigrationMetadata.Source
            Get
                Return Nothing
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Target() As String Implements IMigrationMetadata.Target
            Get
                Return Resources.GetString("Target")
            End Get
        End Property

        ''' <summary>
        ''' Gets a list of updates in this particular migration
        ''' </summary>
        ''' <returns></returns>
        Public ReadOnly Property UpdateDescriptions() As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                ' A new list with new entries is built on every read, so a caller that changes the
                ' returned list does not affect later reads.
                Dim Updates = New List(Of DBUpdate)
                Updates.Add(New DBUpdate("Adding new columns to WorkflowSchemas for additional helper image functionality", PATCH_VERSION))

                Return Updates
            End Get
        End Property

        Public Overrides Sub Up()
            ' Both columns are NOT NULL with default False, so every existing WorkflowSchemas row
            ' starts with both options off, and inserts that omit them get False too.
            AddColumn("dbo.WorkflowSchemas", "HelperSameBookPageAsParent", Function(c) c.Boolean(nullable:=False, defaultValue:=False))
            AddColumn("dbo.WorkflowSchemas", "HelperIndexFileNumberOnParent", Function(c) c.Boolean(nullable:=False, defaultValue:=False))
        End Sub

        Public Overrides Sub Down()
            ' Drops the columns in the reverse of the order in which Up added them.
            DropColumn("dbo.WorkflowSchemas", "HelperIndexFileNumberOnParent")
            DropColumn("dbo.WorkflowSchemas", "HelperSameBookPageAsParent")
        End Sub

    End Class
End Namespace
