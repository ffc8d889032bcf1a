' Records a second migration that changes no schema, placed after _2021_4_0_2_ModelSync. Up and
' Down are empty, so applying it only stores its Id and Target model in EF's migration history.
' That snapshot becomes the base for the next model comparison. Its DBUpdate note carries the
' label "Model Sync 2" under the shared RELEASE_VERSION.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports BrateNo.Common.POCO

Namespace Migrations
<GeneratedCode("EntityFramework.Migrations", "6.4.0")>
Public NotInheritable Class _2021_4_0_2_ModelSync2
    Inherits DbMigration
    Implements IMigrationMetadata
    Implements IDBUpdate


    Private Const RELEASE_VERSION As String = "2021.4.0.0"
    ReadOnly Resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(_2021_4_0_2_ModelSync2))

    Private ReadOnly Property IMigrationMetadata_Id() As String Implements IMigrationMetadata.Id
        Get
            ' This Id must sort after _2021_4_0_2_ModelSync's Id, or EF would apply the two
            ' snapshots in the wrong order.
            Return "202107211942280_2021_4_0_2_ModelSync2"
        End Get
    End Property

    Private ReadOnly Property IMigrationMetadata_Source() As String Implements IMigrationMetadata.Source
        Get
            Return Nothing
        End Get
    End Property

    Private ReadOnly Property IMigrationMetadata_Target() As String Implements IMigrationMetadata.Target
        Get
            ' When the resource entry is found, this is the model EF treats as current after this
            ' step.
            Return Resources.GetString("Target")
        End Get
    End Property

    Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
        Get
            Return New List(Of DBUpdate) From {
                New DBUpdate("Model Sync 2", RELEASE_VERSION)
            }
        End Get
    End Property
    Public Overrides Sub Up()
    End Sub

    Public Overrides Sub Down()
    End Sub
End Class
End Namespace
