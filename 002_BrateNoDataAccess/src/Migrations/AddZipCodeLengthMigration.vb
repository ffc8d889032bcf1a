' Raises the length limit of eight zip code columns across five tables to 15 characters, and can
' narrow them back. Up alters each column in turn. Down undoes the same columns in reverse order,
' restoring their earlier limits. The class also exposes its Entity Framework migration identity
' through IMigrationMetadata, and a change note tagged with RELEASE_VERSION through IDBUpdate.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources
Imports BrateNo.Common.POCO

Namespace Migrations
    <GeneratedCode("EntityFramework.Migrations", "6.4.4")>
    Public NotInheritable Class AddZipCodeLengthMigration
        Inherits DbMigration
        Implements IMigrationMetadata
        Implements IDBUpdate

        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(AddZipCodeLengthMigration))

        Private Const RELEASE_VERSION As String = "2024.1.0.0"

        Private ReadOnly Property IMigrationMetadata_Id() As String Implements IMigrationMetadata.Id
            Get
                ' Entity Framework keeps this Id in its migration history to decide whether the
                ' migration has run, so it must not change after deployment.
                Return "202401031744030_2024_1_6_0_3"
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Source() As String Implements IMigrationMetadata.Source
            Get
                Return Nothing
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Target() As String Implements IMigrationMetadata.Target
            Get
                ' The "Target" entry is read by name from this class's resource file; Entity
                ' Framework treats it as the model snapshot after this migration.
                Return Resources.GetString("Target")
            End Get
        End Property

        Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim updates As New List(Of DBUpdate)
                updates.Add(New DBUpdate("Increased length of zip code fields in remaining tables.",
                            RELEASE_VERSION))
                Return updates
            End Get
        End Property

        Public Overrides Sub Up()
            ' Each column is redefined as a string of at most 15 characters; widening a column
            ' keeps every existing value intact.
            AlterColumn("dbo.BusinessRegistrations", "BusinessZip", Function(c) c.String(maxLength:=15))
            AlterColumn("dbo.BusinessRegistrations", "MailZip", Function(c) c.String(maxLength:=15))
            AlterColumn("dbo.BusinessRegistrationOwners", "OwnerZip", Function(c) c.String(maxLength:=15))
            AlterColumn("dbo.ConcealedPistolLicenses", "ResidentZip", Function(c) c.String(maxLength:=15))
            AlterColumn("dbo.ReceiptItemReturnTos", "Zip", Function(c) c.String(maxLength:=15))
            AlterColumn("dbo.Titles", "OwnerZip", Function(c) c.String(maxLength:=15))
            AlterColumn("dbo.Titles", "SellerZip", Function(c) c.String(maxLength:=15))
            AlterColumn("dbo.Titles", "ReturnToZip", Function(c) c.String(maxLength:=15))
        End Sub

        Public Overrides Sub Down()
            ' Narrowing fails if any stored value is longer than the restored limit, so Down
            ' cannot complete while zip codes longer than 10 characters saved after Up remain.
            AlterColumn("dbo.Titles", "ReturnToZip", Function(c) c.String(maxLength:=10))
            AlterColumn("dbo.Titles", "SellerZip", Function(c) c.String(maxLength:=10))
            AlterColumn("dbo.Titles", "OwnerZip", Function(c) c.String(maxLength:=10))
            AlterColumn("dbo.ReceiptItemReturnTos", "Zip", Function(c) c.String(maxLength:=10))
            ' ResidentZip goes back to 11 characters rather than 10, matching its limit before Up.
            AlterColumn("dbo.ConcealedPistolLicenses", "ResidentZip", Function(c) c.String(maxLength:=11))
            AlterColumn("dbo.BusinessRegistrationOwners", "OwnerZip", Function(c) c.String(maxLength:=10))
            AlterColumn("dbo.BusinessRegistrations", "MailZip", Function(c) c.String(maxLength:=10))
            AlterColumn("dbo.BusinessRegistrations", "BusinessZip", Function(c) c.String(maxLength:=10))
        End Sub

    End Class
End Namespace
