' Adds a release note about Birth & Death SSN encryption to the update history. Up and Down run no
' SQL, so applying or rolling back this update leaves the schema and data unchanged.
Imports System.Data.Entity.Migrations
Imports BrateNo.Common.POCO

Namespace Migrations

    Public NotInheritable Class EnhanceBirthDeathSsnEncryption
        Inherits DbMigration
        Implements IDBUpdate

        Private Const RELEASE_VERSION As String = "2022.3.0.0"

        Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim descriptions As New List(Of DBUpdate)
                descriptions.Add(New DBUpdate("Enhanced SSN encryption in Birth & Death", RELEASE_VERSION))
                Return descriptions
            End Get
        End Property

        Public Overrides Sub Up()
        End Sub

        Public Overrides Sub Down()
        End Sub

    End Class

End Namespace
