Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources

Namespace Migrations
    
    <GeneratedCodeAttribute("EntityFramework.Migrations", "6.4.0")>  _
    Public NotInheritable Partial Class _2020_2_3_2
        Inherits DbMigration
        Implements IMigrationMetadata, IDBUpdate
        
        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(_2020_2_3_2))
        
        Private Const RELEASE_VERSION As String = "2020.2.0.0"
        
        Private ReadOnly Property IMigrationMetadata_Id() As String Implements IMigrationMetadata.Id
            Get
                Return "202001272317305_2020_2_3_2"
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
                Dim m_list As List(Of Common.POCO.DBUpdate) = New List(Of Common.POCO.DBUpdate)
                m_list.Add(New Common.POCO.DBUpdate("Added auditing exclusions for specific option keys", RELEASE_VERSION))
                Return m_list
            End Get
        End Property
    End Class
End Namespace
