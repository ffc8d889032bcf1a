' Reshapes the eRequestDocuments table by splitting the single requested-by street address into
' two address lines. It also adds a phone column and a required copy count, then drops the old
' address column. Down restores the old column and drops the four new ones in the reverse order of
' their creation. The class also supplies Entity Framework's migration Id and stored model
' snapshot, plus one DBUpdate description tagged with RELEASE_VERSION.
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports BrateNo.Common.POCO

Namespace Migrations

    <System.CodeDom.Compiler.GeneratedCode("EntityFramework.Migrations", "6.4.4")>
    Public NotInheritable Class AddRequestedByFieldsAndCopies
        Inherits DbMigration
        Implements IMigrationMetadata
        Implements IDBUpdate

        Private ReadOnly Resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(AddRequestedByFieldsAndCopies))
        Private Const RELEASE_VERSION As String = "2023.3.0.0"

        Private ReadOnly Property IMigrationMetadata_Id() As String Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata.Id
            Get
                Return "202306081514167_2023_3_6_0_2"
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Source() As String Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata.Source
            Get
                Return Nothing
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Target() As String Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata.Target
            Get
                Return Me.Resources.GetString("Target")
            End Get
        End Property

        Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim list = New List(Of DBUpdate)
                list.Add(New DBUpdate("Add columns to eRequestDocuments table", RELEASE_VERSION))
                Return list
            End Get
        End Property

        Public Overrides Sub Up()
            ' unicode:=False with maxLength 250 gives a non-Unicode column capped at 250
            ' characters, matching the column it replaces.
            AddColumn("dbo.eRequestDocuments", "RequestedByStreetAddress1", Function(c) c.[String](maxLength:=250, unicode:=False))
            AddColumn("dbo.eRequestDocuments", "RequestedByStreetAddress2", Function(c) c.[String](maxLength:=250, unicode:=False))
            ' No length or unicode option is given, so this column takes the provider's default
            ' string type rather than the 250-character non-Unicode form used for the address
            ' lines.
            AddColumn("dbo.eRequestDocuments", "RequestedByPhone", Function(c) c.[String]())
            AddColumn("dbo.eRequestDocuments", "NumberOfCopies", Function(c) c.Int(nullable:=False))
            ' Runs after the new columns exist, but no values are copied across, so any address
            ' stored here is lost when the column is dropped.
            DropColumn("dbo.eRequestDocuments", "RequestedByStreetAddress")
        End Sub

        Public Overrides Sub Down()
            ' The column comes back empty, and the address lines added by Up are dropped below
            ' without being merged into it.
            AddColumn("dbo.eRequestDocuments", "RequestedByStreetAddress", Function(c) c.[String](maxLength:=250, unicode:=False))
            DropColumn("dbo.eRequestDocuments", "NumberOfCopies")
            DropColumn("dbo.eRequestDocuments", "RequestedByPhone")
            DropColumn("dbo.eRequestDocuments", "RequestedByStreetAddress2")
            DropColumn("dbo.eRequestDocuments", "RequestedByStreetAddress1")
        End Sub
    End Class
End Namespace
