' Runs updateMagicNumbers as version 6 and reports false if it throws, which stops later updates.
Namespace BrateNo.AppUpdates.Versions
    Partial Public Class UpdateV6
        Inherits AppUpdateBase

        Sub New()
            Version = 6
        End Sub

        Public Overrides Function Update() As Boolean
            Try

                updateMagicNumbers()
                Return True

            Catch ex As Exception
                Return False
            End Try
        End Function
    End Class
End Namespace
