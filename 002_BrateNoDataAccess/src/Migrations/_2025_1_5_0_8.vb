' Registers an Entity Framework 6 migration that runs no schema operations in Up or Down. EF still
' orders and records it by Id and reads its Target model from resources, while IDBUpdate gives one
' release-tagged update description.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources
Imports BrateNo.Common.POCO

Namespace Migrations

    <GeneratedCode("EntityFramework.Migrations", "6.5.1")>
    Public NotInheritable Class _2025_1_5_0_8
        Inherits DbMigration
        Implements IMigrationMetadata
        Implements IDBUpdate

        ''' <summary>
        ''' Resources are found by the class's full type name; GetString gives Nothing when the key
        ''' is absent.
        ''' </summary>
        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(_2025_1_5_0_8))
        Private Const RELEASE_VERSION As String = "2025.1.0.0"

        Private ReadOnly Property IMigrationMetadata_Id() As String Implements IMigrationMetadata.Id
            Get
                ' The Id fixes this migration's position in EF's ordering and is stored in the
                ' history table, so it must stay unchanged.
                Return "202412201739440_2025_1_5_0_8"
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
                ' Created fresh on every read, so changes to the returned list do not persist.
                Dim descriptions As List(Of DBUpdate) = New List(Of DBUpdate)

                descriptions.Add(New DBUpdate("Additional configuration update to MelriBexFields for Record Shielding for Document Instrument fields.", RELEASE_VERSION))

                Return descriptions
            End Get
        End Property

        Public Overrides Sub Up()
        End Sub

        Public Overrides Sub Down()
        End Sub

    End Class

End Namespace
