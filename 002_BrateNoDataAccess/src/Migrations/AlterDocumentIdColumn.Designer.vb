Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources

Namespace Migrations
    <GeneratedCode("EntityFramework.Migrations", "6.5.1")>
    Partial Public NotInheritable Class AlterDocumentIdColumn
        Implements IMigrationMetadata

        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(AlterDocumentIdColumn))

        Private ReadOnly Property Id() As String Implements IMigrationMetadata.Id
            Get
                Return "202512042041416_2025_4_5_0_2"
            End Get
        End Property

        Private ReadOnly Property Source() As String Implements IMigrationMetadata.Source
            Get
                Return Nothing
            End Get
        End Property

        Private ReadOnly Property Target() As String Implements IMigrationMetadata.Target
            Get
                Return Resources.GetString("Target")
            End Get
        End Property
    End Class
End Namespace
