' Describes an extended field by ID, name and type; bool fields start with Value False, while
' other types leave Value as Nothing.
Namespace BrateNo.Common.DocSearch
Public Class ExtendedFieldDetail
    Public Property FieldID As Integer
    Public Property Name As String
    Public Property Value As Object
    Public Property Type As String

    Public Sub New(id As Integer, fieldName As String, fieldType As String)
        FieldID = id
        Name = fieldName
        Type = fieldType
        If fieldType = "bool" Then Value = False
    End Sub
End Class
End Namespace
