Imports System.Data.SqlTypes

Namespace BrateNo.Common.Entities

    ''' <summary>
    ''' An image represents, typically, a page in a document, or it represents a document
    ''' </summary>
    Public Class ImageEntity
        Public Property ImageId As Integer
        ''' <summary>
        ''' Nullable because an image need not belong to a document.
        ''' </summary>
        Public Property DocumentId As Integer?
        Public Property RelativePath As String
        Public Property Filename As String
        Public Property PageNumber As Integer?
        ''' <summary>
        ''' Nothing here keeps ImageTypeEntity and ImageTypeId in agreement; setting one leaves the
        ''' other unchanged.
        ''' </summary>
        Public Property ImageTypeEntity As ImageTypeEntity
        Public Property ImageTypeId As Integer?
        Public Property LastModified As Date?

    End Class

End Namespace
