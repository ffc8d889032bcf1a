' Adds a required IsProtected flag to the Instruments table and drops it on rollback. The Id and
' Target properties place it in Entity Framework's migration history, and UpdateDescriptions
' reports it under the 2025.1 release.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources
Imports System.Text

Namespace Migrations
    <GeneratedCode("EntityFramework.Migrations", "6.5.1")>
    Public NotInheritable Class AddProtectedInstrumentFlag
        Inherits DbMigration
        Implements IDBUpdate
        Implements IMigrationMetadata

        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(AddProtectedInstrumentFlag))

        Private Const RELEASE_VERSION As String = "2025.1.0.0"

        Public ReadOnly Property UpdateDescriptions As List(Of Common.POCO.DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                ' Each read builds a new list holding one entry that pairs the description with
                ' RELEASE_VERSION, so callers may change it freely.
                Dim result As New List(Of Common.POCO.DBUpdate)
                result.Add(New Common.POCO.DBUpdate(
                           "Added flag to Instruments table to track Protected Instruments.", RELEASE_VERSION))
                Return result
            End Get
        End Property


        Public Overrides Sub Up()
            ' Declared non-nullable, so every instrument row, including those already present,
            ' must carry a value once the column exists.
            AddColumn("dbo.Instruments", "IsProtected",
            Function(c) c.Boolean(nullable:=False))
        End Sub

        Public Overrides Sub Down()
            ' Dropping the column discards every stored flag; applying Up again does not bring the
            ' old values back.
            DropColumn("dbo.Instruments", "IsProtected")
        End Sub


        Private ReadOnly Property IMigrationMetadata_Id As String Implements IMigrationMetadata.Id
            Get
                Return "202410311726385_2025_1_3_0_1"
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
