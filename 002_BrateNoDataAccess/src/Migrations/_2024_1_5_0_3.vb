' Adds a required integer column to eRequestDocuments for the page count of a returned document,
' and reports the change through IDBUpdate. The migrator reads Id and Target from
' IMigrationMetadata, then calls Up to add the column or Down to drop it. Dropping the column in
' Down discards every stored count.
Imports System
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources
Imports BrateNo.Common.POCO

Namespace Migrations
    
    <GeneratedCode("EntityFramework.Migrations", "6.4.4")>
    Public NotInheritable Class _2024_1_5_0_3
        Inherits DbMigration
        Implements IMigrationMetadata, IDBUpdate 
    
        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(_2024_1_5_0_3))
        Private Const RELEASE_VERSION As String = "2024.1.0.0"
        
        Private ReadOnly Property Id() As String Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata.Id
            Get
                ' The timestamp makes this the last of the steps shown here, a few hours after
                ' _2024_1_5_0_2.
                Return "202312061912179_2024_1_5_0_3"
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
                l.Add(New DBUpdate("Added column to ERequestDocuments to store the number of pages on the returned docuemnt.", RELEASE_VERSION))
                Return l
            End Get
        End Property
        
        Public Overrides Sub Up()
            ' The column is non-nullable with no default given here. EF's SQL Server generator
            ' then supplies a zero default, so existing rows get 0.
            AddColumn("dbo.eRequestDocuments", "ReturnDocumentPageCount", Function(c) c.Int(nullable:=False))
        End Sub
        
        Public Overrides Sub Down()
            ' Removing the column deletes its values. Reapplying Up afterwards starts every row at
            ' the default again.
            DropColumn("dbo.eRequestDocuments", "ReturnDocumentPageCount")
        End Sub
    End Class
End Namespace
