' Holds one position where an auto-index field value was found, as plain properties.
Namespace BrateNo.Common.Entities
Public Class AutoIndexEntryLocationEntity

#Region "Properties"
    Public Property EntryLocationId As Integer
    ''' <summary>
    ''' Matches by name the FieldEntryID key of AutoIndexFieldEntryEntity.
    ''' </summary>
    Public Property FieldEntryId As Integer
    ''' <summary>
    ''' All coordinates and the page are nullable, so a location may carry none of them.
    ''' </summary>
    Public Property FoundTop As Integer?
    Public Property FoundLeft As Integer?
    Public Property FoundRight As Integer?
    Public Property FoundBottom As Integer?
    Public Property FoundPage As Integer?

#End Region
End Class
End Namespace
