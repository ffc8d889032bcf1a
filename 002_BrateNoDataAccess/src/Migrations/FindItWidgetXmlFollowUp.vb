' Adds an update-history entry with the same description as UpdateFindItWidgetXmlSerialization but
' a later release version. Up and Down run no SQL, so only UpdateDescriptions has an effect.
Imports System.Data.Entity.Migrations
Imports BrateNo.Common.POCO

Namespace Migrations

    Public NotInheritable Class FindItWidgetXmlFollowUp
        Inherits DbMigration
        Implements IDBUpdate

        Private Const RELEASE_VERSION As String = "2022.1.5.1"

        Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim descriptions As New List(Of DBUpdate)
                descriptions.Add(New DBUpdate("Updated FindIt Widget serializataion to XML.", RELEASE_VERSION))
                Return descriptions
            End Get
        End Property

        Public Overrides Sub Up()

        End Sub

        Public Overrides Sub Down()
        End Sub

    End Class

End Namespace
