' Widens the Zip column of the Customers and ZipCodes tables to 15 characters as an Entity
' Framework 6 code-first migration, and also reports the change to the application's update log
' through IDBUpdate. The migrator reads Id and Target through IMigrationMetadata to place and
' check this step, then calls Up to apply it or Down to revert it. Up leaves the IX_Zip index on
' ZipCodes alone. Down drops that index, narrows both columns, and then recreates the index with
' fixed options.
Imports System
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources
Imports BrateNo.Common.POCO

Namespace Migrations
    
    <GeneratedCode("EntityFramework.Migrations", "6.4.4")>
    Public NotInheritable Class _2024_1_4_0_1
        Inherits DbMigration
        Implements IMigrationMetadata, IDBUpdate 
    
        ''' <summary>
        ''' Reads the resource file embedded for this exact type, which holds the "Target" model
        ''' snapshot.
        ''' </summary>
        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(_2024_1_4_0_1))
        Private Const RELEASE_VERSION As String = "2024.1.0.0"
        
        Private ReadOnly Property Id() As String Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata.Id
            Get
                ' The timestamp prefix orders this migration among the others and is the key
                ' stored in the migration history table.
                Return "202311151912232_2024_1_4_0_1"
            End Get
        End Property
        
        Private ReadOnly Property Source() As String Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata.Source
            Get
                ' Nothing means no source model is stored for comparison.
                Return Nothing
            End Get
        End Property
        
        Private ReadOnly Property Target() As String Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata.Target
            Get
                Return Resources.GetString("Target")
            End Get
        End Property
        
        ''' <summary>
        ''' A new single-entry list is built on each read, tagged with the shared release version.
        ''' </summary>
        Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim l As New List(Of DBUpdate)
                l.Add(New DBUpdate("Increased size of Zip field in Customers and ZipCodes.", RELEASE_VERSION))
                Return l
            End Get
        End Property
        
        Public Overrides Sub Up()
            AlterColumn("dbo.Customers", "Zip", Function(c) c.String(maxLength:=15))
            AlterColumn("dbo.ZipCodes", "Zip", Function(c) c.String(maxLength:=15, nullable:=False))
        End Sub
        
        Public Overrides Sub Down()
            Sql("DROP INDEX [IX_Zip] ON [dbo].[ZipCodes]")
            AlterColumn("dbo.ZipCodes", "Zip", Function(c) c.String(maxLength:=5, nullable:=False))
            ' The old lengths differ per table, 5 for ZipCodes and 10 for Customers. Rows holding
            ' longer zips make this shrink fail.
            AlterColumn("dbo.Customers", "Zip", Function(c) c.String(maxLength:=10))
            Sql("CREATE NONCLUSTERED INDEX [IX_Zip] ON [dbo].[ZipCodes]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "	[Zip] ASC" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & ")WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, SORT_IN_TEMPDB = OFF, DROP_EXISTING = OFF, ONLINE = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON, FILLFACTOR = 90) ON" & _ 
                " [PRIMARY]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "GO")
        End Sub
    End Class
End Namespace
