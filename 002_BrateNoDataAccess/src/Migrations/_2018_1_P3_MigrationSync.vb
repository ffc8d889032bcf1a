' Declares an Entity Framework 6 migration with empty Up and Down that exists only to store a
' fresh Target model snapshot in the history table. Unlike its neighbours it implements only
' IMigrationMetadata, so it supplies no DBUpdate descriptions and needs no POCO import.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources

Namespace Migrations
    <GeneratedCode("EntityFramework.Migrations", "6.1.3-40302")>
    Public NotInheritable Class _2018_1_P3_MigrationSync
        Inherits DbMigration
        Implements IMigrationMetadata

        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(_2018_1_P3_MigrationSync))

        Private ReadOnly Property IMigrationMetadata_Id As String Implements IMigrationMetadata.Id
            Get
                Return "201801292047495_2018_1_P3_MigrationSync"
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Source As String Implements IMigrationMetadata.Source
            Get
                Return Nothing
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Target As String Implements IMigrationMetadata.Target
            Get
                ' The snapshot read here becomes the baseline that Entity Framework compares the
                ' code model against for later migrations.
                Return Resources.GetString("Target")
            End Get
        End Property

        Public Overrides Sub Up()
        End Sub

        Public Overrides Sub Down()
        End Sub
    End Class
End Namespace
