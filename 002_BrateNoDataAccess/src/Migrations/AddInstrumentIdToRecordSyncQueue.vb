' Adds a required integer InstrumentId column to dbo.RecordSyncQueue, and Down removes it again.
' Unlike the department and document number migrations, this one keeps the queue's existing rows,
' because the new column carries a default.
Imports System.Data.Entity.Migrations

Namespace Migrations
<System.CodeDom.Compiler.GeneratedCode("EntityFramework.Migrations", "6.2.0-61023")>
Public NotInheritable Class AddInstrumentIdToRecordSyncQueue
    Inherits DbMigration
    Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata
    Implements IDBUpdate

    Private ReadOnly Resources As New System.Resources.ResourceManager(GetType(AddInstrumentIdToRecordSyncQueue))

    Private Const RELEASE_VERSION As String = "2019.3.0.0"
    Public ReadOnly Property UpdateDescriptions As List(Of Common.POCO.DBUpdate) Implements IDBUpdate.UpdateDescriptions
        Get
            Dim descriptions As New List(Of Common.POCO.DBUpdate)
            descriptions.Add(New Common.POCO.DBUpdate("Adding InstrumentID to RecordSyncQueue Table", RELEASE_VERSION))
            Return descriptions
        End Get
    End Property
    Private ReadOnly Property System_Data_Entity_Migrations_Infrastructure_IMigrationMetadata_Id() As String Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata.Id
        Get
            ' Entity Framework sorts migrations by this Id string, so its leading digits decide
            ' where this one runs relative to the other RecordSyncQueue changes.
            Return "201904182247001_2019_3_2_1"
        End Get
    End Property

    Private ReadOnly Property System_Data_Entity_Migrations_Infrastructure_IMigrationMetadata_Source() As String Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata.Source
        Get
            ' Returning Nothing supplies no source model snapshot for this migration.
            Return Nothing
        End Get
    End Property

    Private ReadOnly Property System_Data_Entity_Migrations_Infrastructure_IMigrationMetadata_Target() As String Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata.Target
        Get
            Return Resources.GetString("Target")
        End Get
    End Property

    Public Overrides Sub Up()
        ' defaultValue:=0 gives every existing row an InstrumentId of 0 and becomes the column's
        ' database default. Inserts that omit the column therefore still satisfy the non-null
        ' rule.
        AddColumn("dbo.RecordSyncQueue", "InstrumentId", Function(c) c.Int(nullable:=False, defaultValue:=0))
    End Sub

    Public Overrides Sub Down()
        DropColumn("dbo.RecordSyncQueue", "InstrumentId")
    End Sub

End Class
End Namespace
