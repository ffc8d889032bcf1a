' Pairs display text with a string value for list controls.
Namespace AlbeTec.POCO.Lookups
    Public Class StringValueComboBoxItem
        Public Property DisplayText As String
        Public Property Value As String

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The value argument comes first and the display text second.
        ''' </summary>
        Public Sub New(ByVal value As String, displayText As String)
            Me.DisplayText = displayText
            Me.Value = value
        End Sub
    End Class
End Namespace
