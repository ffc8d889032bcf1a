' Records a migration step that changes no schema, so it still gets a history entry, a model
' snapshot and an update-log description. Up and Down are both empty. Applying or reverting it
' only moves the migration history marker.
Imports System
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources
Imports BrateNo.Common.POCO

Namespace Migrations
    
    <GeneratedCode("EntityFramework.Migrations", "6.4.4")>
    Public NotInheritable Class _2024_1_5_0_1
        Inherits DbMigration
        Implements IMigrationMetadata, IDBUpdate 
    
        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(_2024_1_5_0_1))
        Private Const RELEASE_VERSION As String = "2024.1.0.0"
        
        Private ReadOnly Property Id() As String Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata.Id
            Get
                ' The Id still sets this step's position in the ordered migration list, even
                ' though the step does nothing to the schema.
                Return "202311301616051_2024_1_5_0_1"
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
                l.Add(New DBUpdate("Migration to update config to correct state table values.", RELEASE_VERSION))
                Return l
            End Get
        End Property
        
        ''' <summary>
        ''' Left empty, so applying this migration issues no SQL.
        ''' </summary>
        Public Overrides Sub Up()
        End Sub
        
        ''' <summary>
        ''' Also empty, so rolling back past this step changes no data.
        ''' </summary>
        Public Overrides Sub Down()
        End Sub
    End Class
End Namespace
