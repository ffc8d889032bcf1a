' Registers InstrumentCode as one more row in TemporaryERecordingDocumentFieldTypes and deletes
' that row on rollback. The Id and Target properties place the migration in Entity Framework's
' history, and UpdateDescriptions reports it under the 2024.4 release.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources
Imports System.Text

Namespace Migrations
    <GeneratedCode("EntityFramework.Migrations", "6.5.1")>
    Public NotInheritable Class AddERecordingInstrumentCodeField
        Inherits DbMigration
        Implements IDBUpdate
        Implements IMigrationMetadata

        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(AddERecordingInstrumentCodeField))

        Private Const RELEASE_VERSION As String = "2024.4.0.0"

        Public ReadOnly Property UpdateDescriptions As List(Of Common.POCO.DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                ' Each read builds a fresh one-entry list pairing the description with
                ' RELEASE_VERSION.
                Dim result As New List(Of Common.POCO.DBUpdate)
                result.Add(New Common.POCO.DBUpdate(
                           "Adding new field to eRecording editable value types.", RELEASE_VERSION))
                Return result
            End Get
        End Property

        Public Overrides Sub Up()
            ' The INSERT names no columns, so its two values fill the table's columns in their
            ' defined order; adding or reordering columns there breaks it. Applying it twice
            ' inserts a second row unless a key on the table refuses it.
            Sql("Insert Into TemporaryERecordingDocumentFieldTypes Values(2,'InstrumentCode')")
        End Sub

        Public Overrides Sub Down()
            ' Deletes by field name rather than by the numeric value, so every row named
            ' InstrumentCode goes.
            Sql("Delete From TemporaryERecordingDocumentFieldTypes Where FieldName = 'InstrumentCode'")
        End Sub

        Private ReadOnly Property IMigrationMetadata_Id As String Implements IMigrationMetadata.Id
            Get
                Return "202409181805469_2024_4_6_0_2"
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

    End Class

End Namespace
