' Creates dbo.ePackageAnnotations and drops it on rollback. Each row holds a package ID, a
' document sequence, a page number and binary annotation data. The column migrations in this
' folder add to this table, so it must exist before they run.
Imports System.Data.Entity.Migrations
Imports BrateNo.Common.POCO
Namespace Migrations
    Public NotInheritable Class CreateEPackageAnnotationsTable
        Inherits DbMigration
        Implements IDBUpdate

        Private Const RELEASE_VERSION As String = "2024.1.4.1"

        ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim updates = New List(Of DBUpdate) From {
                    New DBUpdate("Added table to keep track of ePackage annotations.", RELEASE_VERSION)
                    }
                Return updates
            End Get
        End Property
        Public Overrides Sub Up()
            CreateTable(
                "dbo.ePackageAnnotations",
                Function(c) New With
                    {
                        .ID = c.Int(nullable:=False, identity:=True),
                        .ePackageID = c.Int(nullable:=False),
                        .DocumentSequence = c.Int(nullable:=False),
                        .PageNumber = c.Int(nullable:=False),
                        .AnnotationData = c.Binary(nullable:=False)
                    }) _
                .PrimaryKey(Function(t) t.ID)
        End Sub

        Public Overrides Sub Down()
            DropTable("dbo.ePackageAnnotations")
        End Sub
    End Class
End Namespace
