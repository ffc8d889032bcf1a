Namespace BrateNo.Common.POCO.Lookups
<Serializable()>
Public Class StandardComboBoxItem
    Public Sub New()

    End Sub

    ''' <summary>
    ''' An item built here always has a Value. Only New() leaves it Nothing.
    ''' </summary>
    Public Sub New(value As Integer, displayText As String)
        Me.DisplayText = displayText
        Me.Value = value
    End Sub

    Public Property DisplayText As String
    Public Property Value As Integer?
End Class
End Namespace
