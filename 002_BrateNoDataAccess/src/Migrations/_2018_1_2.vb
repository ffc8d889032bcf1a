' A migration that adds a nullable Password text column to Customers and a non-null SelfCheckout
' flag to PrintQueue. Down drops both columns.
Imports System.Data.Entity.Migrations

Namespace Migrations

    Partial Public NotInheritable Class _2018_1_2
        Inherits DbMigration
        Implements IDBUpdate

        Private Const RELEASE_VERSION As String = "2018.1.2.0"

        Public ReadOnly Property UpdateDescriptions As List(Of Common.POCO.DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim descriptions = New List(Of Common.POCO.DBUpdate)()

                descriptions.Add(New Common.POCO.DBUpdate("Adding Password column to Customers", RELEASE_VERSION))
                descriptions.Add(New Common.POCO.DBUpdate("Adding SelfCheckout column to PrintQueue", RELEASE_VERSION))

                Return descriptions
            End Get
        End Property

        Public Overrides Sub Up()
            AddColumn("dbo.Customers", "Password", Function(c) c.[String](maxLength:=32))
            ' The False default fills the new NOT NULL column in rows that already exist.
            AddColumn("dbo.PrintQueue", "SelfCheckout", Function(c) c.[Boolean](nullable:=False, defaultValue:=False))
        End Sub

        ''' <summary>
        ''' The columns are dropped in the reverse of the order Up added them.
        ''' </summary>
        Public Overrides Sub Down()
            DropColumn("dbo.PrintQueue", "SelfCheckout")
            DropColumn("dbo.Customers", "Password")
        End Sub

    End Class

End Namespace
