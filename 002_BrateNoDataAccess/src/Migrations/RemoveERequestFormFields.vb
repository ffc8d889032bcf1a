' Removes the ERequestFormFields lookup table and the link column that points to it from
' eRequestPDFFields, and rebuilds both on Down. Up works from the dependent side first: foreign
' key, then index, then column, and only then the table. This order is needed because a table
' still referenced by a foreign key, or a column still covered by an index, cannot be dropped.
' Down runs the same steps in the opposite order, and Entity Framework metadata and a single
' DBUpdate description accompany the schema steps.
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports BrateNo.Common.POCO

Namespace Migrations

    <System.CodeDom.Compiler.GeneratedCode("EntityFramework.Migrations", "6.4.4")>
    Public NotInheritable Class RemoveERequestFormFields
        Inherits DbMigration
        Implements IMigrationMetadata
        Implements IDBUpdate

        Private ReadOnly Resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(RemoveERequestFormFields))
        Private Const RELEASE_VERSION As String = "2023.3.0.0"

        Private ReadOnly Property IMigrationMetadata_Id() As String Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata.Id
            Get
                Return "202306081556502_2023_3_6_0_3"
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
                list.Add(New DBUpdate("Adding additional MelriBexFields for eRequest field mappings", RELEASE_VERSION))
                Return list
            End Get
        End Property

        Public Overrides Sub Up()
            DropForeignKey("dbo.eRequestPDFFields", "ERequestFormFieldId", "dbo.ERequestFormFields")
            DropIndex("dbo.eRequestPDFFields", New String() { "ERequestFormFieldId" })
            DropColumn("dbo.eRequestPDFFields", "ERequestFormFieldId")
            DropTable("dbo.ERequestFormFields")
        End Sub

        Public Overrides Sub Down()
            ' The table is recreated empty with an identity key, so rows inserted later get
            ' generated Ids and none of the dropped descriptions come back.
            CreateTable(
                "dbo.ERequestFormFields",
                Function(c) New With
                    {
                        .ERequestFormFieldId = c.Int(nullable:=False, identity:=True),
                        .Description = c.[String](maxLength:=50)
                    }) _
                .PrimaryKey(Function(t) t.ERequestFormFieldId)

            ' Re-added as a nullable int, so existing eRequestPDFFields rows take null and still
            ' pass the foreign key added below, even though the referenced table is empty.
            AddColumn("dbo.eRequestPDFFields", "ERequestFormFieldId", Function(c) c.Int())
            CreateIndex("dbo.eRequestPDFFields", "ERequestFormFieldId")
            AddForeignKey("dbo.eRequestPDFFields", "ERequestFormFieldId", "dbo.ERequestFormFields", "ERequestFormFieldId")
        End Sub
    End Class
End Namespace
