' Entity Framework migration that adds a required phone text column to Receipts and removes it on
' Down, with the usual metadata for EF and a single IDBUpdate description for the application.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Resources
Imports BrateNo.Common.POCO
Namespace Migrations
    <GeneratedCode("EntityFramework.Migrations", "6.4.4")>
    Public NotInheritable Class AddReceiptCustomerPhoneMigration
        Inherits DbMigration
        Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata, IDBUpdate
        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(AddReceiptCustomerPhoneMigration))
        Private ReadOnly Property Id As String Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata.Id
            Get
                Return "202305151457038_2023_3_3_0_3"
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
        ''' <summary>
        ''' Release string attached to the description in UpdateDescriptions; neither Up nor Down
        ''' uses it.
        ''' </summary>
        Private Const RELEASE_VERSION As String = "2023.3.0.0"

        Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim updateList As List(Of DBUpdate) = New List(Of DBUpdate)
                updateList.Add(New DBUpdate("Added CustomerPhone column to Receipts table.", RELEASE_VERSION))
                Return updateList
            End Get
        End Property
        Public Overrides Sub Up()
            ' The positional arguments make the column non-nullable with a 14-character limit; the
            ' empty-string default fills existing receipts, so a NOT NULL column can be added to a
            ' table that already has rows.
            AddColumn("dbo.Receipts", "CustomerPhone", Function(c) c.String(False, 14, defaultValue:=""))

        End Sub
        Public Overrides Sub Down()
            ' Down drops the column together with any phone numbers stored in it.
            DropColumn("dbo.Receipts", "CustomerPhone")
        End Sub
    End Class
End Namespace
