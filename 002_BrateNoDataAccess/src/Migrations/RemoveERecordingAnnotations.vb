' Deletes annotation rows belonging to eRecording packages whose WorkflowTaskID is null, and does
' nothing on rollback. The Id and Target properties place it in Entity Framework's migration
' history, and UpdateDescriptions reports it under the 2024.4 release.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources
Imports System.Text

Namespace Migrations

    <GeneratedCode("EntityFramework.Migrations", "6.5.1")>
    Public NotInheritable Class RemoveERecordingAnnotations
        Inherits DbMigration
        Implements IDBUpdate
        Implements IMigrationMetadata

        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(RemoveERecordingAnnotations))

        Private Const RELEASE_VERSION As String = "2024.4.0.0"

        Public ReadOnly Property UpdateDescriptions As List(Of Common.POCO.DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim result As New List(Of Common.POCO.DBUpdate)
                result.Add(New Common.POCO.DBUpdate(
                           "Removing eRecording annotation info left by completed packages.", RELEASE_VERSION))
                Return result
            End Get
        End Property
        Public Overrides Sub Up()
            Dim statement As StringBuilder = New StringBuilder

            ' The subquery picks every package with no WorkflowTaskID, and the outer DELETE
            ' removes all annotations of those packages; when no package matches, nothing is
            ' deleted. A later run only finds annotations added since.
            statement.AppendLine("Delete From ePackageAnnotations Where ePackageID In ")
            statement.AppendLine("(Select ePackageId From ePackage where WorkflowTaskID is null) ")

            Me.Sql(statement.ToString())
        End Sub

        ''' <summary>
        ''' Down is empty, so rolling back leaves the deleted annotations gone; nothing this
        ''' migration keeps could rebuild them.
        ''' </summary>
        Public Overrides Sub Down()

        End Sub


        Private ReadOnly Property IMigrationMetadata_Id As String Implements IMigrationMetadata.Id
            Get
                Return "202409031918517_2024_4_5_0_1"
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
