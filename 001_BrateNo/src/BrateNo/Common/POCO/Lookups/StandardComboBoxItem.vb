' Serializable combo-box entry with display text and a nullable integer value, plus instrument
' fields that neither constructor sets.
Namespace BrateNo.Common.POCO.Lookups
<Serializable()>
Public Class StandardComboBoxItem
    Public Sub New()

    End Sub

    Public Sub New(value As Integer, displayText As String)
        Me.DisplayText = displayText
        Me.Value = value
    End Sub

    Public Property DisplayText As String
    Public Property Value As Integer?
    ' What the instrument selection lists carry of each instrument.
    Public Property InstrumentId As Integer
    Public Property Active As Boolean
    Public Property BookType As Integer?
    Public Property IsDocumentType As Boolean
    ''' <summary>
    ''' Neither constructor initializes this list, so it stays Nothing until a caller assigns one.
    ''' </summary>
    Public Property InstrumentGroupIds As List(Of Integer)
End Class
End Namespace
