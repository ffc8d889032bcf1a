Imports System.CodeDom.Compiler
Imports System.Data.Entity.Infrastructure
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources

Namespace Migrations

<GeneratedCode("EntityFramework.Migrations", "6.4.4")>
Public NotInheritable Class _2024_1_1_0_4
    Inherits DbMigration
    Implements IMigrationMetadata
    Implements IDBUpdate

    Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(_2024_1_1_0_4))

    Const RELEASE_VERSION As String = "2024.1.0.0"

    Public ReadOnly Property UpdateDescriptions As System.Collections.Generic.List(Of Common.POCO.DBUpdate) Implements IDBUpdate.UpdateDescriptions
        Get
            Return New List(Of Common.POCO.DBUpdate) From {
                New Common.POCO.DBUpdate("Added security key for custom form designer.", RELEASE_VERSION)
            }
        End Get
    End Property

    Private ReadOnly Property IMigrationMetadata_Id() As String Implements IMigrationMetadata.Id
        Get
            Return "202310182004176_2024_1_1_0_4"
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
