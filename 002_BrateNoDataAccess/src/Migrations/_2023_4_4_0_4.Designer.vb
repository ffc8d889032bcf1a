Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources

Namespace Migrations
    <GeneratedCode("EntityFramework.Migrations", "6.4.4")>
    Partial Public NotInheritable Class _2023_4_4_0_4
        Implements IMigrationMetadata
        Implements IDBUpdate
        Private ReadOnly Resources As New ResourceManager(GetType(_2023_4_4_0_4))
        Private Const RELEASE_VERSION As String = "2023.4.0.0"

        Private ReadOnly Property IMigrationMetadata_Id As String Implements IMigrationMetadata.Id
            Get
                Return "202308221945487_2023_4_4_0_4"
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Source As String Implements IMigrationMetadata.Source
            Get
                Return Nothing
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Target As String Implements IMigrationMetadata.Target
            Get
                Return Resources.GetString("Target")
            End Get
        End Property

        Public ReadOnly Property UpdateDescriptions As Global.System.Collections.Generic.List(Of Global.BrateNo.Common.POCO.DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim l = New List(Of Common.POCO.DBUpdate)
                l.Add(New Common.POCO.DBUpdate("Model Sync.", RELEASE_VERSION))
                Return l
            End Get
        End Property
    End Class
End Namespace
