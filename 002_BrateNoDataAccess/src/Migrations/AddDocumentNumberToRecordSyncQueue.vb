' Empties dbo.RecordSyncQueue and then adds a required DocumentNumber string column to it, while
' Down only drops that column again. Like its neighbours, it pairs the Entity Framework metadata
' with a one-entry UpdateDescriptions list.
Imports System.Data.Entity.Migrations

Namespace Migrations
<System.CodeDom.Compiler.GeneratedCode("EntityFramework.Migrations", "6.2.0-61023")>
Public NotInheritable Class AddDocumentNumberToRecordSyncQueue
    Inherits DbMigration
    Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata
    Implements IDBUpdate

    Private ReadOnly Resources As New System.Resources.ResourceManager(GetType(AddDocumentNumberToRecordSyncQueue))

    ''' <summary>
    ''' Each DBUpdate built by UpdateDescriptions carries this release string next to its text.
    ''' </summary>
    Private Const RELEASE_VERSION As String = "2019.3.0.0"
    Public ReadOnly Property UpdateDescriptions As List(Of Common.POCO.DBUpdate) Implements IDBUpdate.UpdateDescriptions
        Get
            Dim descriptions As New List(Of Common.POCO.DBUpdate)
            descriptions.Add(New Common.POCO.DBUpdate("Added document number to RecordSyncQueue Table", RELEASE_VERSION))
            Return descriptions
        End Get
    End Property
    Private ReadOnly Property System_Data_Entity_Migrations_Infrastructure_IMigrationMetadata_Id() As String Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata.Id
        Get
            Return "201903262159493_2019_3_1_0"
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
        ' Truncating first leaves no rows that would need a value for the non-null column, which
        ' is added without a default. Down does not restore the removed queue entries.
        Sql("TRUNCATE TABLE DBO.RecordSyncQueue")
        ' String() with no length given maps to an unbounded Unicode column on SQL Server.
        AddColumn("dbo.RecordSyncQueue", "DocumentNumber", Function(c) c.String(nullable:=False))
    End Sub

    Public Overrides Sub Down()
        DropColumn("dbo.RecordSyncQueue", "DocumentNumber")
    End Sub

End Class
End Namespace
