' A migration with no schema work, tied to the Record Shielding custom legal fields change.
' UpdateDescriptions reports a single DBUpdate for it.
Option Strict Off

Imports System
Imports System.Data.Entity.Migrations
Imports Microsoft.VisualBasic
Imports System.Collections.Generic
Imports BrateNo.Common.POCO

Namespace Migrations
    Public NotInheritable Class RecordShieldingCustomLegalFieldsUpdate
        Inherits DbMigration
        Implements IDBUpdate

        ''' <summary>
        ''' It shares this release value with LabelUpdate and RecordShieldingDocumentsGridUpdate, so
        ''' all three entries fall under the same release.
        ''' </summary>
        Private Const RELEASE_VERSION As String = "2025.1.0.0"

        ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim result As New List(Of DBUpdate)

                result.Add(New DBUpdate("Additional configuration update to MelriBexFields for Record Shielding for Custom Legal fields.", RELEASE_VERSION))
                Return result
            End Get
        End Property

        ''' <summary>
        ''' No SQL runs in Up or Down, so applying or reverting this migration does nothing to the
        ''' database.
        ''' </summary>
        Public Overrides Sub Up()

        End Sub

        Public Overrides Sub Down()

        End Sub

    End Class
End Namespace
