' Repoints the eRequestDocuments and eRequestPDFFields tables from eRequestTypes to eRequestForms
' in an Entity Framework 6 code-first migration. Up and Down apply mirrored steps to both tables,
' in reverse order of each other. IMigrationMetadata gives EF the migration's id and model
' snapshot, and IDBUpdate supplies a one-line release note tagged with the RELEASE_VERSION
' constant.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources
Imports BrateNo.Common.Core
Imports BrateNo.Common.POCO

Namespace Migrations
    <GeneratedCode("EntityFramework.Migrations", "6.4.4")>
    Public NotInheritable Class _2023_2_4_2
        Inherits DbMigration
        Implements IMigrationMetadata, IDBUpdate

        ''' <summary>
        ''' Loads the Target model snapshot from the resources embedded under this class's type.
        ''' </summary>
        Private ReadOnly Resources As New ResourceManager(GetType(_2023_2_4_2))

        Private ReadOnly Property IMigrationMetadata_Id() As String Implements IMigrationMetadata.Id
            Get
                ' EF orders migrations by this id, so its timestamp prefix fixes when this step
                ' runs.
                Return "202302250225160_2023_2_4_2"
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Source() As String Implements IMigrationMetadata.Source
            Get
                Return Nothing
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Target() As String Implements IMigrationMetadata.Target
            Get
                Return Resources.GetString("Target")
            End Get
        End Property

        ''' <summary>
        ''' Builds a new list on every read, holding one entry with the note and RELEASE_VERSION.
        ''' </summary>
        Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim migrationDescriptions As New List(Of DBUpdate)
                migrationDescriptions.Add(New DBUpdate($"More Updates to eRequests tables.", RELEASE_VERSION))
                Return migrationDescriptions
            End Get
        End Property

        Public Overrides Sub Up()
            ' Keys and indexes on the old type column go first, so that the column can be dropped
            ' at the end.
            DropForeignKey("dbo.eRequestDocuments", "ERequestTypeId", "dbo.eRequestTypes")
            DropForeignKey("dbo.eRequestPDFFields", "eRequestTypeId", "dbo.eRequestTypes")
            DropIndex("dbo.eRequestDocuments", New String() {"ERequestTypeId"})
            DropIndex("dbo.eRequestPDFFields", New String() {"eRequestTypeId"})
            ' The new form id columns are non-nullable ints and must exist before their index and
            ' foreign key.
            AddColumn("dbo.eRequestDocuments", "ERequestFormId", Function(c) c.Int(nullable:=False))
            AddColumn("dbo.eRequestPDFFields", "ERequestFormId", Function(c) c.Int(nullable:=False))
            CreateIndex("dbo.eRequestDocuments", "ERequestFormId")
            CreateIndex("dbo.eRequestPDFFields", "ERequestFormId")
            ' The final True turns on cascade delete, so deleting a form deletes its documents and
            ' PDF field rows.
            AddForeignKey("dbo.eRequestDocuments", "ERequestFormId", "dbo.eRequestForms", "ERequestFormId", True)
            AddForeignKey("dbo.eRequestPDFFields", "ERequestFormId", "dbo.eRequestForms", "ERequestFormId", True)
            DropColumn("dbo.eRequestDocuments", "ERequestTypeId")
            DropColumn("dbo.eRequestPDFFields", "eRequestTypeId")
        End Sub

        Public Overrides Sub Down()
            ' Down re-adds the type id columns as nullable ints, so rows return with no type id
            ' rather than their earlier values.
            AddColumn("dbo.eRequestPDFFields", "eRequestTypeId", Function(c) c.Int())
            AddColumn("dbo.eRequestDocuments", "ERequestTypeId", Function(c) c.Int())
            DropForeignKey("dbo.eRequestPDFFields", "ERequestFormId", "dbo.eRequestForms")
            DropForeignKey("dbo.eRequestDocuments", "ERequestFormId", "dbo.eRequestForms")
            DropIndex("dbo.eRequestPDFFields", New String() {"ERequestFormId"})
            DropIndex("dbo.eRequestDocuments", New String() {"ERequestFormId"})
            DropColumn("dbo.eRequestPDFFields", "ERequestFormId")
            DropColumn("dbo.eRequestDocuments", "ERequestFormId")
            CreateIndex("dbo.eRequestPDFFields", "eRequestTypeId")
            CreateIndex("dbo.eRequestDocuments", "ERequestTypeId")
            AddForeignKey("dbo.eRequestPDFFields", "eRequestTypeId", "dbo.eRequestTypes", "ERequestTypeId", True)
            AddForeignKey("dbo.eRequestDocuments", "ERequestTypeId", "dbo.eRequestTypes", "ERequestTypeId", True)
        End Sub

        Private Const RELEASE_VERSION As String = "2023.2.0.0"
    End Class
End Namespace
