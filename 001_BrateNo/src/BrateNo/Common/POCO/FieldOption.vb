' Describes one form field's tab-stop setting and the label shown for it.
Namespace BrateNo.Common.POCO
Public Class FieldOption
    Public Property FieldID() As Integer
    Public Property FormID() As Integer
    Public Property FieldName() As String
    Public Property TabStop() As Boolean
    Public Property DisplayText() As String
    ''' <summary>
    ''' Has no storage of its own and is always the inverse of TabStop, so setting either changes
    ''' the other.
    ''' </summary>
    Property SkipField As Boolean
        Get
            Return Not TabStop
        End Get
        Set(value As Boolean)
            TabStop = Not value
        End Set
    End Property

    ''' <summary>
    ''' Uses override text keyed by FieldID if present, else FieldName; for example, {5: "Fee"}
    ''' gives field 5 "Fee".
    ''' </summary>
    Public Sub SetDisplayText(fieldChanges As Dictionary(Of Integer, String))
        If fieldChanges.ContainsKey(Me.FieldID) Then
            Me.DisplayText = fieldChanges(Me.FieldID)
        Else
            Me.DisplayText = Me.FieldName
        End If
    End Sub

End Class
End Namespace
