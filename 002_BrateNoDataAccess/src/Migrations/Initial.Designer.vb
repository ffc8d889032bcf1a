Option Explicit On
Option Strict On

Imports System.CodeDom.Compiler
Imports System.Collections.Generic
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources

Namespace Migrations
<GeneratedCode("EntityFramework.Migrations", "6.1.3-40302")>
Partial Public NotInheritable Class Initial
    Implements IMigrationMetadata, IDBUpdate

    Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(Initial))


    Private ReadOnly Property IMigrationMetadata_Id() As String Implements IMigrationMetadata.Id
        Get
            Return "201611141903349_Initial"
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
            Return New List(Of Common.POCO.DBUpdate)
        End Get
    End Property

End Class
End Namespace
