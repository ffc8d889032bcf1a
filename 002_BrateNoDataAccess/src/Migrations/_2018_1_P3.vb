' Declares an Entity Framework 6 migration that adds two required, fixed-width text columns to
' dbo.WorkstationDetails and removes them again on Down. Its UpdateDescriptions carries one
' DBUpdate tagged with RELEASE_VERSION. Its Id places it directly after _2018_1_5_2 in Entity
' Framework's string ordering of Ids.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources
Imports BrateNo.Common.POCO

Namespace Migrations
    <GeneratedCode("EntityFramework.Migrations", "6.1.3-40302")>
    Public NotInheritable Class _2018_1_P3
        Inherits DbMigration
        Implements IMigrationMetadata, IDBUpdate

        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(_2018_1_P3))

        Const RELEASE_VERSION As String = "2018.1.5.0"

        Private ReadOnly Property IMigrationMetadata_Id As String Implements IMigrationMetadata.Id
            Get
                Return "201801031702365_2018_1_P3"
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
                Return New List(Of DBUpdate) From {
                    New DBUpdate("Adding additional fields to the WorkstationDetails table.", RELEASE_VERSION)
                }
            End Get
        End Property

        Public Overrides Sub Up()
            ' On SQL Server, unicode:=False with maxLength 15 maps to varchar(15), and
            ' nullable:=False makes every row require a value.
            AddColumn("dbo.WorkstationDetails", "MaxDotNet", Function(c) c.String(nullable:=False, maxLength:=15, unicode:=False))
            AddColumn("dbo.WorkstationDetails", "ShellVersion", Function(c) c.String(nullable:=False, maxLength:=15, unicode:=False))
        End Sub

        Public Overrides Sub Down()
            ' Drops the columns in the reverse order of Up, so Down mirrors Up step for step.
            DropColumn("dbo.WorkstationDetails", "ShellVersion")
            DropColumn("dbo.WorkstationDetails", "MaxDotNet")
        End Sub

    End Class
End Namespace
