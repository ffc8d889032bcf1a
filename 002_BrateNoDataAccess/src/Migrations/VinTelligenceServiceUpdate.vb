' A schema-free migration that reports one DBUpdate through IDBUpdate. It reuses the description
' text of VinTelligenceServiceConfiguration under a later release.
Option Strict Off

Imports System
Imports System.Data.Entity.Migrations
Imports Microsoft.VisualBasic
Imports System.Collections.Generic
Imports BrateNo.Common.POCO

Namespace Migrations
    Public NotInheritable Class VinTelligenceServiceUpdate
        Inherits DbMigration
        Implements IDBUpdate

        Private Const RELEASE_VERSION As String = "2025.1.1.4"

        ''' <summary>
        ''' Each read returns a new single-item list built from the description and RELEASE_VERSION.
        ''' </summary>
        ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim result As New List(Of DBUpdate)

                result.Add(New DBUpdate("Configuration update for VinTelligence Service", RELEASE_VERSION))
                Return result
            End Get
        End Property

        ''' <summary>
        ''' Up and Down are empty, so applying or reverting the migration never alters the database.
        ''' </summary>
        Public Overrides Sub Up()
        End Sub

        Public Overrides Sub Down()
        End Sub

    End Class
End Namespace
