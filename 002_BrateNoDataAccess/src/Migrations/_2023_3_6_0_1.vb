' Entity Framework 6 migration that adds an ERequestFormFields table and links eRequestPDFFields
' rows to it through an optional foreign key. Up creates the table first, then adds the
' referencing column, its index and the constraint. Down undoes these steps in the exact reverse
' order, so nothing is dropped while something still depends on it.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports BrateNo.Common.POCO
Imports BrateNo.Common.Core
Imports BrateNo.Common.Enums


Namespace Migrations
    <GeneratedCode("EntityFramework.Migrations", "6.4.4")>
    Public NotInheritable Class _2023_3_6_0_1
        Inherits DbMigration
        Implements IMigrationMetadata
        Implements IDBUpdate

        Private ReadOnly Resources As New System.Resources.ResourceManager(GetType(_2023_3_6_0_1))
        Private Const RELEASE_VERSION As String = "2023.3.0.0"
        Private ReadOnly Property IMigrationMetadata_Id As String Implements IMigrationMetadata.Id
            Get
                Return "202306081449022_2023_3_6_0_1"
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Source As String Implements IMigrationMetadata.Source
            Get
                Return Nothing
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Target As String Implements IMigrationMetadata.Target
            Get
                Return Resources.GetString("Target")
            End Get
        End Property

        Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim lst As New List(Of DBUpdate)
                lst.Add(New DBUpdate("Add eRequestFormFields table", RELEASE_VERSION))
                Return lst
            End Get
        End Property

        Public Overrides Sub Up()
            ' With an identity key, SQL Server assigns the ERequestFormFieldId values. Description
            ' is nvarchar(50) because no unicode:=False is given, unlike the varchar columns of
            ' the earlier migrations.
            CreateTable(
                "dbo.ERequestFormFields",
                Function(c) New With
                    {
                        .ERequestFormFieldId = c.Int(nullable:=False, identity:=True),
                        .Description = c.String(maxLength:=50)
                    }) _
                .PrimaryKey(Function(t) t.ERequestFormFieldId)

            ' The table must already exist for the foreign key added below to reference it. The
            ' column is nullable, so existing eRequestPDFFields rows get NULL and need no matching
            ' form field.
            AddColumn("dbo.eRequestPDFFields", "ERequestFormFieldId", Function(c) c.Int())
            ' Indexes the foreign key column so joins and lookups from a form field to its PDF
            ' fields can use an index.
            CreateIndex("dbo.eRequestPDFFields", "ERequestFormFieldId")
            AddForeignKey("dbo.eRequestPDFFields", "ERequestFormFieldId", "dbo.ERequestFormFields", "ERequestFormFieldId")
        End Sub

        Public Overrides Sub Down()
            ' The constraint must go first, because dropping the index, the column or the
            ' referenced table while it exists would fail.
            DropForeignKey("dbo.eRequestPDFFields", "ERequestFormFieldId", "dbo.ERequestFormFields")
            DropIndex("dbo.eRequestPDFFields", New String() {"ERequestFormFieldId"})
            DropColumn("dbo.eRequestPDFFields", "ERequestFormFieldId")
            ' Dropped last, once no foreign key points at it.
            DropTable("dbo.ERequestFormFields")
        End Sub
    End Class
End Namespace
