' Declares an Entity Framework 6 migration that performs no schema operations. Up and Down are
' empty, so its only effect is recording its Id and Target snapshot in the history table. One
' DBUpdate, tagged with RELEASE_VERSION, describes it to IDBUpdate readers.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources
Imports BrateNo.Common.POCO

Namespace Migrations
    <GeneratedCode("EntityFramework.Migrations", "6.1.3-40302")>
    Public NotInheritable Class _2018_1_5_2
        Inherits DbMigration
        Implements IMigrationMetadata, IDBUpdate

        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(_2018_1_5_2))

        Const RELEASE_VERSION As String = "2018.1.5.0"

        Private ReadOnly Property IMigrationMetadata_Id As String Implements IMigrationMetadata.Id
            Get
                ' This Id sorts as a string just before _2018_1_P3's Id, which differs only in its
                ' last digit, so Entity Framework applies this migration first.
                Return "201801031702364_2018_1_5_2"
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
                ' The returned list is rebuilt on every read.
                Return New List(Of DBUpdate) From {
                    New DBUpdate("Fixing migration for column adjustments in ServerInfo table.", RELEASE_VERSION)
                }
            End Get
        End Property

        Public Overrides Sub Up()
        End Sub

        Public Overrides Sub Down()
        End Sub

    End Class
End Namespace
