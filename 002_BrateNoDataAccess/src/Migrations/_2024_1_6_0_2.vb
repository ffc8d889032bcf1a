' Widens the Zip column of the party lookup table from 10 to 15 non-Unicode characters and reports
' that change under the shared release version; Down restores the 10-character limit.
Imports System.Data.Entity.Migrations
Imports BrateNo.Common.POCO

Namespace Migrations
    Public NotInheritable Class _2024_1_6_0_2
        Inherits DbMigration
        Implements IDBUpdate

        Const RELEASE_VERSION As String = "2024.1.0.0"

        Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get

                Dim lstUpates As New List(Of DBUpdate)

                lstUpates.Add(New DBUpdate("Increased length of zip code fields in DocumentLookup tables.", RELEASE_VERSION))

                Return lstUpates

            End Get
        End Property

        Public Overrides Sub Up()

            AlterColumn("dbo.PartyLookup", "Zip", Function(c) c.String(maxLength:=15, unicode:=False))

        End Sub

        Public Overrides Sub Down()
            ' This fails if any Zip value stored after Up is longer than 10 characters.
            AlterColumn("dbo.PartyLookup", "Zip", Function(c) c.String(maxLength:=10, unicode:=False))
        End Sub
    End Class
End Namespace
