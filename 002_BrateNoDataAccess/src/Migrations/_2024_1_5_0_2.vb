' Renames the display name of one security key row in the Keys table, and describes the change
' through IDBUpdate. Only Up does any work, through a single UPDATE. Down is empty, so rolling
' back keeps the new name in place.
Imports System
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources
Imports BrateNo.Common.POCO

Namespace Migrations
    
    <GeneratedCode("EntityFramework.Migrations", "6.4.4")>
    Public NotInheritable Class _2024_1_5_0_2
        Inherits DbMigration
        Implements IMigrationMetadata, IDBUpdate 
    
        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(_2024_1_5_0_2))
        Private Const RELEASE_VERSION As String = "2024.1.0.0"
        
        Private ReadOnly Property Id() As String Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata.Id
            Get
                ' This timestamp places the step between _2024_1_5_0_1 and _2024_1_5_0_3.
                Return "202312061620253_2024_1_5_0_2"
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
                l.Add(New DBUpdate("Updated name of security key for custom document forms.", RELEASE_VERSION))
                Return l
            End Get
        End Property
        
        Public Overrides Sub Up()
            ' The row is matched by its KeyID, and only KeyName changes. If no such key exists,
            ' zero rows are updated and no error is raised. Running it a second time sets the same
            ' value again.
            Sql("UPDATE [dbo].[Keys] SET [KeyName] = 'Design Custom Document Forms' WHERE KeyID = 'design_custom_forms'")
        End Sub
        
        ''' <summary>
        ''' No reverse UPDATE is issued, so the earlier KeyName is not restored.
        ''' </summary>
        Public Overrides Sub Down()
        End Sub
    End Class
End Namespace
