' Adds a non-nullable IsMobileHome flag to title liens as an Entity Framework 6 migration that
' also reports a release note through IDBUpdate. EF uses the Id and Target metadata to record the
' step, then runs Up to add the column or Down to drop it.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports BrateNo.Common.POCO

Namespace Migrations
    <GeneratedCode("EntityFramework.Migrations", "6.4.4")>
    Public NotInheritable Class AddTitleLienMobileHomeFlag
        Inherits DbMigration
        Implements IMigrationMetadata
        Implements IDBUpdate

        Private ReadOnly Resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(AddTitleLienMobileHomeFlag))
        Private Const RELEASE_VERSION As String = "2023.1.0.0"

        Private ReadOnly Property IMigrationMetadata_Id() As String Implements IMigrationMetadata.Id
            Get
                Return "202211212048550_2023_1_4_1"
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
        ''' Each DBUpdate pairs a readable change note with RELEASE_VERSION, and this migration
        ''' contributes exactly one.
        ''' </summary>
        ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim updates As New List(Of DBUpdate)
                updates.Add(New DBUpdate("Added bit to Title Liens to track mobile home titles.",
                                    RELEASE_VERSION))
                Return updates
            End Get
        End Property

        Public Overrides Sub Up()
            ' The False default fills the column for rows that already exist, which lets it be
            ' declared non-nullable on a populated table.
            AddColumn("dbo.TitleLiens", "IsMobileHome", Function(c) c.Boolean(nullable:=False, defaultValue:=False))
        End Sub

        Public Overrides Sub Down()
            ' Dropping the column discards any flags set since Up ran.
            DropColumn("dbo.TitleLiens", "IsMobileHome")
        End Sub
    End Class
End Namespace
