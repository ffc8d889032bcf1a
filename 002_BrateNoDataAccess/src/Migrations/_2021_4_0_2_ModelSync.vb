' Records a migration that changes no schema, since Up and Down are both empty. When it is
' applied, EF still writes its Id and Target model to the migration history. Later model
' comparisons then start from this snapshot rather than an earlier one. Its DBUpdate note is the
' plain label "Model Sync".
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports BrateNo.Common.POCO

Namespace Migrations
<GeneratedCode("EntityFramework.Migrations", "6.4.0")>
Public NotInheritable Class _2021_4_0_2_ModelSync
        Inherits DbMigration
    Implements IMigrationMetadata
    Implements IDBUpdate


    Private Const RELEASE_VERSION As String = "2021.4.0.0"
    ReadOnly Resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(_2021_4_0_2_ModelSync))

    Private ReadOnly Property IMigrationMetadata_Id() As String Implements IMigrationMetadata.Id
        Get
            ' This Id sorts just after the one in _2021_4_0_1, so this snapshot comes after that
            ' column change.
            Return "202107211933573_2021_4_0_2_ModelSync"
        End Get
    End Property

    Private ReadOnly Property IMigrationMetadata_Source() As String Implements IMigrationMetadata.Source
        Get
            ' No source model is given; only Target carries a snapshot.
            Return Nothing
        End Get
    End Property

    Private ReadOnly Property IMigrationMetadata_Target() As String Implements IMigrationMetadata.Target
        Get
            Return Resources.GetString("Target")
        End Get
    End Property

    Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
        Get
            Return New List(Of DBUpdate) From {
                New DBUpdate("Model Sync", RELEASE_VERSION)
            }
        End Get
    End Property
    ''' <summary>
    ''' Nothing runs against the database; applying this step only adds a history entry.
    ''' </summary>
    Public Overrides Sub Up()
    End Sub

    Public Overrides Sub Down()
    End Sub
End Class
End Namespace
