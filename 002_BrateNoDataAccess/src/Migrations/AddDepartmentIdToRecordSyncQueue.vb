' Empties dbo.RecordSyncQueue, then adds a required DepartmentID column with an index and a
' foreign key to dbo.Departments.DeptID. Entity Framework runs Up when migrating forward past this
' migration's Id and Down when rolling back past it. UpdateDescriptions separately gives a
' readable summary tagged with the release string.
Imports System.Data.Entity.Migrations

Namespace Migrations
<System.CodeDom.Compiler.GeneratedCode("EntityFramework.Migrations", "6.2.0-61023")>
Public NotInheritable Class AddDepartmentIdToRecordSyncQueue
    Inherits DbMigration
    Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata
    Implements IDBUpdate

    ''' <summary>
    ''' Reads the resources compiled for this class; the Target getter takes the stored model
    ''' snapshot from it under the key "Target".
    ''' </summary>
    Private ReadOnly Resources As New System.Resources.ResourceManager(GetType(AddDepartmentIdToRecordSyncQueue))

    Private Const RELEASE_VERSION As String = "2019.2.0.0"
    Public ReadOnly Property UpdateDescriptions As List(Of Common.POCO.DBUpdate) Implements IDBUpdate.UpdateDescriptions
        Get
            Dim descriptions As New List(Of Common.POCO.DBUpdate)
            descriptions.Add(New Common.POCO.DBUpdate("Added departmentID to RecordSyncQueue Table", RELEASE_VERSION))
            Return descriptions
        End Get
    End Property
    Private ReadOnly Property System_Data_Entity_Migrations_Infrastructure_IMigrationMetadata_Id() As String Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata.Id
        Get
            Return "201903131846062_2019_2_6_4"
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
        ' Emptying the queue first leaves no existing row without a department when the non-null
        ' column and foreign key arrive. The queued entries are discarded, and Down does not bring
        ' them back.
        Sql("TRUNCATE TABLE DBO.RecordSyncQueue")
        AddColumn("dbo.RecordSyncQueue", "DepartmentID", Function(c) c.Int(nullable:=False))
        CreateIndex("dbo.RecordSyncQueue", "DepartmentID")
        AddForeignKey("dbo.RecordSyncQueue", "DepartmentID", "dbo.Departments", "DeptID")
        ' NOCHECK keeps the constraint defined but stops SQL Server enforcing it on later inserts
        ' and updates. It must run after AddForeignKey, because it refers to that constraint by
        ' the name written out here.
        Sql("ALTER TABLE dbo.RecordSyncQueue NOCHECK CONSTRAINT [FK_dbo.RecordSyncQueue_dbo.Departments_DepartmentID]")
    End Sub

    Public Overrides Sub Down()
        ' The key and index go before the column because SQL Server will not drop a column that
        ' they still use.
        DropForeignKey("dbo.RecordSyncQueue", "DepartmentID", "dbo.Departments")
        DropIndex("dbo.RecordSyncQueue", New String() {"DepartmentID"})
        DropColumn("dbo.RecordSyncQueue", "DepartmentID")
    End Sub

End Class
End Namespace
