' Adds two more rows to the ERequestRejectionReasons lookup created by AddERequestRejectionTables,
' and reports the seeding through UpdateDescriptions.
Imports System.Data.Entity.Migrations
Imports BrateNo.Common.POCO

Namespace Migrations
    Partial Public NotInheritable Class SeedRejectionReasonTestData
        Inherits DbMigration
        Implements IDBUpdate

        Private Const RELEASE_VERSION As String = "2023.4.0.0"

        Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim _description As New List(Of DBUpdate)
                _description.Add(New DBUpdate("Seeding eRequest rejection reasons with additional test values.", RELEASE_VERSION))

                Return _description
            End Get
        End Property

        Public Overrides Sub Up()
            ' Only Reason is supplied and the identity column gives each row its ID. The table
            ' definition has no unique constraint on Reason, so repeated texts are accepted.
            Sql("INSERT INTO ERequestRejectionReasons VALUES ('Test Reason 2')")
            Sql("INSERT INTO ERequestRejectionReasons VALUES ('Test Reason 3')")
        End Sub

        Public Overrides Sub Down()
        End Sub
    End Class
End Namespace
