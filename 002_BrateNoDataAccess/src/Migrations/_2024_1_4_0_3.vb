' Adds the ePackageContactPoints table, where each row holds one typed contact value belonging to
' an ePackage row, and reports that change through IDBUpdate. The migrator uses Id and Target from
' IMigrationMetadata, then runs Up to create the table or Down to remove it. Down undoes Up's
' pieces in reverse order: first the foreign key, then the index, then the table.
Imports System
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources
Imports BrateNo.Common.POCO

Namespace Migrations
    
    <GeneratedCode("EntityFramework.Migrations", "6.4.4")>
    Public NotInheritable Class _2024_1_4_0_3
        Inherits DbMigration
        Implements IMigrationMetadata, IDBUpdate 
    
        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(_2024_1_4_0_3))
        Private Const RELEASE_VERSION As String = "2024.1.0.0"
        
        Private ReadOnly Property Id() As String Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata.Id
            Get
                ' The timestamp part sorts this migration after _2024_1_4_0_1, so it runs later.
                Return "202311171653572_2024_1_4_0_3"
            End Get
        End Property
        
        Private ReadOnly Property Source() As String Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata.Source
            Get
                Return Nothing
            End Get
        End Property
        
        Private ReadOnly Property Target() As String Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata.Target
            Get
                Return Resources.GetString("Target")
            End Get
        End Property
        
        Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim l As New List(Of DBUpdate)
                l.Add(New DBUpdate("Added table to store multiple contact points for ePackages.", RELEASE_VERSION))
                Return l
            End Get
        End Property
        
        Public Overrides Sub Up()
            ' The key is an identity bigint. ContactType is capped at 25 characters and
            ' ContactValue at 50, and neither may be null. Deleting an ePackage row removes its
            ' contact points through the cascade, and ePackageID is indexed for lookups by
            ' package.
            CreateTable(
                "dbo.ePackageContactPoints",
                Function(c) New With
                    {
                        .EPackageContactPointId = c.Long(nullable:=False, identity:=True),
                        .ePackageID = c.Int(nullable:=False),
                        .ContactType = c.String(nullable:=False, maxLength:=25),
                        .ContactValue = c.String(nullable:=False, maxLength:=50)
                    }) _
                .PrimaryKey(Function(t) t.EPackageContactPointId) _
                .ForeignKey("dbo.ePackage", Function(t) t.ePackageID, cascadeDelete:=True) _
                .Index(Function(t) t.ePackageID)
            
        End Sub
        
        Public Overrides Sub Down()
            ' The constraint must be dropped before the table. The index goes second, so nothing
            ' still depends on the table when DropTable runs.
            DropForeignKey("dbo.ePackageContactPoints", "ePackageID", "dbo.ePackage")
            DropIndex("dbo.ePackageContactPoints", New String() { "ePackageID" })
            DropTable("dbo.ePackageContactPoints")
        End Sub
    End Class
End Namespace
