Imports BrateNo.Common.POCO.DataIntegrationWizard

Namespace BrateNo.Common.POCO.DataIntegrationWizard
    ''' <summary>
    ''' Helper class that contains the logs from the create new 
    ''' process for Images Only.
    ''' </summary>
    Public Class ImagesOnlyCreateNewResults
        ''' <summary>
        ''' Every list starts empty instead of Nothing, so callers can add and count without null
        ''' checks. An empty list means nothing of that kind was recorded.
        ''' </summary>
        Public Property DocumentsCreated As New List(Of AddedDocumentListing)
        Public Property ExistingDocuments As New List(Of String)
        Public Property ImagesCreated As New List(Of StringIntegerContainer)
        Public Property ImagesWithInvalidFileNameFormats As New List(Of String)
        Public Property InvalidTIFImages As New List(Of String)
        Public Property ImagesWithNoMatchingDocumentNumber As New List(Of String)
        Public Property ImagesWithDuplicatedPageNumbers As New List(Of StringIntegerContainer)
        Public Property NonSequentialPages As New List(Of NonSequentialPagesListing)
        ''' <summary>
        ''' Holds names from the source side, kept apart from DocumentsCreated and
        ''' ExistingDocuments.
        ''' </summary>
        Public Property DocumentsInSource As New List(Of String)

        ''' <summary>
        ''' Helps determine if the create new process succeeded
        ''' If TifFilesOnDiskCount == 0, then we were unable to process
        ''' any TIFs on disk because the folder might not exist,the UNC path might require password,otherwise write access to the working directory.
        ''' </summary>
        Public Property TifFilesOnDiskCount As Integer
    End Class
End Namespace
