' Lets each title point at a TitleBrands row and each user store an email signature, then fills
' the new title link from the existing brand text columns. Entity Framework reads the Id and
' Target metadata to track this migration and runs Up or Down. UpdateDescriptions lists the steps,
' each tagged with the release version.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources

Namespace Migrations
    
    <GeneratedCodeAttribute("EntityFramework.Migrations", "6.1.3-40302")>  _
    Public NotInheritable Class AddBrandCodeAndEmailSignature
        Inherits DbMigration
        Implements IMigrationMetadata, IDBUpdate
        
        ''' <summary>
        ''' Supplies the Target model snapshot from the resources embedded with this class.
        ''' </summary>
        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(AddBrandCodeAndEmailSignature))
        
        Private Const RELEASE_VERSION As String = "2018.1.4.0"
        
        ''' <summary>
        ''' Entity Framework records this Id in its migration history and orders migrations by it,
        ''' so it must not change once applied.
        ''' </summary>
        Private ReadOnly Property IMigrationMetadata_Id() As String Implements IMigrationMetadata.Id
            Get
                Return "201711092043574_2018_1_4_1"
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
        
        Public ReadOnly Property UpdateDescriptions As List(Of Common.POCO.DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                ' A new list is built on each read, with one entry per kind of change made in Up.
                Dim descriptions As New List(Of Common.POCO.DBUpdate)
                descriptions.Add(New Common.POCO.DBUpdate("Adding BrandCodeId column to Titles", RELEASE_VERSION))
                descriptions.Add(New Common.POCO.DBUpdate("Updating BrandCodeId to matching Title Brands", RELEASE_VERSION))
                descriptions.Add(New Common.POCO.DBUpdate("Adding EmailSignature column to Users", RELEASE_VERSION))
                
                Return descriptions
            End Get
        End Property
    
        Public Overrides Sub Up()
            ' Both columns are nullable, so existing rows start as NULL and a title with no
            ' matching brand still satisfies the foreign key.
            AddColumn("dbo.Titles", "BrandCodeId", Function(c) c.Int())
            AddColumn("dbo.Users", "EmailSignature", Function(c) c.String())
            CreateIndex("dbo.Titles", "BrandCodeId")
            AddForeignKey("dbo.Titles", "BrandCodeId", "dbo.TitleBrands", "ID")
            ' The backfill runs from the strictest match to the loosest. Here Alpha, Name and Code
            ' must all agree.
            Sql("UPDATE Titles SET BrandCodeId = TB.ID FROM Titles T INNER JOIN TitleBrands TB ON TB.Alpha = T.BrandAlpha AND TB.Name = T.Branded AND TB.Code = T.BrandCode")
            ' This pass only touches rows that are still NULL, so an exact match is never
            ' overwritten. For example, a title whose Branded text matches no brand but whose
            ' Alpha and Code match an active brand is filled here, and TOP 1 takes a single ID.
            Sql("UPDATE Titles SET BrandCodeId = (SELECT TOP 1 ID FROM TitleBrands TB WHERE TB.Alpha = Titles.BrandAlpha AND TB.Code = Titles.BrandCode AND TB.Active = 1) WHERE BrandCodeId IS NULL")
            ' The last resort matches on Code alone among active brands. Titles that match nothing
            ' keep NULL.
            Sql("UPDATE Titles SET BrandCodeId = (SELECT TOP 1 ID FROM TitleBrands TB WHERE TB.Code = Titles.BrandCode AND TB.Active = 1) WHERE BrandCodeId IS NULL")
        End Sub
        
        Public Overrides Sub Down()
            ' The foreign key and index are dropped before the column, because the column cannot
            ' be removed while they depend on it.
            DropForeignKey("dbo.Titles", "BrandCodeId", "dbo.TitleBrands")
            DropIndex("dbo.Titles", New String() { "BrandCodeId" })
            DropColumn("dbo.Users", "EmailSignature")
            DropColumn("dbo.Titles", "BrandCodeId")
        End Sub
    End Class
End Namespace
