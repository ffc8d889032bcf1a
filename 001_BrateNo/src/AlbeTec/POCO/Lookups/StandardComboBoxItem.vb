' Pairs display text with an optional integer value for list controls.
Namespace AlbeTec.POCO.Lookups
    ''' <summary>
    ''' Marks the type so that serializers requiring this attribute can persist instances.
    ''' </summary>
    <Serializable()>
    Public Class StandardComboBoxItem
        Public Property DisplayText As String
        Public Property Value As System.Nullable(Of Integer)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Always sets Value; only the parameterless constructor leaves it Nothing.
        ''' </summary>
        Public Sub New(ByVal value As Integer, ByVal displayText As String)
            Me.DisplayText = displayText
            Me.Value = value
        End Sub
    End Class
End Namespace
