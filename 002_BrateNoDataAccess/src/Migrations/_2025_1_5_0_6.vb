' Entity Framework 6 migration that leaves the schema as it is, since both Up and Down are empty.
' EF reads its Id and a Target model snapshot from resources, and IDBUpdate returns one update
' description stamped with the release version.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources
Imports BrateNo.Common.POCO

Namespace Migrations

    <GeneratedCode("EntityFramework.Migrations", "6.5.1")>
    Public NotInheritable Class _2025_1_5_0_6
        Inherits DbMigration
        Implements IMigrationMetadata
        Implements IDBUpdate

        ''' <summary>
        ''' Finds the resource set by this type's full name; an absent "Target" key yields Nothing.
        ''' </summary>
        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(_2025_1_5_0_6))
        Private Const RELEASE_VERSION As String = "2025.1.0.0"

        Private ReadOnly Property IMigrationMetadata_Id() As String Implements IMigrationMetadata.Id
            Get
                ' EF orders migrations by this Id and records it once applied, so it must not be
                ' edited afterwards.
                Return "202412171832300_2025_1_5_0_6"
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
                Dim descriptions As List(Of DBUpdate) = New List(Of DBUpdate)

                descriptions.Add(New DBUpdate("Configuration update to MelriBexFields for Record Shielding for Document Instrument fields.", RELEASE_VERSION))

                Return descriptions
            End Get
        End Property

        Public Overrides Sub Up()
        End Sub

        ''' <summary>
        ''' Rolling back runs no operations; EF just drops this migration's history row.
        ''' </summary>
        Public Overrides Sub Down()
        End Sub

    End Class

End Namespace
