' Marks a model sync point as an Entity Framework migration that makes no schema change. Up and
' Down are empty, so applying it only records its Id in the migration history. Its Target snapshot
' becomes the model that the next migration is compared with. UpdateDescriptions reports one
' "Model Sync" entry, tagged with RELEASE_VERSION, through IDBUpdate.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources

Namespace Migrations

    <GeneratedCodeAttribute("EntityFramework.Migrations", "6.5.1")> _
    Public NotInheritable Class ModelSyncMigration
        Inherits DbMigration
        Implements IMigrationMetadata, IDBUpdate

        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(ModelSyncMigration))

#Region "7.3 Update - Declare the version of your update here"
        Private Const RELEASE_VERSION As String = "2026.1.0.0"
#End Region

        Private Shadows ReadOnly Property IMigrationMetadata_Id() As String Implements IMigrationMetadata.Id
            Get
                ' Ordering follows this Id rather than RELEASE_VERSION, so this migration runs
                ' according to where the Id sorts.
                Return "202511052130140_2025_4_2_0_1_ModelSync_1"
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Source() As String Implements IMigrationMetadata.Source
            Get
                Return Nothing
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Target() As String Implements IMigrationMetadata.Target
            Get
                ' Target reads the snapshot from this type's embedded resources, so it fails
                ' unless a resource named Target exists.
                Return Resources.GetString("Target")
            End Get
        End Property

#Region "7.4 Update - Describe each item that you added and prefix it with a letter."
        Public ReadOnly Property UpdateDescriptions() As List(Of BrateNo.Common.POCO.DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim descriptions As New List(Of BrateNo.Common.POCO.DBUpdate)
                ' The list holds a single entry that pairs the text with the release version.
                descriptions.Add(New BrateNo.Common.POCO.DBUpdate("Model Sync", RELEASE_VERSION))
                Return descriptions
            End Get
        End Property
#End Region

        Public Overrides Sub Up()
        End Sub

        Public Overrides Sub Down()
        End Sub
    End Class
End Namespace
