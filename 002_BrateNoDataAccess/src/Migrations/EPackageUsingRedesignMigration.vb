' Entity Framework migration that adds a required Boolean UsingRedesign column to dbo.ePackage and
' removes it on rollback, exposing one release-tagged description of the change through IDBUpdate.
Imports System.Data.Entity.Migrations
Imports BrateNo.Common.POCO

Namespace Migrations
    Public NotInheritable Class EPackageUsingRedesignMigration
        Inherits DbMigration

        Implements IDBUpdate
        Private Const RELEASE_VERSION As String = "2022.3.3.0"

        Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim list As New List(Of DBUpdate)
                list.Add(New DBUpdate("Added Column to ePackages table for Beta eRecording analytics.", RELEASE_VERSION))

                Return list
            End Get
        End Property

        Public Overrides Sub Up()
            AddColumn("dbo.ePackage", "UsingRedesign", Function(c) c.Boolean(nullable:=False))
        End Sub

        Public Overrides Sub Down()
            ' Dropping the column discards every value stored in it, so reverting loses that data.
            DropColumn("dbo.ePackage", "UsingRedesign")
        End Sub
    End Class
End Namespace
