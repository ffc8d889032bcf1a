' Renames the IsLookup column of eRequestPDFFields to AutoLookup, and renames it back on rollback.
' It follows the same IDBUpdate description and metadata pattern as the other migrations. It must
' run after the migration that created IsLookup, and EF enforces that order through the Id values.
Imports System.Data.Entity.Migrations
Imports System.Resources

Namespace Migrations
    <System.CodeDom.Compiler.GeneratedCode("EntityFramework.Migrations", "6.4.4")>
    Public NotInheritable Class RenameIsLookupColumn
        Inherits DbMigration
        Implements Infrastructure.IMigrationMetadata, IDBUpdate

        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(RenameIsLookupColumn))

        Const RELEASE_VERSION As String = "2023.2.0.0"

#Region " IDBUpdate Implementation "

        Public ReadOnly Property UpdateDescriptions As System.Collections.Generic.List(Of Common.POCO.DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim updateInfo As New List(Of Common.POCO.DBUpdate)
                updateInfo.Add(New Common.POCO.DBUpdate("Renamed column in eRequestPDFFields.", RELEASE_VERSION))
                Return updateInfo
            End Get
        End Property

#End Region

        Private ReadOnly Property IMigrationMetadata_Id As String Implements Infrastructure.IMigrationMetadata.Id
            Get
                ' EF orders migrations by this Id, so it has to stay later than the Id of the
                ' migration that adds IsLookup, or the rename would target a column that does not
                ' exist yet.
                Return "202302251805174_2023_2_4_11"
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Source As String Implements Infrastructure.IMigrationMetadata.Source
            Get
                Return Nothing
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Target As String Implements Infrastructure.IMigrationMetadata.Target
            Get
                Return Resources.GetString("Target")
            End Get
        End Property

        Public Overrides Sub Up()
            ' No schema is given, so EF uses the default dbo, and only the name changes while the
            ' type, nullability and default stay as Up of the earlier migration set them.
            RenameColumn("eRequestPDFFields", "IsLookup", "AutoLookup")
        End Sub

        Public Overrides Sub Down()
            RenameColumn("eRequestPDFFields", "AutoLookup", "IsLookup")
        End Sub

    End Class
End Namespace
