' Builds the full list of application updates, keeps those newer than the version stored in the
' update_version option, and runs them in list order when asked. Callers check UpdatesPending
' before calling DoUpdates; each successful update advances the stored version, and the first
' failure stops the run, so a later run resumes at the update that did not finish.
Namespace BrateNo.AppUpdates
    Public Class UpdateManager
        Private _AllUpdates As New List(Of AppUpdateBase)
        Private _PendingUpdates As New List(Of AppUpdateBase)
        Sub New()
            _AllUpdates.Add(New Versions.UpdateV1)
            _AllUpdates.Add(New Versions.UpdateV2)
            _AllUpdates.Add(New Versions.UpdateV3)
            _AllUpdates.Add(New Versions.UpdateV4)
            _AllUpdates.Add(New Versions.UpdateV5)
            _AllUpdates.Add(New Versions.UpdateV6)
            _AllUpdates.Add(New Versions.UpdateV7)


            ' Val yields 0 for a missing or non-numeric value, which makes all seven updates
            ' pending; a stored value of 5 leaves only versions 6 and 7.
            Dim curDBVersion As Integer = Val(AppOptions.GetOption("update_version"))
            For Each updt As AppUpdateBase In _AllUpdates
                If updt.Version > curDBVersion Then _PendingUpdates.Add(updt)
            Next
        End Sub
        Public Function UpdatesPending() As Boolean
            If _PendingUpdates.Count > 0 Then Return True
            Return False
        End Function

        Public Function DoUpdates() As Boolean
            Dim updt As Boolean = True
            For Each _update As AppUpdateBase In _PendingUpdates
                If _update.Update() = True Then
                    AppOptions.SetOption("update_version", CStr(_update.Version), Nothing, Nothing)
                Else
                    updt = False
                    Exit For
                End If
            Next
            Return updt
        End Function
    End Class
End Namespace
