' Makes HistoricalIndexRecordSyncQueue.DateTimeStamp non-nullable and gives it a server-side
' default of GETDATE(). It follows the same metadata pattern as the other migrations: an ordering
' Id, a Target model from embedded resources, and a one-line DBUpdate note.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports BrateNo.Common.POCO

Namespace Migrations
<GeneratedCode("EntityFramework.Migrations", "6.4.0")>
Public NotInheritable Class _2021_4_0_1
    Inherits DbMigration
    Implements IMigrationMetadata
    Implements IDBUpdate


    ''' <summary>
    ''' The other 2021.4 migrations in this folder use the same release string, so their notes group
    ''' under one release.
    ''' </summary>
    Private Const RELEASE_VERSION As String = "2021.4.0.0"
    ReadOnly Resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(_2021_4_0_1))

    Private ReadOnly Property IMigrationMetadata_Id() As String Implements IMigrationMetadata.Id
        Get
            Return "202107211931361_2021_4_0_1"
        End Get
    End Property

    Private ReadOnly Property IMigrationMetadata_Source() As String Implements IMigrationMetadata.Source
        Get
            Return Nothing
        End Get
    End Property

    Private ReadOnly Property IMigrationMetadata_Target() As String Implements IMigrationMetadata.Target
        Get
            ' Target is the serialized model EF keeps with the migration, read from the resource
            ' entry named "Target".
            Return Resources.GetString("Target")
        End Get
    End Property

    Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
        Get
            Return New List(Of DBUpdate) From {
                New DBUpdate("Set default on Timestamp in ", RELEASE_VERSION)
            }
        End Get
    End Property


    Public Overrides Sub Up()
        ' Because of defaultValueSql, an INSERT that leaves out DateTimeStamp gets the database
        ' server's current time instead of breaking the NOT NULL rule.
        AlterColumn("dbo.HistoricalIndexRecordSyncQueue", "DateTimeStamp", Function(c) c.DateTime(nullable:=False, defaultValueSql:="GETDATE()"))
    End Sub

    Public Overrides Sub Down()
    End Sub
End Class
End Namespace
