' An Entity Framework 6 migration whose empty Up and Down leave the schema untouched, while
' IDBUpdate supplies one description tagged with the shared release version. EF reads the Id and
' the resource-held Target model through IMigrationMetadata.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources
Imports BrateNo.Common.POCO

Namespace Migrations

    <GeneratedCode("EntityFramework.Migrations", "6.5.1")>
    Public NotInheritable Class _2025_1_5_0_10
        Inherits DbMigration
        Implements IMigrationMetadata
        Implements IDBUpdate

        ''' <summary>
        ''' Reads the resource set named after this type's full name; GetString gives Nothing when a
        ''' key is missing.
        ''' </summary>
        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(_2025_1_5_0_10))
        Private Const RELEASE_VERSION As String = "2025.1.0.0"

        Private ReadOnly Property IMigrationMetadata_Id() As String Implements IMigrationMetadata.Id
            Get
                ' EF orders migrations by this Id and stores it in its history table, so it must
                ' not change once applied.
                Return "202412231613338_2025_1_5_0_10"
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

                descriptions.Add(New DBUpdate("Additional configuration update to MelriBexFields for Record Shielding for Document Return To fields.", RELEASE_VERSION))

                Return descriptions
            End Get
        End Property

        ''' <summary>
        ''' Empty, so applying or reverting this migration only adds or removes EF's history row.
        ''' </summary>
        Public Overrides Sub Up()
        End Sub

        Public Overrides Sub Down()
        End Sub

    End Class

End Namespace
