' Adds two required boolean flags, OverrideCharges and NoCharges, to dbo.ReceiptItems, and Down
' drops them again in reverse order. Existing receipt items are kept, because the table is not
' emptied first. As elsewhere, the metadata properties serve Entity Framework and
' UpdateDescriptions serves the program's own update listing.
Imports System.Data.Entity.Migrations

Namespace Migrations
<System.CodeDom.Compiler.GeneratedCode("EntityFramework.Migrations", "6.2.0-61023")>
Public NotInheritable Class AddReceiptItemCharges
    Inherits DbMigration
    Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata
    Implements IDBUpdate

    Private ReadOnly Resources As New System.Resources.ResourceManager(GetType(AddReceiptItemCharges))

    Private Const RELEASE_VERSION As String = "2019.2.0.0"
    Public ReadOnly Property UpdateDescriptions As List(Of Common.POCO.DBUpdate) Implements IDBUpdate.UpdateDescriptions
        Get
            ' A new list with a single entry is built on every read of the property.
            Dim descriptions As New List(Of Common.POCO.DBUpdate)
            descriptions.Add(New Common.POCO.DBUpdate("Added fields to better identify nonstandard receipt items.", RELEASE_VERSION))
            Return descriptions
        End Get
    End Property
    Private ReadOnly Property System_Data_Entity_Migrations_Infrastructure_IMigrationMetadata_Id() As String Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata.Id
        Get
            ' Entity Framework records this Id as applied after Up, and Down removes that record,
            ' so it must not change once deployed.
            Return "201902181911375_2019_2_4_2"
        End Get
    End Property

    Private ReadOnly Property System_Data_Entity_Migrations_Infrastructure_IMigrationMetadata_Source() As String Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata.Source
        Get
            Return Nothing
        End Get
    End Property

    Private ReadOnly Property System_Data_Entity_Migrations_Infrastructure_IMigrationMetadata_Target() As String Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata.Target
        Get
            Return Resources.GetString("Target")
        End Get
    End Property

    Public Overrides Sub Up()
        ' Both columns are non-null, so after this runs every receipt item holds a value for each
        ' flag.
        AddColumn("dbo.ReceiptItems", "OverrideCharges", Function(c) c.Boolean(nullable:=False))
        AddColumn("dbo.ReceiptItems", "NoCharges", Function(c) c.Boolean(nullable:=False))
    End Sub

    Public Overrides Sub Down()
        ' Columns are removed in the reverse of the order Up added them.
        DropColumn("dbo.ReceiptItems", "NoCharges")
        DropColumn("dbo.ReceiptItems", "OverrideCharges")
    End Sub

End Class
End Namespace
