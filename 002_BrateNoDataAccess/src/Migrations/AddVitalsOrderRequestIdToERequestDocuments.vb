' Adds a required VitalsOrderRequestId text column to eRequestDocuments as an EF6 migration and
' drops it on rollback. The column is a plain value with no index or foreign key, and
' UpdateDescriptions gives the application one entry naming the change.
Imports BrateNo.Common.POCO
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources

Namespace Migrations
    <GeneratedCodeAttribute("EntityFramework.Migrations", "6.4.4")>
    Public NotInheritable Class AddVitalsOrderRequestIdToERequestDocuments
        Inherits DbMigration
        Implements IMigrationMetadata
        Implements IDBUpdate

        ''' <summary>
        ''' Resource lookups use this class's type, so its Target entry comes from the resource file
        ''' compiled with this class.
        ''' </summary>
        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(AddVitalsOrderRequestIdToERequestDocuments))

        Private Const RELEASE_VERSION = "2023.3.0.0"

        Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim updates As New List(Of DBUpdate)

                updates.Add(New DBUpdate("Added column to store Vitals order request ID in eRequestDocuments", RELEASE_VERSION))

                Return updates
            End Get
        End Property

        Private ReadOnly Property Id As String Implements IMigrationMetadata.Id
            Get
                Return "202306232158224_2023_3_6_0_12"
            End Get
        End Property

        Private ReadOnly Property Source As String Implements IMigrationMetadata.Source
            Get
                Return Nothing
            End Get
        End Property

        Private ReadOnly Property Target As String Implements IMigrationMetadata.Target
            Get
                Return Resources.GetString("Target")
            End Get
        End Property

        Public Overrides Sub Up()
            ' Non-Unicode and limited to 25 characters, so it maps to varchar(25) on SQL Server.
            ' The empty-string default fills existing rows so NOT NULL holds.
            AddColumn("dbo.eRequestDocuments", "VitalsOrderRequestId", Function(c) c.String(nullable:=False, maxLength:=25, unicode:=False, defaultValue:=String.Empty))
        End Sub

        Public Overrides Sub Down()
            DropColumn("dbo.eRequestDocuments", "VitalsOrderRequestId")
        End Sub
    End Class
End Namespace
