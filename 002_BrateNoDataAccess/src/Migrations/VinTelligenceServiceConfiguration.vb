' A migration for service configuration that changes nothing in the schema. Through IDBUpdate it
' exposes a single DBUpdate.
Option Strict Off

Imports System
Imports System.Data.Entity.Migrations
Imports Microsoft.VisualBasic
Imports System.Collections.Generic
Imports BrateNo.Common.POCO
Imports System.ComponentModel.DataAnnotations

Namespace Migrations
    Public NotInheritable Class VinTelligenceServiceConfiguration
        Inherits DbMigration
        Implements IDBUpdate

        Private Const RELEASE_VERSION As String = "2025.1.1.1"

        ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim result As New List(Of DBUpdate)

                ' VinTelligenceServiceUpdate reports this same description text, but under a
                ' different release version.
                result.Add(New DBUpdate("Configuration update for VinTelligence Service", RELEASE_VERSION))
                Return result
            End Get
        End Property

        ''' <summary>
        ''' No operations run in Up or Down, so this migration leaves the database unchanged in
        ''' either direction.
        ''' </summary>
        Public Overrides Sub Up()
        End Sub

        Public Overrides Sub Down()
        End Sub

    End Class
End Namespace
