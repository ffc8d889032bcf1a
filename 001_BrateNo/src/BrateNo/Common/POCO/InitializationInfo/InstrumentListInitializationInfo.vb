' Carries the data an instrument list form is built from: the instrument rows, combo box choices,
' stored grid and window layout, an edit sub-object and licensing flags. The constructor fills
' every collection and the edit object, so readers can add or iterate without Nothing checks.
Imports System.Collections.Generic
Imports BrateNo.Common.POCO.Lookups

Namespace BrateNo.Common.POCO.InitializationInfo

    Public Class InstrumentListInitializationInfo

        ''' <summary>
        ''' Only reference-type members are created here; GridViewSettings stays Nothing until
        ''' assigned.
        ''' </summary>
        Public Sub New()
            EditInitializationInfo = New EditInstrumentTypeInitializationInfo
            Instruments = New List(Of InstrumentListItem)
            InstrumentGroupSelections = New List(Of StandardComboBoxItem)
            Instruments = New List(Of InstrumentListItem)
            BookTypeComboBoxItems = New List(Of StandardComboBoxItem)
            WorkflowSchemaComboBoxItems = New List(Of StandardComboBoxItem)
            ERecordingSchemaComboBoxItems = New List(Of StandardComboBoxItem)
            CustomFieldGroupComboBoxItems = New List(Of StandardComboBoxItem)
            ' Gets its own list instance, so adding to Instruments does not change this list.
            OriginalInstruments = New List(Of InstrumentListItem)
            PT55StateDeedTypes = New List(Of StandardComboBoxItem)
        End Sub

        Public Property EditInitializationInfo As EditInstrumentTypeInitializationInfo
        Public Property GridViewSettings As String
        Public Property InstrumentGroupSelections As List(Of StandardComboBoxItem)
        Public Property Instruments As List(Of InstrumentListItem)
        Public Property FormWidth As Integer
        Public Property FormHeight As Integer
        ''' <summary>
        ''' Nullable, so an unset position stays Nothing, while FormWidth and FormHeight default to
        ''' 0.
        ''' </summary>
        Public Property FormXCoordinate As Integer?
        Public Property FormYCoordinate As Integer?
        Public Property BookTypeComboBoxItems As List(Of StandardComboBoxItem)
        Public Property WorkflowSchemaComboBoxItems As List(Of StandardComboBoxItem)
        Public Property ERecordingSchemaComboBoxItems As List(Of StandardComboBoxItem)
        Public Property CustomFieldGroupComboBoxItems As List(Of StandardComboBoxItem)
        Public Property PT55StateDeedTypes As List(Of StandardComboBoxItem)
        ''' <summary>
        ''' This flag and the other two licensing flags default to False until set.
        ''' </summary>
        Public Property IsLicensedForWorkflow As Boolean
        Public Property IsLicensedForExtendedFields As Boolean
        Public Property OriginalInstruments As List(Of InstrumentListItem)
        Public Property IsLicensedForeRecording As Boolean

    End Class

End Namespace
