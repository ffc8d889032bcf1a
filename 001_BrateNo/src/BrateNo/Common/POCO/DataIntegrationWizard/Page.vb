' Describes one page image: its page number, its short and full file names, and independent
' Boolean flags for where it was found, whether its format is valid, and how it should be handled.
' Every flag starts as False, because the class sets nothing itself.
Namespace BrateNo.Common.POCO.DataIntegrationWizard

    Public Class Page

        Public Property PageNumber As Integer
        Public Property FileName As String
        Public Property DocumentFoundInDataFile As Boolean
        Public Property FoundInMelriBex As Boolean
        Public Property ValidFileFormat As Boolean
        Public Property AddToMelriBex As Boolean
        Public Property IsNonSequential As Boolean
        Public Property IsDuplicatedInSource As Boolean
        Public Property FullFileName As String
        Public Property ErrorRemoving As Boolean
        Public Property FoundOnDisk As Boolean
        Public Property DocumentHasImagesAndSkipOptionSet As Boolean

    End Class

End Namespace
