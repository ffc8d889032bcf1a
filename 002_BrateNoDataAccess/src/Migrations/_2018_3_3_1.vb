' Declares an Entity Framework 6 migration that adds a required SelectionName column to
' dbo.Customers and drops it again on Down. It reports the change as one DBUpdate tagged with
' RELEASE_VERSION.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources
Imports BrateNo.Common.POCO

Namespace Migrations
    <GeneratedCode("EntityFramework.Migrations", "6.2.0-61023")>
    Public NotInheritable Class _2018_3_3_1
        Inherits DbMigration
        Implements IMigrationMetadata, IDBUpdate

        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(_2018_3_3_1))

        Const RELEASE_VERSION As String = "2018.3.3.0"

        Private ReadOnly Property IMigrationMetadata_Id As String Implements IMigrationMetadata.Id
            Get
                ' This Id sorts after _2018_2_6's, so Entity Framework applies this migration
                ' after that one.
                Return "201804301651380_2018_3_3_1"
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
                Return New List(Of DBUpdate) From {
                    New DBUpdate("Add SelectionName to Customers table and populate.", RELEASE_VERSION)
                }
            End Get
        End Property

        Public Overrides Sub Up()
            ' On SQL Server, unicode:=False with maxLength 100 gives varchar(100), and
            ' nullable:=False means every customer row must hold a value.
            AddColumn("dbo.Customers", "SelectionName", Function(c) c.String(nullable:=False, maxLength:=100, unicode:=False))
        End Sub

        Public Overrides Sub Down()
            ' Dropping the column deletes its stored values, which Up does not recreate.
            DropColumn("dbo.Customers", "SelectionName")
        End Sub

    End Class
End Namespace
