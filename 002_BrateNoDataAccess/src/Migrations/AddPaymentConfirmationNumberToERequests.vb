' Adds a required PaymentConfirmationNumber text column to eRequests as an EF6 migration, and
' drops it again on rollback. EF6 uses Id and Target to order and check the migration, and
' UpdateDescriptions gives the application one entry describing the change.
Imports BrateNo.Common.POCO
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources

Namespace Migrations
    <GeneratedCodeAttribute("EntityFramework.Migrations", "6.4.4")>
    Public NotInheritable Class AddPaymentConfirmationNumberToERequests
        Inherits DbMigration
        Implements IMigrationMetadata
        Implements IDBUpdate

        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(AddPaymentConfirmationNumberToERequests))

        Private Const RELEASE_VERSION = "2023.3.0.0"

        Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim updates As New List(Of DBUpdate)

                ' A new list is built on each read, so a caller that changes it does not alter
                ' later reads.
                updates.Add(New DBUpdate("Added column to eRequest table to store payment confirmation number.", RELEASE_VERSION))

                Return updates
            End Get
        End Property

        Private ReadOnly Property Id As String Implements IMigrationMetadata.Id
            Get
                Return "202306232002405_2023_3_6_0_9"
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
            ' Non-Unicode with a limit of 100 characters, so the column is varchar(100) on SQL
            ' Server. The empty-string default lets NOT NULL hold for rows that already exist.
            AddColumn("dbo.eRequests", "PaymentConfirmationNumber", Function(c) c.String(nullable:=False, maxLength:=100, unicode:=False, defaultValue:=String.Empty))
        End Sub

        Public Overrides Sub Down()
            DropColumn("dbo.eRequests", "PaymentConfirmationNumber")
        End Sub
    End Class
End Namespace
