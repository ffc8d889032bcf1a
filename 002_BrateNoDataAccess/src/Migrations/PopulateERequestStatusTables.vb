' Alters the eRequest status and request tables as an Entity Framework migration. Up widens
' eRequestStatuses.Name from 25 to 50 non-Unicode characters and drops
' eRequests.VitalsStatusCompleted, and Down reverses both steps in the opposite order. EF orders
' and records the migration by its Id and Target metadata. The IDBUpdate list supplies the release
' note.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources
Imports BrateNo.Common.POCO

Namespace Migrations
    
    <GeneratedCode("EntityFramework.Migrations", "6.4.4")>
    Public NotInheritable Class PopulateERequestStatusTables
        Inherits DbMigration
        Implements IMigrationMetadata, IDBUpdate
    
        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(PopulateERequestStatusTables))
        
        'Release version stays same for all updates in same release
        Private Const RELEASE_VERSION As String = "2023.4.0.0"

        ReadOnly Property UpdateDescriptions() As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim resultList As New List(Of DBUpdate)

                resultList.Add(New DBUpdate("Populating eRequest Order & Document Status tables.", RELEASE_VERSION))

                Return resultList
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Id() As String Implements IMigrationMetadata.Id
            Get
                Return "202309071433457_2023_4_5_0_1"
            End Get
        End Property
        
        Private ReadOnly Property IMigrationMetadata_Source() As String Implements IMigrationMetadata.Source
            Get
                Return Nothing
            End Get
        End Property
        
        Private ReadOnly Property IMigrationMetadata_Target() As String Implements IMigrationMetadata.Target
            Get
                Return Resources.GetString("Target")
            End Get
        End Property
        
        Public Overrides Sub Up()
            ' unicode:=False keeps the column a non-Unicode string, and nullable false keeps it
            ' NOT NULL, so a null name is still rejected.
            AlterColumn("dbo.eRequestStatuses", "Name", Function(c) c.String(nullable := false, maxLength:=50, unicode:=False))
            ' Dropping the column discards its stored values; Down recreates the column but cannot
            ' restore them.
            DropColumn("dbo.eRequests", "VitalsStatusCompleted")
        End Sub
        
        Public Overrides Sub Down()
            ' The column is re-added first and the name is narrowed last, which undoes Up's steps
            ' in reverse order.
            AddColumn("dbo.eRequests", "VitalsStatusCompleted", Function(c) c.Boolean(nullable := false))
            ' Narrowing to 25 works only if every status name fits; on SQL Server, a 30-character
            ' name makes the ALTER fail.
            AlterColumn("dbo.eRequestStatuses", "Name", Function(c) c.String(nullable := false, maxLength:=25, unicode:=False))
        End Sub
        
    End Class
    
End Namespace
