' Holds extended field values and descriptions, and keeps any field typed "bool" holding a Boolean
' rather than Nothing or text. ExtendedFieldData parses the incoming value in its constructor, and
' its FieldValue getter also substitutes False for a missing bool value. ExtendedFieldDetail
' starts bool fields at False, while ExtendedFieldSetDetail only pairs a set id with a name.
Namespace BrateNo
Public Class ExtendedFieldData

    Public Sub New(ByVal name As String, ByVal value As Object, ByVal type As String, ByVal sort As Integer?)

        Me.FieldName = name
        Me.FieldType = type
        Me.SortOrder = sort
        If (type = "bool") Then

            Dim parsedValue As Boolean = False
            ' Text such as "True" or "false" parses; anything else, for example "1" or "yes",
            ' falls back to False.
            If (Boolean.TryParse(CStr(value), parsedValue)) Then
                Me.FieldValue = parsedValue
            Else
                Me.FieldValue = False
            End If
        Else

            Me.FieldValue = value
        End If
    End Sub

    Public Property FieldName As String
    Public Property SortOrder As Integer?

    Private _fieldValue As Object
    Public Property FieldValue As Object
        Set(value As Object)
            _fieldValue = value

        End Set
        Get
            ' The getter writes False back into the backing field, so later reads keep False even
            ' if FieldType is changed afterwards.
            If (_fieldType = "bool" AndAlso _fieldValue Is Nothing) Then
                _fieldValue = False
            End If
            Return _fieldValue
        End Get
    End Property

    Private _fieldType As String
    Public Property FieldType As String
        Set(value As String)
            _fieldType = value
        End Set
        Get
            Return _fieldType

        End Get
    End Property


End Class

Public Class ExtendedFieldDetail

    Public Sub New(ByVal fieldID As Integer, ByVal name As String, ByVal type As String)

        Me.FieldID = fieldID
        Me.Name = name
        Me.Type = type
        ' Other types leave Value as Nothing until it is assigned.
        If (type = "bool") Then
            Me.Value = False
        End If
    End Sub

    Public Property FieldID As Integer
    Public Property Name As String
    Public Property Value As Object
    Public Property Type As String

End Class

Public Class ExtendedFieldSetDetail
    Public Property FieldSetID As Integer
    Public Property FieldSetName As String

End Class
End Namespace
