Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources
Imports BrateNo.Common.POCO

Namespace Migrations
    
    <GeneratedCodeAttribute("EntityFramework.Migrations", "6.4.4")>  _
    Public NotInheritable Class _2022_4_5_P1_1
        Inherits DbMigration
        Implements IMigrationMetadata, IDBUpdate
        
        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(_2022_4_5_P1_1))
        
        Private ReadOnly Property IMigrationMetadata_Id() As String Implements IMigrationMetadata.Id
            Get
                Return "202209061652159_2022_4_5_P1_1"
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
        
        Const RELEASE_VERSION As String = "2022.4.5.0"
        
        ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim updates As New List(Of DBUpdate)
                updates.Add(New DBUpdate("Removed Tyler Payments payment type from PaymentTypes table.", RELEASE_VERSION))
                Return updates
            End Get
        End Property
        
        Public Overrides Sub Up()
        End Sub
        
        Public Overrides Sub Down()
        End Sub
    End Class
End Namespace
