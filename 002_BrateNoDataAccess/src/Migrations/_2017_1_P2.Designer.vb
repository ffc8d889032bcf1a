Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources
Imports BrateNo.Common

Namespace Migrations
    <GeneratedCode("EntityFramework.Migrations", "6.1.3-40302")>
    Public NotInheritable Class _2017_1_P2
        Inherits DbMigration
        Implements IMigrationMetadata
        Implements IDBUpdate

        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(_2017_1_P2))

        Private Const RELEASE_VERSION As String = "2017.1 P2"

        Public ReadOnly Property UpdateDescriptions As List(Of POCO.DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Return New List(Of POCO.DBUpdate) From {
                    New POCO.DBUpdate("Add 'MortgageRegReport' field to FeeItems table", RELEASE_VERSION) 'use quotes to descripbe each item
                }
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Id() As String Implements IMigrationMetadata.Id
            Get
                Return "201701012217204_2017_1_P2"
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
