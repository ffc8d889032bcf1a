' Entity Framework 6 schema migration that adds eight nullable text columns to eRequestDocuments
' and removes them again on rollback. EF reads the Id and Target metadata to decide whether and in
' what order to run it. It calls Up when migrating forward and Down when reverting.
' UpdateDescriptions gives a readable summary tagged with RELEASE_VERSION through the project's
' IDBUpdate interface.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports BrateNo.Common.POCO
Imports BrateNo.Common.Core
Imports BrateNo.Common.Enums


Namespace Migrations
    <GeneratedCode("EntityFramework.Migrations", "6.4.4")>
    Public NotInheritable Class _2023_3_5_0_3
        Inherits DbMigration
        Implements IMigrationMetadata
        Implements IDBUpdate

        ''' <summary>
        ''' Resolves this class's embedded resource file, where the Target model snapshot is stored
        ''' under the key "Target".
        ''' </summary>
        Private ReadOnly Resources As New System.Resources.ResourceManager(GetType(_2023_3_5_0_3))
        Private Const RELEASE_VERSION As String = "2023.3.0.0"
        Private ReadOnly Property IMigrationMetadata_Id As String Implements IMigrationMetadata.Id
            Get
                ' EF orders migrations by this Id, so 202306021815349 runs ahead of
                ' _2023_3_5_0_4's 202306022037310. Changing it would make EF see an unapplied
                ' migration in databases that already recorded this one.
                Return "202306021815349_2023_3_5_0_3"
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Source As String Implements IMigrationMetadata.Source
            Get
                Return Nothing
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Target As String Implements IMigrationMetadata.Target
            Get
                ' Serialized model as it stands after this migration; EF compares it with the
                ' current model to detect pending changes.
                Return Resources.GetString("Target")
            End Get
        End Property

        Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                ' Builds a fresh one-entry list on every read.
                Dim lst As New List(Of DBUpdate)
                lst.Add(New DBUpdate("Added additional columns to eRequestDocuments in order to store values entered by the user when processing", RELEASE_VERSION))
                Return lst
            End Get
        End Property

        Public Overrides Sub Up()
            ' unicode:=False maps each column to varchar. No nullable argument is given, so each
            ' column is nullable and existing rows simply receive NULL.
            AddColumn("dbo.eRequestDocuments", "IdMeVerifiedName", Function(c) c.String(maxLength:=250, unicode:=False))
            AddColumn("dbo.eRequestDocuments", "RequestedByName", Function(c) c.String(maxLength:=100, unicode:=False))
            AddColumn("dbo.eRequestDocuments", "RequestedByStreetAddress", Function(c) c.String(maxLength:=250, unicode:=False))
            AddColumn("dbo.eRequestDocuments", "RequestedByCity", Function(c) c.String(maxLength:=50, unicode:=False))
            AddColumn("dbo.eRequestDocuments", "RequestedByState", Function(c) c.String(maxLength:=25, unicode:=False))
            AddColumn("dbo.eRequestDocuments", "RequestedByZip", Function(c) c.String(maxLength:=15, unicode:=False))
            ' With no maxLength, Notes becomes varchar(max) rather than a bounded column.
            AddColumn("dbo.eRequestDocuments", "Notes", Function(c) c.String(unicode:=False))
            AddColumn("dbo.eRequestDocuments", "ReturnTo", Function(c) c.String(maxLength:=250, unicode:=False))
        End Sub

        Public Overrides Sub Down()
            ' Drops the columns in the reverse of the order Up added them.
            DropColumn("dbo.eRequestDocuments", "ReturnTo")
            DropColumn("dbo.eRequestDocuments", "Notes")
            DropColumn("dbo.eRequestDocuments", "RequestedByZip")
            DropColumn("dbo.eRequestDocuments", "RequestedByState")
            DropColumn("dbo.eRequestDocuments", "RequestedByCity")
            DropColumn("dbo.eRequestDocuments", "RequestedByStreetAddress")
            DropColumn("dbo.eRequestDocuments", "RequestedByName")
            DropColumn("dbo.eRequestDocuments", "IdMeVerifiedName")
        End Sub
    End Class
End Namespace
