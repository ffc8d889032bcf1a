' Describes one document with its page lists, flags for where it was found and its recording date,
' and can be cloned.
Namespace BrateNo.Common.POCO.DataIntegrationWizard
Public Class DocumentWithPagesListing
    Implements ICloneable

    Public Property DocumentNumber As String
    Public Property DocumentId As Integer?
    Public Property PagesOLD As New List(Of Integer)
    Public Property Pages As New List(Of Page)
    Public Property FoundInMelriBex As Boolean
    Public Property FoundInDataFile As Boolean
    Public Property DateRecorded As DateTime
    Public Property ExistingPages As New List(Of Page)

    Public Sub New()
        DocumentNumber = String.Empty
    End Sub

    Public Function Clone() As Object Implements ICloneable.Clone
        ' MemberwiseClone is shallow, so the copy shares the same Pages, PagesOLD and
        ' ExistingPages list instances as the original.
        Return MemberwiseClone()
    End Function

End Class
End Namespace
