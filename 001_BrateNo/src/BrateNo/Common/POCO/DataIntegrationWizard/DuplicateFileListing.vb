' Pairs one file name with the list of locations where it was found; that list starts empty.
Namespace BrateNo.Common.POCO.DataIntegrationWizard

    Public Class DuplicateFileListing

        Public Property FileName As String
        Public Property LocationsFound As List(Of String)

        Public Sub New()
            LocationsFound = New List(Of String)
        End Sub

    End Class

End Namespace
