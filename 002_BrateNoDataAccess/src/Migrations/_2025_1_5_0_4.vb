' Implements an Entity Framework 6 migration whose Up and Down are empty, so applying it changes
' no tables. IMigrationMetadata gives EF the Id and a Target model read from resources, and
' IDBUpdate returns one update description with the release version.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources
Imports BrateNo.Common.POCO

Namespace Migrations

    <GeneratedCode("EntityFramework.Migrations", "6.5.1")>
    Public NotInheritable Class _2025_1_5_0_4
        Inherits DbMigration
        Implements IMigrationMetadata
        Implements IDBUpdate

        ''' <summary>
        ''' Resources are located by this class's full type name; GetString returns Nothing for an
        ''' absent key.
        ''' </summary>
        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(_2025_1_5_0_4))
        Private Const RELEASE_VERSION As String = "2025.1.0.0"

        Private ReadOnly Property IMigrationMetadata_Id() As String Implements IMigrationMetadata.Id
            Get
                ' The Id orders this migration among the others and is written to EF's history
                ' table, so it must stay fixed.
                Return "202412121829158_2025_1_5_0_4"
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

                descriptions.Add(New DBUpdate("Configuration update to MelriBexFields for Record Shielding in the Lien Search Report.", RELEASE_VERSION))

                Return descriptions
            End Get
        End Property

        ''' <summary>
        ''' No operations are added, so EF only records or removes the history entry.
        ''' </summary>
        Public Overrides Sub Up()
        End Sub

        Public Overrides Sub Down()
        End Sub

    End Class

End Namespace
