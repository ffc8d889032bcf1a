' A schema-neutral Entity Framework 6 migration: Up and Down do nothing, yet EF still tracks it by
' Id and compares models through the Target snapshot kept in resources. Through IDBUpdate it also
' reports one release-tagged update description.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources
Imports BrateNo.Common.POCO

Namespace Migrations

    <GeneratedCode("EntityFramework.Migrations", "6.5.1")>
    Public NotInheritable Class _2025_1_5_0_2
        Inherits DbMigration
        Implements IMigrationMetadata
        Implements IDBUpdate

        ''' <summary>
        ''' The resource set is found by this type's full name, so renaming or moving the class
        ''' breaks the Target lookup.
        ''' </summary>
        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(_2025_1_5_0_2))
        Private Const RELEASE_VERSION As String = "2025.1.0.0"

        Private ReadOnly Property IMigrationMetadata_Id() As String Implements IMigrationMetadata.Id
            Get
                ' The history table keys on this exact Id, and its ordering decides where this
                ' migration runs among the others.
                Return "202412112304323_2025_1_5_0_2"
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Source() As String Implements IMigrationMetadata.Source
            Get
                Return Nothing
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Target() As String Implements IMigrationMetadata.Target
            Get
                ' The stored model snapshot EF uses as this migration's end state.
                Return Resources.GetString("Target")
            End Get
        End Property

        Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim descriptions As List(Of DBUpdate) = New List(Of DBUpdate)

                descriptions.Add(New DBUpdate("Additional configuration update to MelriBexFields for Record Shielding in the Index Report.", RELEASE_VERSION))

                Return descriptions
            End Get
        End Property

        Public Overrides Sub Up()
        End Sub

        Public Overrides Sub Down()
        End Sub

    End Class

End Namespace
