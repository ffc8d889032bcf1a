' Entity Framework migration that widens the Receipts phone column from 14 to 50 characters and
' narrows it back on Down, alongside the metadata EF needs and one IDBUpdate description.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Resources
Imports BrateNo.Common.POCO
Namespace Migrations
    <GeneratedCode("EntityFramework.Migrations", "6.4.4")>
    Public NotInheritable Class WidenReceiptCustomerPhoneMigration
        Inherits DbMigration
        Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata, IDBUpdate
        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(WidenReceiptCustomerPhoneMigration))
        Private ReadOnly Property Id As String Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata.Id
            Get
                ' The timestamp in this id sorts after the one in the migration that adds
                ' CustomerPhone, so EF applies that one first, as AlterColumn needs an existing
                ' column.
                Return "202305151607013_2023_3_3_0_4"
            End Get
        End Property
        Private ReadOnly Property Source As String Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata.Source
            Get
                Return Nothing
            End Get
        End Property
        Private ReadOnly Property Target As String Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata.Target
            Get
                Return Resources.GetString("Target")
            End Get
        End Property
        Private Const RELEASE_VERSION As String = "2023.3.0.0"

        Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim updateList As List(Of DBUpdate) = New List(Of DBUpdate)
                updateList.Add(New DBUpdate("Increase width of CustomerPhone column in Receipts table.", RELEASE_VERSION))
                Return updateList
            End Get
        End Property
        Public Overrides Sub Up()
            ' AlterColumn restates the whole definition, so nullability and the empty-string
            ' default are repeated here; only the maximum length changes, from 14 to 50.
            AlterColumn("dbo.Receipts", "CustomerPhone", Function(c) c.String(False, 50, defaultValue:=""))
        End Sub
        Public Overrides Sub Down()
            ' Narrowing back to 14 can only succeed when no stored value is longer than 14
            ' characters; a 20-character number saved after Up would block it.
            AlterColumn("dbo.Receipts", "CustomerPhone", Function(c) c.String(False, 14, defaultValue:=""))
        End Sub
    End Class
End Namespace
