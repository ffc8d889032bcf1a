' Replaces the single ItemID column of dbo.RecordSyncQueue with a required DocumentID and an
' optional ImageID. Up adds both new columns before dropping the old one. Down reverses this by
' re-adding ItemID and then removing the two new columns. Neither direction copies values between
' the old and new columns.
Imports System.Data.Entity.Migrations

Namespace Migrations
<System.CodeDom.Compiler.GeneratedCode("EntityFramework.Migrations", "6.2.0-61023")>
Public NotInheritable Class AddDocumentAndImageIdColumns
    Inherits DbMigration
    Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata
    Implements IDBUpdate

    Private ReadOnly Resources As New System.Resources.ResourceManager(GetType(AddDocumentAndImageIdColumns))

    Private Const RELEASE_VERSION As String = "2019.2.0.0"
    Public ReadOnly Property UpdateDescriptions As List(Of Common.POCO.DBUpdate) Implements IDBUpdate.UpdateDescriptions
        Get
            Dim descriptions As New List(Of Common.POCO.DBUpdate)
            descriptions.Add(New Common.POCO.DBUpdate("Added separate document and image fields to record sync queue table", RELEASE_VERSION))
            Return descriptions
        End Get
    End Property
    Private ReadOnly Property System_Data_Entity_Migrations_Infrastructure_IMigrationMetadata_Id() As String Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata.Id
        Get
            ' Entity Framework orders migrations by this Id and records it in its history table
            ' once Up has run, so it must stay unique and unchanged after deployment.
            Return "201903070004529_2019_2_6_1"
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
        AddColumn("dbo.RecordSyncQueue", "DocumentID", Function(c) c.Int(nullable:=False))
        ' Int() with no arguments leaves the column nullable, so a queue row may carry no image.
        AddColumn("dbo.RecordSyncQueue", "ImageID", Function(c) c.Int())
        ' Any ItemID values are lost here, and the ItemID column that Down recreates starts
        ' without them.
        DropColumn("dbo.RecordSyncQueue", "ItemID")
    End Sub

    Public Overrides Sub Down()
        AddColumn("dbo.RecordSyncQueue", "ItemID", Function(c) c.Int(nullable:=False))
        DropColumn("dbo.RecordSyncQueue", "ImageID")
        DropColumn("dbo.RecordSyncQueue", "DocumentID")
    End Sub

End Class
End Namespace
