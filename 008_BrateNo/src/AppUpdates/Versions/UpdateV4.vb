' Runs ConvertGrids on a new DXToTelerik converter to create the search grid views, reporting
' false if the conversion throws so the update run stops.
Imports BrateNo.GridViews.Converters

Namespace BrateNo.AppUpdates.Versions
    Public Class UpdateV4
        Inherits AppUpdateBase

        Sub New()
            Version = 4
        End Sub

        Public Overrides Function Update() As Boolean
            Try
                CreateSearchGridViews()
            Catch ex As Exception
                Return False
            End Try

            Return True
        End Function

        Private Sub CreateSearchGridViews()
            Dim dxToTelerik As New DXToTelerik()

            dxToTelerik.ConvertGrids()

        End Sub
    End Class
End Namespace
