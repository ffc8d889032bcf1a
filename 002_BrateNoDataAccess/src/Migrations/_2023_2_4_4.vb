Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources
Imports BrateNo.Common.Core
Imports BrateNo.Common.POCO

Namespace Migrations
    ''' <summary>
    ''' An Entity Framework 6 code-first migration that adds a required DataType column to the
    ''' eRequestPDFFields table and drops it on rollback. EF reads the Id, Source and Target
    ''' metadata through IMigrationMetadata, with the Target model snapshot loaded from this class's
    ''' resources. Through IDBUpdate it also supplies a release note for the update log.
    ''' </summary>
    <GeneratedCode("EntityFramework.Migrations", "6.4.4")>
    Public NotInheritable Class _2023_2_4_4
        Inherits DbMigration
        Implements IMigrationMetadata, IDBUpdate

        ''' <summary>
        ''' Looks up resources keyed on this type, so Target depends on a paired resource file
        ''' holding a "Target" entry.
        ''' </summary>
        Private ReadOnly Resources As New ResourceManager(GetType(_2023_2_4_4))

        Private ReadOnly Property IMigrationMetadata_Id() As String Implements IMigrationMetadata.Id
            Get
                ' EF orders and tracks applied migrations by this Id, so changing it makes
                ' databases see this migration as not yet applied.
                Return "202302250350302_2023_2_4_4"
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

        Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                ' A fresh list is built on every read, so callers never share or alter one copy.
                Dim migrationDescriptions As New List(Of DBUpdate)
                ' Release note shown in the update log, tagged with RELEASE_VERSION.
                migrationDescriptions.Add(New DBUpdate($"Added DataType column in eRequestPDFFields table.", RELEASE_VERSION))
                Return migrationDescriptions
            End Get
        End Property

        Public Overrides Sub Up()
            ' Non-Unicode varchar(25) that cannot be null; rows already present take the default
            ' given here, and SQL Server refuses values over 25 characters.
            AddColumn("dbo.eRequestPDFFields", "DataType", Function(c) c.String(nullable:=False, maxLength:=25, unicode:=False, defaultValue:=""))
        End Sub

        Public Overrides Sub Down()
            ' Dropping the column discards every stored DataType value.
            DropColumn("dbo.eRequestPDFFields", "DataType")
        End Sub

        ''' <summary>
        ''' Every note from this migration carries this version tag.
        ''' </summary>
        Private Const RELEASE_VERSION As String = "2023.2.0.0"
    End Class
End Namespace
