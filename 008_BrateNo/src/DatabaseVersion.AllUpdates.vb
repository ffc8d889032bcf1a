Namespace BrateNo
Partial Public Class DatabaseVersion

    ''' <summary>
    ''' The versioned (not patch) update steps this class holds, in the order they run; each step
    ''' carries its own version number. GetRequiredUpdates keeps those above the database's db_ver.
    ''' </summary>
    Private Function GetAllUpdates() As Collection
        Dim oColl As New Collection
        For Each oCurrentCMD As DataCommand In GetTitlesUpdates()
            oColl.Add(oCurrentCMD)
        Next
        Return oColl
    End Function

End Class
End Namespace
