' An Entity Framework 6 migration with empty Up and Down, so no table or column changes.
' IMigrationMetadata supplies the Id EF orders by and a Target model read from resources;
' IDBUpdate supplies one description labelled with the release version.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources
Imports BrateNo.Common.POCO

Namespace Migrations

    <GeneratedCode("EntityFramework.Migrations", "6.5.1")>
    Public NotInheritable Class _2025_1_5_0_7
        Inherits DbMigration
        Implements IMigrationMetadata
        Implements IDBUpdate

        ''' <summary>
        ''' The resource set carries this type's full name, so moving or renaming the class breaks
        ''' the Target lookup.
        ''' </summary>
        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(_2025_1_5_0_7))
        Private Const RELEASE_VERSION As String = "2025.1.0.0"

        Private ReadOnly Property IMigrationMetadata_Id() As String Implements IMigrationMetadata.Id
            Get
                ' EF compares this Id against its history table, so changing it makes EF treat the
                ' migration as new.
                Return "202412192054013_2025_1_5_0_7"
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Source() As String Implements IMigrationMetadata.Source
            Get
                Return Nothing
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Target() As String Implements IMigrationMetadata.Target
            Get
                ' Model snapshot EF treats as the state after this migration.
                Return Resources.GetString("Target")
            End Get
        End Property

        Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim descriptions As List(Of DBUpdate) = New List(Of DBUpdate)

                descriptions.Add(New DBUpdate("Configuration update to MelriBexFields for Record Shielding for Party fields.", RELEASE_VERSION))

                Return descriptions
            End Get
        End Property

        Public Overrides Sub Up()
        End Sub

        Public Overrides Sub Down()
        End Sub

    End Class

End Namespace
