' Tracks one document: its number, whether it was found, its image numbers, the per-image outcomes
' of disk and database deletion, and flags for adding, updating, deleting and links to print
' queues or receipts. Only the constructor runs code.
Namespace AlbeTec.POCO

    Public Class DataIntegrationWizardDocument

#Region "Class Variables"
#End Region

#Region "Constructor"
        ''' <summary>
        ''' The foundInMelriBex argument is stored in WasFoundInSystemOrSource. All six lists start
        ''' empty, every other Boolean flag stays False and both Missing counts stay zero.
        ''' </summary>
        Public Sub New(ByVal docNumber As String, ByVal foundInMelriBex As Boolean)
            Me.DocumentNumber = docNumber
            Me.WasFoundInSystemOrSource = foundInMelriBex
            Me.Images = New List(Of Integer)
            Me.ImagesDeletedFromDisk = New List(Of String)
            Me.ImagesErrorWhileDeleting = New List(Of String)
            Me.ImagesNotFoundOnDisk = New List(Of String)
            Me.ImagesFoundOnDisk = New List(Of String)
            Me.ImagesDeletedFromDatabase = New List(Of String)
        End Sub
#End Region

#Region "Methods"

#End Region

#Region "Properties"

        Public Property DocumentNumber As String

        Public Property WasFoundInSystemOrSource As Boolean

        ''' <summary>
        ''' Images holds integers while the other image lists hold strings, so entries cannot be
        ''' moved between them without conversion.
        ''' </summary>
        Public Property Images() As List(Of Integer)

        Public Property WasOrWillBeAdded As Boolean

        Public Property HasMappedImages As Boolean

        Public Property WasOrWillBeDeleted As Boolean

        Public Property IsAssociatedWithPrintQueue As Boolean

        Public Property IsAssociatedWithReceipt As Boolean

        Public Property ImagesDeletedFromDisk() As List(Of String)

        Public Property ImagesErrorWhileDeleting() As List(Of String)

        Public Property ImagesNotFoundOnDisk() As List(Of String)

        Public Property ImagesFoundOnDisk() As List(Of String)

        Public Property ImagesDeletedFromDatabase() As List(Of String)

        Public Property ImageFileWasDeleted As Boolean

        Public Property DataTypeValidationError As Boolean

        Public Property WasOrWillBeUpdated As Boolean

        Public Property MissingLegalSubdivisions As Integer

        Public Property MissingLegalCities As Integer


#End Region

    End Class

End Namespace
