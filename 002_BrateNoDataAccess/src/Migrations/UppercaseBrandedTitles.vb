' Converts the Branded text of every existing title to upper case in one statement.
' UpdateDescriptions reports this step, tagged with PATCH_VERSION. The Id gives the migration its
' place in Entity Framework's migration order.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources

Namespace Migrations
    
    <GeneratedCodeAttribute("EntityFramework.Migrations", "6.1.3-40302")>  _
    Public NotInheritable Class UppercaseBrandedTitles
        Inherits DbMigration
        Implements IMigrationMetadata, IDBUpdate
        
        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(UppercaseBrandedTitles))
        
        ''' <summary>
        ''' Descriptions are tagged with this patch label instead of a release number.
        ''' </summary>
        Private Const PATCH_VERSION As String = "2017.4 P3"
        
        Private ReadOnly Property IMigrationMetadata_Id() As String Implements IMigrationMetadata.Id
            Get
                Return "201711102211234_2017_4_P3"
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
                Dim descriptions As New List(Of Common.POCO.DBUpdate)
                descriptions.Add(New Common.POCO.DBUpdate("Updating existing Branded records to upper case", PATCH_VERSION))
                
                Return descriptions
            End Get
        End Property
    
        Public Overrides Sub Up()
            ' There is no WHERE clause, so every row is rewritten. Rows with a NULL Branded value
            ' stay NULL, because UPPER returns NULL for NULL input.
            Sql("UPDATE Titles SET Branded = UPPER(Branded)")
        End Sub
        
        ''' <summary>
        ''' Up keeps no copy of the earlier casing, so Down leaves the upper-case values in place.
        ''' </summary>
        Public Overrides Sub Down()
            
        End Sub
    End Class
End Namespace
