Namespace BrateNo
    ''' <summary>
    ''' One document's export line, grouped as new or modified relative to the shared last export
    ''' date.
    ''' </summary>
    Public Class ExportDetails
        ''' <summary>
        ''' Gets or sets the document id from sql server.
        ''' </summary>
        ''' <value>
        ''' The document id.
        ''' </value>
        Public Property DocumentId As Integer
        ''' <summary>
        ''' Gets or sets the document number.
        ''' </summary>
        ''' <value>
        ''' The document number.
        ''' </value>
        Public Property DocumentNumber As String
        ''' <summary>
        ''' Gets or sets the volume.
        ''' </summary>
        ''' <value>
        ''' The volume.
        ''' </value>
        Public Property Volume As String
        ''' <summary>
        ''' Gets or sets the page.
        ''' </summary>
        ''' <value>
        ''' The page.
        ''' </value>
        Public Property Page As String
        ''' <summary>
        ''' Gets or sets the book.
        ''' </summary>
        ''' <value>
        ''' The book.
        ''' </value>
        Public Property Book As String
        ''' <summary>
        ''' Gets or sets the type of the instrument.
        ''' </summary>
        ''' <value>
        ''' The type of the instrument.
        ''' </value>
        Public Property InstrumentType As String
        ''' <summary>
        ''' Gets or sets the pages.
        ''' </summary>
        ''' <value>
        ''' The pages.
        ''' </value>
        Public Property Pages As Integer
        ''' <summary>
        ''' Gets or sets the images exported.
        ''' </summary>
        ''' <value>
        ''' The images exported.
        ''' </value>
        Public Property ImagesExportedCount As Integer
        ''' <summary>
        ''' Gets or sets the images.
        ''' </summary>
        ''' <value>
        ''' The images.
        ''' </value>
        Public Property Images As List(Of Image)

        Public Property IsRelated As Boolean
        Public Property DateCreated As Nullable(Of DateTime)
        ''' <summary>
        ''' Shared by all instances, so setting it regroups every ExportDetails at once.
        ''' </summary>
        Public Shared Property LastExportDate As Nullable(Of DateTime)

        Public ReadOnly Property ExportDocumentType As Integer
            Get
                ' 0 means new and 1 means modified. A missing last export date or creation date
                ' counts as new.
                If Not LastExportDate.HasValue OrElse Not DateCreated.HasValue Then Return 0
                ' Only a creation strictly after the last export is new. With the last export at
                ' 10:00, a document created at 10:00 or 09:00 gives 1, and one created at 10:01
                ' gives 0.
                Dim isNewDocument = DateCreated > LastExportDate
                If isNewDocument Then
                    Return 0
                Else
                    Return 1
                End If
            End Get
        End Property
        Public ReadOnly Property ExportDocumentTypeText As String
            Get
                If ExportDocumentType = 0 Then
                    Return "New Documents"
                Else
                    Return "Modified Documents"
                End If
            End Get
        End Property
    End Class
End Namespace
