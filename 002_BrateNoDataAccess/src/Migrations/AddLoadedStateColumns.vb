' Adds two required Boolean flags, PackageAnnotationsLoaded and GhostStampsLoaded, to
' dbo.ePackageAnnotations and removes both on rollback. UpdateDescriptions builds a new
' single-entry list on every read, tagged with the release constant.
Imports System.Data.Entity.Migrations
Imports BrateNo.Common.POCO
Namespace Migrations
    Public Class AddLoadedStateColumns
        Inherits DbMigration
        Implements IDBUpdate

        Private Const RELEASE_VERSION As String = "2024.1.4.1"

        ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim updates = New List(Of DBUpdate) From {
                    New DBUpdate("Added columns to ePackageAnnotations to track whether ghost stamps and package annotations have been loaded or not.", RELEASE_VERSION)
                }
                Return updates
            End Get
        End Property

        Public Overrides Sub Up()
            AddColumn("dbo.ePackageAnnotations", "PackageAnnotationsLoaded", Function(c) c.Boolean(nullable:=False))
            AddColumn("dbo.ePackageAnnotations", "GhostStampsLoaded", Function(c) c.Boolean(nullable:=False))
        End Sub

        Public Overrides Sub Down()
            ' Drops the columns in the reverse order of Up. The two columns are independent, so
            ' this order only keeps the rollback a mirror of the upgrade.
            DropColumn("dbo.ePackageAnnotations", "GhostStampsLoaded")
            DropColumn("dbo.ePackageAnnotations", "PackageAnnotationsLoaded")
        End Sub
    End Class
End Namespace
