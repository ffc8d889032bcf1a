' Holds one auto-indexed field value, with the locations where it was found and its prompts in
' child lists.
Namespace BrateNo.Common.Entities
Public Class AutoIndexFieldEntryEntity

#Region "Properties"
    Public Property FieldEntryID As Integer
    Public Property DocumentID As Integer
    Public Property FieldName As String
    Public Property Confidence As Integer?
    Public Property ItemID As Integer?
    ''' <summary>
    ''' Neither list is initialized here, so both read as Nothing rather than empty until assigned.
    ''' </summary>
    Public Property Locations As List(Of AutoIndexEntryLocationEntity)

    Public Property AutoIndexPrompts As List(Of AutoIndexPromptEntity)

#End Region
End Class
End Namespace
