' Declares an Entity Framework 6 migration with empty Up and Down, so applying or reverting it
' only adds or removes its history row with the Id and Target snapshot. One DBUpdate tagged with
' RELEASE_VERSION describes it.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources
Imports BrateNo.Common.POCO

Namespace Migrations
    <GeneratedCode("EntityFramework.Migrations", "6.1.3-40302")>
    Public NotInheritable Class _2018_2_4_1
        Inherits DbMigration
        Implements IMigrationMetadata, IDBUpdate

        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(_2018_2_4_1))

        Const RELEASE_VERSION As String = "2018.2.4.0"

        Private ReadOnly Property IMigrationMetadata_Id As String Implements IMigrationMetadata.Id
            Get
                ' This Id sorts after _2018_2_1_1's and before _2018_2_6's, which fixes where
                ' Entity Framework runs this migration in the sequence.
                Return "201802082214544_2018_2_4_1"
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Source As String Implements IMigrationMetadata.Source
            Get
                Return Nothing
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Target As String Implements IMigrationMetadata.Target
            Get
                Return Resources.GetString("Target")
            End Get
        End Property

        Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                ' Each read builds a new one-item list.
                Return New List(Of DBUpdate) From {
                    New DBUpdate("Fixing Add Receipt shortcut security key", RELEASE_VERSION)
                }
            End Get
        End Property

        Public Overrides Sub Up()
        End Sub

        Public Overrides Sub Down()
        End Sub

    End Class
End Namespace
