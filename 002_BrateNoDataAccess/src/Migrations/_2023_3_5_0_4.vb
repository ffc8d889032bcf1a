' Entity Framework 6 migration that adds a nullable DateProcessed datetime column to
' eRequestDocuments and drops it on rollback. It carries the same RELEASE_VERSION tag as its
' sibling migrations.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports BrateNo.Common.POCO
Imports BrateNo.Common.Core
Imports BrateNo.Common.Enums


Namespace Migrations
    <GeneratedCode("EntityFramework.Migrations", "6.4.4")>
    Public NotInheritable Class _2023_3_5_0_4
        Inherits DbMigration
        Implements IMigrationMetadata
        Implements IDBUpdate

        Private ReadOnly Resources As New System.Resources.ResourceManager(GetType(_2023_3_5_0_4))
        Private Const RELEASE_VERSION As String = "2023.3.0.0"
        Private ReadOnly Property IMigrationMetadata_Id As String Implements IMigrationMetadata.Id
            Get
                ' 202306022037310 sorts after ModelSync1's 202306022035000, so EF applies this
                ' migration after that empty sync step.
                Return "202306022037310_2023_3_5_0_4"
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

        Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim lst As New List(Of DBUpdate)
                lst.Add(New DBUpdate("Added DateProcessed to eRequestDocuments table", RELEASE_VERSION))
                Return lst
            End Get
        End Property

        Public Overrides Sub Up()
            ' c.DateTime() without a nullable argument yields a nullable column, so rows that
            ' existed before this migration keep NULL here.
            AddColumn("dbo.eRequestDocuments", "DateProcessed", Function(c) c.DateTime())
        End Sub

        Public Overrides Sub Down()
            ' Removing the column also discards every DateProcessed value recorded since Up ran.
            DropColumn("dbo.eRequestDocuments", "DateProcessed")
        End Sub
    End Class
End Namespace
