' Declares an Entity Framework 6 migration that adds a required boolean column, IsG2GVendor, to
' dbo.eVendors and drops it on Down. It reports the change as one DBUpdate tagged with
' RELEASE_VERSION.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources
Imports BrateNo.Common.POCO

Namespace Migrations
    <GeneratedCode("EntityFramework.Migrations", "6.1.3-40302")>
    Public NotInheritable Class _2018_2_1_1
        Inherits DbMigration
        Implements IMigrationMetadata, IDBUpdate

        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(_2018_2_1_1))

        Const RELEASE_VERSION As String = "2018.2.1.0"

        Private ReadOnly Property IMigrationMetadata_Id As String Implements IMigrationMetadata.Id
            Get
                Return "201801090001045_2018_2_1_1"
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
                    New DBUpdate("Adding IsG2GVendor column to eVendor table.", RELEASE_VERSION)
                }
            End Get
        End Property

        Public Overrides Sub Up()
            ' defaultValue:=False gives the column a default, so rows already in the table receive
            ' False (bit 0 on SQL Server) and the NOT NULL column can be added to a populated
            ' table. New inserts that omit the column also get False.
            AddColumn("dbo.eVendors", "IsG2GVendor", Function(c) c.Boolean(nullable:=False, defaultValue:=False))
        End Sub

        Public Overrides Sub Down()
            ' Dropping the column discards its values, so running Up again resets every vendor to
            ' False.
            DropColumn("dbo.eVendors", "IsG2GVendor")
        End Sub

    End Class
End Namespace
