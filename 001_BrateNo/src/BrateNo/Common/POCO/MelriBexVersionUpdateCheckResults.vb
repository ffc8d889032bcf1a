' Carries the result of a version update check: an error flag, user and error messages, and the
' versions before and after.
Namespace BrateNo.Common.POCO
    Public Class MelriBexVersionUpdateCheckResults
        Public Property HasError As Boolean
        ''' <summary>
        ''' Both lists start empty rather than Nothing, so callers can add to them without creating
        ''' them first.
        ''' </summary>
        Public Property UserMessages As New List(Of String)
        Public Property ErrorMessages As New List(Of String)

        Public Property PreviousVersion As String
        Public Property UpdatedVersion As String
    End Class
End Namespace
