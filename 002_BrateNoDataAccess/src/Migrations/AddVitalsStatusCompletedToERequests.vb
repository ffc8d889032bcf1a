' Adds a required VitalsStatusCompleted flag to eRequests as an EF6 migration, dropping it on
' rollback. Up and Down each touch one column. UpdateDescriptions reports the change with the same
' release version the other migrations here use.
Imports BrateNo.Common.POCO
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources

Namespace Migrations
    <GeneratedCodeAttribute("EntityFramework.Migrations", "6.4.4")>
    Public NotInheritable Class AddVitalsStatusCompletedToERequests
        Inherits DbMigration
        Implements IMigrationMetadata
        Implements IDBUpdate

        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(AddVitalsStatusCompletedToERequests))

        ''' <summary>
        ''' Each entry from UpdateDescriptions carries this version alongside its text.
        ''' </summary>
        Private Const RELEASE_VERSION = "2023.3.0.0"

        Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim updates As New List(Of DBUpdate)

                updates.Add(New DBUpdate("Added column to eRequests table to track Vitals status update.", RELEASE_VERSION))

                Return updates
            End Get
        End Property

        Private ReadOnly Property Id As String Implements IMigrationMetadata.Id
            Get
                Return "202306271651155_2023_3_6_0_13"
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
            ' Maps to a NOT NULL bit column on SQL Server; the False default marks every existing
            ' eRequest as not completed.
            AddColumn("dbo.eRequests", "VitalsStatusCompleted", Function(c) c.Boolean(nullable:=False, defaultValue:=False))
        End Sub

        Public Overrides Sub Down()
            ' Any flag values stored since Up ran are lost when the column is dropped.
            DropColumn("dbo.eRequests", "VitalsStatusCompleted")
        End Sub
    End Class
End Namespace
