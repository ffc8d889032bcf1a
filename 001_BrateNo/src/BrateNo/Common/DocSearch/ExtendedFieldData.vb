' Holds one named, typed extended field whose value is always exposed as a string, with type
' "bool" handled specially. The constructor normalizes bool input through Boolean.TryParse, so
' anything unparseable is stored as "False". The FieldValue getter also substitutes False when a
' bool field still has no value.
Namespace BrateNo.Common.DocSearch
Public Class ExtendedFieldData
    Private _fieldValue As Object
    Private _fieldType As String

    Public Property FieldName As String
    Public Property SortOrder As Integer?

    Public Property FieldValue As String
        Get
            ' The substituted False is written back to _fieldValue, so later reads return "False"
            ' as well.
            If _fieldType = "bool" AndAlso _fieldValue Is Nothing Then _fieldValue = False
            Return CStr(_fieldValue)
        End Get
        Set(value As String)
            _fieldValue = value
        End Set
    End Property

    Public Property FieldType As String
        Get
            Return _fieldType
        End Get
        Set(value As String)
            _fieldType = value
        End Set
    End Property

    Public Sub New()
    End Sub

    Public Sub New(name As String, value As Object, type As String, sort As Integer?)
        FieldName = name
        FieldType = type
        SortOrder = sort
        If type = "bool" Then
            Dim e As Boolean
            ' Example: "true" parses and is stored as "True", while "yes" fails and becomes
            ' "False".
            If Boolean.TryParse(CStr(value), e) Then
                FieldValue = CStr(e)
            Else
                FieldValue = CStr(False)
            End If
        Else
            FieldValue = CStr(value)
        End If
    End Sub
End Class
End Namespace
