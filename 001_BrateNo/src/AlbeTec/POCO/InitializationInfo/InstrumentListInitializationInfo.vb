' Collects what an instrument list needs: its items, an edit object, several sets of combo box
' choices, grid settings, window geometry and three licensing flags. Properties declared with New
' start as empty objects, so they can be enumerated without a Nothing check unless a caller
' replaces them.
Imports AlbeTec.POCO
Imports AlbeTec.POCO.Lookups

Namespace AlbeTec.POCO.InitializationInfo
  Public Class InstrumentListInitializationInfo

#Region "Properties"

    Public Property EditInitializationInfo As New EditInstrumentTypeInitializationInfo
    Public Property GridViewSettings As String
    Public Property InstrumentGroupSelections As New List(Of StandardComboBoxItem)
    Public Property Instruments As New List(Of InstrumentListItem)
    Public Property FormWidth As Int32
    Public Property FormHeight As Int32
    ''' <summary>
    ''' Unlike width and height, which default to zero, the coordinates can be Nothing.
    ''' </summary>
    Public Property FormXCoordinate As System.Nullable(Of Int32)
    Public Property FormYCoordinate As System.Nullable(Of Int32)
    Public Property BookTypeComboBoxItems As New List(Of StandardComboBoxItem)
    Public Property WorkflowSchemaComboBoxItems As New List(Of StandardComboBoxItem)
    Public Property ERecordingSchemaComboBoxItems As New List(Of StandardComboBoxItem)
    Public Property CustomFieldGroupComboBoxItems As New List(Of StandardComboBoxItem)
    Public Property IsLicensedForWorkflow As Boolean
    Public Property IsLicensedForExtendedFields As Boolean
    ''' <summary>
    ''' Starts as its own empty list, distinct from the Instruments list.
    ''' </summary>
    Public Property OriginalInstruments As New List(Of InstrumentListItem)
    Public Property IsLicensedForeRecording As Boolean


#End Region

  End Class
End Namespace
