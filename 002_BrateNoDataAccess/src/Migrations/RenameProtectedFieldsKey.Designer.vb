Imports System
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources

Namespace Migrations
    
    <GeneratedCodeAttribute("EntityFramework.Migrations", "6.5.1")>  _
    Partial Public NotInheritable Class RenameProtectedFieldsKey
        Inherits DbMigration
        Implements IMigrationMetadata, IDBUpdate
        
        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(RenameProtectedFieldsKey))
        
        Private Const RELEASE_VERSION As String = "2026.2.0.0"
        
        Public ReadOnly Property UpdateDescriptions() As System.Collections.Generic.List(Of BrateNo.Common.POCO.DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim dbupdates = New System.Collections.Generic.List(Of BrateNo.Common.POCO.DBUpdate)
                dbupdates.Add(New BrateNo.Common.POCO.DBUpdate("Changed name of key for viewing protected documents.", RELEASE_VERSION))
                Return dbupdates
            End Get
        End Property
        
        Private ReadOnly Property IMigrationMetadata_Id() As String Implements IMigrationMetadata.Id
            Get
                Return "202603271715226_dp-6173_1"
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
    End Class
End Namespace
