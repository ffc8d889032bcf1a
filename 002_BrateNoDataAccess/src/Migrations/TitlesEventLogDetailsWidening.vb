' A migration that widens TitlesEventLog.Details from 255 characters to unlimited length, and
' narrows it back on rollback. UpdateDescriptions reports the change.
Option Strict Off

Imports System
Imports System.Data.Entity.Migrations
Imports Microsoft.VisualBasic
Imports System.Collections.Generic
Imports BrateNo.Common.POCO

Namespace Migrations
    Public NotInheritable Class TitlesEventLogDetailsWidening
        Inherits DbMigration
        Implements IDBUpdate

        Private Const RELEASE_VERSION As String = "2025.1.4.1"

        ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim result As New List(Of DBUpdate)

                result.Add(New DBUpdate("Updated TitleEventLog.Details column to allow for more characters", RELEASE_VERSION))
                Return result
            End Get
        End Property

        Public Overrides Sub Up()
            ' Calling c.String() without maxLength gives Entity Framework's default for strings,
            ' which is an unbounded, nullable Unicode column.
            AlterColumn("dbo.TitlesEventLog", "Details", Function(c) c.String())
        End Sub

        Public Overrides Sub Down()
            ' Rolling back limits the column to 255 characters again. SQL Server refuses the ALTER
            ' if any stored Details value is longer than that.
            AlterColumn("dbo.TitlesEventLog", "Details", Function(c) c.String(maxLength:=255))
        End Sub

    End Class
End Namespace
