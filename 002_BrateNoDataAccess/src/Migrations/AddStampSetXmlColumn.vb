' Adds a required StampSetXML text column to dbo.ePackageAnnotations and drops it on rollback. It
' reports one description entry under the release constant.
Imports System.Data.Entity.Migrations
Imports BrateNo.Common.POCO
Namespace Migrations
    Public NotInheritable Class AddStampSetXmlColumn
        Inherits DbMigration
        Implements IDBUpdate

        Private Const RELEASE_VERSION As String = "2024.1.4.1"

        ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim updates = New List(Of DBUpdate) From {
                    New DBUpdate("Added column to ePackageAnnotations to track stamps for burning images.", RELEASE_VERSION)
                    }
                Return updates
            End Get
        End Property

        Public Overrides Sub Up()
            ' With unicode set to False and no maxLength given, the column stores non-Unicode text
            ' of unbounded length.
            AddColumn("dbo.ePackageAnnotations", "StampSetXML", Function(c) c.String(nullable:=False, unicode:=False))
        End Sub

        Public Overrides Sub Down()
            ' Dropping the column discards any stamp XML stored in it.
            DropColumn("dbo.ePackageAnnotations", "StampSetXML")
        End Sub
    End Class
End Namespace
