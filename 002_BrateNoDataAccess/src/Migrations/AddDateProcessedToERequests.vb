' Adds a DateProcessed date/time column to the eRequests table and removes it again on rollback,
' as an Entity Framework 6 code-first migration. EF6 reads the Id and Target metadata to place and
' check the migration, then calls Up to apply it or Down to revert it. UpdateDescriptions
' separately lists the change for the application's own update log.
Imports BrateNo.Common.POCO
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources

Namespace Migrations
    <GeneratedCodeAttribute("EntityFramework.Migrations", "6.4.4")>
    Public NotInheritable Class AddDateProcessedToERequests
        Inherits DbMigration
        Implements IMigrationMetadata
        Implements IDBUpdate

        ''' <summary>
        ''' Reads the resource file compiled with this class; Target is its only lookup.
        ''' </summary>
        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(AddDateProcessedToERequests))

        Private Const RELEASE_VERSION = "2023.3.0.0"

        Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim updates As New List(Of DBUpdate)

                updates.Add(New DBUpdate("Added DateProcessed column to eRequests table.", RELEASE_VERSION))

                Return updates
            End Get
        End Property

        Private ReadOnly Property Id As String Implements IMigrationMetadata.Id
            Get
                Return "202306301736040_2024_1_0_0_1"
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
            ' No nullable argument is given, so the column allows NULL and existing rows get NULL.
            AddColumn("dbo.eRequests", "DateProcessed", Function(c) c.DateTime())
        End Sub

        Public Overrides Sub Down()
            DropColumn("dbo.eRequests", "DateProcessed")
        End Sub
    End Class
End Namespace
