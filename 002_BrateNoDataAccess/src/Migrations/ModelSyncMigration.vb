' Records a model snapshot without changing the schema. Up and Down are empty, so applying or
' reverting this migration only affects the stored Target model in the migration history. Like the
' schema-changing migrations, it still reports a description through IDBUpdate.
Imports System.Data.Entity.Migrations
Imports System.Resources

Namespace Migrations
    <System.CodeDom.Compiler.GeneratedCode("EntityFramework.Migrations", "6.4.4")>
    Public NotInheritable Class ModelSyncMigration
        Inherits DbMigration
        Implements Infrastructure.IMigrationMetadata, IDBUpdate

        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(ModelSyncMigration))

        Const RELEASE_VERSION As String = "2023.2.0.0"

#Region " IDBUpdate Implementation "

        Public ReadOnly Property UpdateDescriptions As System.Collections.Generic.List(Of Common.POCO.DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim updateInfo As New List(Of Common.POCO.DBUpdate)
                ' The list is built afresh on each read, so a caller can change the returned list
                ' without affecting later reads.
                updateInfo.Add(New Common.POCO.DBUpdate("Model sync.", RELEASE_VERSION))
                Return updateInfo
            End Get
        End Property

#End Region

        Private ReadOnly Property IMigrationMetadata_Id As String Implements Infrastructure.IMigrationMetadata.Id
            Get
                Return "202302251727480_2023_2_4_10"
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Source As String Implements Infrastructure.IMigrationMetadata.Source
            Get
                Return Nothing
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Target As String Implements Infrastructure.IMigrationMetadata.Target
            Get
                ' Target is the serialized model that EF compares against the current model, and
                ' here it is all this migration contributes.
                Return Resources.GetString("Target")
            End Get
        End Property

        Public Overrides Sub Up()

        End Sub

        Public Overrides Sub Down()

        End Sub

    End Class
End Namespace
