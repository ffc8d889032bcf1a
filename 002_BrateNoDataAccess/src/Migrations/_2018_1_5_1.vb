' Declares an Entity Framework 6 migration with empty Up and Down. Applying it writes only a
' history row holding its Id and the Target snapshot, and reverting it removes that row without
' touching any table. UpdateDescriptions reports one DBUpdate tagged with RELEASE_VERSION.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources
Imports BrateNo.Common.POCO

Namespace Migrations
    <GeneratedCode("EntityFramework.Migrations", "6.1.3-40302")>
    Public NotInheritable Class _2018_1_5_1
        Inherits DbMigration
        Implements IMigrationMetadata, IDBUpdate

        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(_2018_1_5_1))

        Const RELEASE_VERSION As String = "2018.1.5.0"

        Private ReadOnly Property IMigrationMetadata_Id As String Implements IMigrationMetadata.Id
            Get
                Return "201711271831310_2018_1_5_1"
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Source As String Implements IMigrationMetadata.Source
            Get
                Return Nothing
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Target As String Implements IMigrationMetadata.Target
            Get
                ' Target is the compressed model snapshot that Entity Framework compares against
                ' the current code model when it checks for pending changes or scaffolds the next
                ' migration.
                Return Resources.GetString("Target")
            End Get
        End Property

        Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                ' Each read returns a newly built one-item list.
                Return New List(Of DBUpdate) From {
                    New DBUpdate("Fixing migration for new emailsignature column", RELEASE_VERSION)
                }
            End Get
        End Property

        Public Overrides Sub Up()
        End Sub

        Public Overrides Sub Down()
        End Sub

    End Class
End Namespace
