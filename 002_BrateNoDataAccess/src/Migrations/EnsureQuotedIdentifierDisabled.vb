' Applying or reverting this migration runs no schema operations, because Up and Down are empty.
' It changes only EF's migration history and stored model, while UpdateDescriptions still reports
' its text with RELEASE_VERSION.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources
Imports BrateNo.Common.POCO

Namespace Migrations

    <GeneratedCodeAttribute("EntityFramework.Migrations", "6.4.4")> _
    Public NotInheritable Class EnsureQuotedIdentifierDisabled
        Inherits DbMigration
        Implements IMigrationMetadata, IDBUpdate

        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(EnsureQuotedIdentifierDisabled))
        Const RELEASE_VERSION As String = "2024.3.0.0"

        Private ReadOnly Property IMigrationMetadata_Id() As String Implements IMigrationMetadata.Id
            Get
                ' EF sorts by this Id, which places this step after AddSyncBatchFromDateColumns.
                Return "202405211625396_2024_3_4_0_1"
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Source() As String Implements IMigrationMetadata.Source
            Get
                Return Nothing
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Target() As String Implements IMigrationMetadata.Target
            Get
                ' The Target snapshot is the only model-related data this migration contributes,
                ' because no operations run.
                Return Resources.GetString("Target")
            End Get
        End Property

        ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim updates As List(Of DBUpdate) = New List(Of DBUpdate)()
                updates.Add(New DBUpdate($"Ensuring the QUOTED_IDENTIFIER option is disabled.", RELEASE_VERSION))

                Return updates

            End Get
        End Property

        ''' <summary>
        ''' When the migration is applied, EF still writes a history row for this Id, and Down
        ''' removes it.
        ''' </summary>
        Public Overrides Sub Up()
        End Sub

        Public Overrides Sub Down()
        End Sub
    End Class
End Namespace
