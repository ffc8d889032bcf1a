' Declares an Entity Framework 6 migration that changes dbo.ePackageHistory.UserID to a required
' int and turns it back into a string column on Down. It reports the change as one DBUpdate tagged
' with RELEASE_VERSION.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources
Imports BrateNo.Common.POCO

Namespace Migrations
    <GeneratedCode("EntityFramework.Migrations", "6.2.0-61023")>
    Public NotInheritable Class _2018_2_6
        Inherits DbMigration
        Implements IMigrationMetadata, IDBUpdate

        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(_2018_2_6))

        Const RELEASE_VERSION As String = "2018.2.6.0"

        Private ReadOnly Property IMigrationMetadata_Id As String Implements IMigrationMetadata.Id
            Get
                Return "201803261608573_2018_2_6"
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
                    New DBUpdate("Updating ePackageHistoryId data type in model to match database.", RELEASE_VERSION)
                }
            End Get
        End Property

        Public Overrides Sub Up()
            ' AlterColumn makes SQL Server convert each existing UserID value to int. A value that
            ' cannot convert, or a NULL under the new NOT NULL rule, makes the statement fail, and
            ' the migration with it.
            AlterColumn("dbo.ePackageHistory", "UserID", Function(c) c.Int(nullable:=False))
        End Sub

        Public Overrides Sub Down()
            ' c.String() with no length or unicode setting maps to nvarchar(max) on SQL Server,
            ' which can hold every int value, so reverting keeps the stored numbers as text.
            AlterColumn("dbo.ePackageHistory", "UserID", Function(c) c.String())
        End Sub
    End Class
End Namespace
