' Adds a migration step that changes no schema. Up and Down run no SQL, so applying or reverting
' it only adds or removes its Id in EF's history, and its target model snapshot from the resources
' becomes the one EF compares against. Through IDBUpdate it still contributes one release note
' under 2020.3.0.0.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources
Namespace Migrations
    ''' <summary>
    ''' This is an empty migration to represent this version.
    ''' </summary>
    <GeneratedCodeAttribute("EntityFramework.Migrations", "6.4.0")>
    Public NotInheritable Class SyncCityForeignKeys
        Inherits DbMigration
        Implements IMigrationMetadata
        Implements IDBUpdate

        Private Const RELEASE_VERSION As String = "2020.3.0.0"
        'Foreign Key model sync for Cities in Legal model

        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(SyncCityForeignKeys))

        Private ReadOnly Property IMigrationMetadata_Id() As String Implements IMigrationMetadata.Id
            Get
                ' EF keys the history entry on this Id even though no SQL runs, so it must not
                ' change once the migration has been applied.
                Return "202004202140003_2020_3_2_2"
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Source() As String Implements IMigrationMetadata.Source
            Get
                Return Nothing
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Target() As String Implements IMigrationMetadata.Target
            Get
                ' Because Up and Down are empty, this snapshot is the only thing the migration
                ' changes for EF, and later migrations are compared against it.
                Return Resources.GetString("Target")
            End Get
        End Property

        Public ReadOnly Property UpdateDescriptions() As List(Of Common.POCO.DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim DBUpdateList As New List(Of Common.POCO.DBUpdate)

                DBUpdateList.Add(New Common.POCO.DBUpdate("Foreign Key model sync for Cities in Legal model", RELEASE_VERSION))

                Return DBUpdateList
            End Get
        End Property

        Public Overrides Sub Up()

        End Sub

        ''' <summary>
        ''' Reverting likewise changes no data or schema, and only removes the history entry.
        ''' </summary>
        Public Overrides Sub Down()

        End Sub
    End Class
End Namespace
