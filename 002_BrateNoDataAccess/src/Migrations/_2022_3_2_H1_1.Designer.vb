Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources
Imports BrateNo.Common.POCO

Namespace Migrations
    
    <GeneratedCodeAttribute("EntityFramework.Migrations", "6.4.4")>  _
    Public NotInheritable Class _2022_3_2_H1_1
        Inherits DbMigration
        Implements IMigrationMetadata, IDBUpdate
        
        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(_2022_3_2_H1_1))
        
        Private ReadOnly Property IMigrationMetadata_Id() As String Implements IMigrationMetadata.Id
            Get
                Return "202208222159112_2022_3_2_H1_1"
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
        
        Const RELEASE_VERSION As String = "2022.3.2.1"
        
        ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim updates As New List(Of DBUpdate)
                updates.Add(New DBUpdate("Updates for adding a default Tyler Payments payment type.", RELEASE_VERSION))
                Return updates
            End Get
        End Property
        
        Public Overrides Sub Up()
            AddColumn("dbo.PaymentTypes", "IsTylerPayments", Function(c) c.Boolean(nullable:=False))
            AlterColumn("dbo.eVendors", "PaymentType", Function(c) c.String(maxLength:=25))
            AlterColumn("dbo.PaymentTypes", "Name", Function(c) c.String(maxLength:=25))
        End Sub
        
        Public Overrides Sub Down()
            AlterColumn("dbo.PaymentTypes", "Name", Function(c) c.String(maxLength:=12))
            AlterColumn("dbo.eVendors", "PaymentType", Function(c) c.String(maxLength:=12))
            DropColumn("dbo.PaymentTypes", "IsTylerPayments")
        End Sub
    End Class
End Namespace
