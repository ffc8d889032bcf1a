' Combo-box entry whose value is a string rather than an integer; the parameterless constructor
' leaves both properties Nothing.
Namespace BrateNo.Common.POCO.Lookups
    Public Class StringValueComboBoxItem
        Public Sub New()

        End Sub

        Public Sub New(value As String, displayText As String)
            Me.DisplayText = displayText
            Me.Value = value
        End Sub

        Public Property DisplayText As String
        Public Property Value As String
    End Class
End Namespace
