' Carries what an instrument options form needs when it is initialized. This covers the choice
' lists for its combo boxes and department grid, the currently selected format and deed type
' values, licensing flags, and display settings such as labels, office state and upper-case
' conversion. The class holds data only and has no behaviour beyond its constructor.
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.Lookups

Namespace BrateNo.Common.OptionsForms.InitializationInfo
    Public Class InstrumentOptionsInitializationInfo
        ''' <summary>
        ''' Only PT55DeedTypes is created here; every other list property starts as Nothing, so
        ''' whoever fills this object must assign those lists before any consumer iterates them.
        ''' </summary>
        Public Sub New()
            PT55DeedTypes = New List(Of StandardComboBoxItem)()
        End Sub
        Public Property BusinessRegistrationFormFormatOptions As List(Of StandardComboBoxItem)
        Public Property BusinessRegistrationRenewalFormatOptions As List(Of StandardComboBoxItem)
        Public Property CPLRenewalFormatOptions As List(Of StandardComboBoxItem)
        Public Property PT55DeedTypes As List(Of StandardComboBoxItem)

        ''' <summary>
        ''' These Integer selections default to 0 when left unset, which a consumer cannot tell
        ''' apart from a real selection of 0.
        ''' </summary>
        Public Property SelectedBusinessRegistrationFormFormat As Integer
        Public Property SelectedBusinessRegistrationRenewalFormat As Integer
        Public Property SelectedPT55StateDeedType As Integer
        Public Property SelectedCPLRenewalFormat As Integer
        ''' <summary>
        ''' Unlike the other selections, this one is a list of entities, and it also starts as
        ''' Nothing.
        ''' </summary>
        Public Property SelectedAdditionalReportFormats As List(Of Entities.AdditionalDocumentReportEntity)

        Public Property DepartmentGridData As List(Of EditInstrumentDepartmentGridItem)
        Public Property FeeStructuresComboboxItems As List(Of StandardComboBoxItem)
        Public Property InstrumentGroupComboBoxItems As List(Of StandardComboBoxItem)
        Public Property BookTypeComboBoxItems As List(Of StandardComboBoxItem)
        Public Property WorkflowSchemaComboBoxItems As List(Of StandardComboBoxItem)
        Public Property ERecordingSchemaComboBoxItems As List(Of StandardComboBoxItem)
        Public Property CustomFieldGroupComboBoxItems As List(Of StandardComboBoxItem)
        Public Property AdditionalReportsComboBoxItems As List(Of StandardComboBoxItem)
        Public Property AssessorTabLabel As String
        Public Property IsLicensedForExtendedFields As Boolean
        Public Property IsLicensedForWorkflow As Boolean
        Public Property OfficeState As String
        Public Property BookLabel As String
        Public Property IsLicensedForBusinessRegistrations As Boolean
        Public Property IsLicensedForConcealedPistolLicenses As Boolean
        Public Property IsLicensedForBirthDeath As Boolean
        Public Property IsLicensedForeRecording As Boolean
        ''' <summary>
        ''' A flag only; no text is converted to upper case inside this class.
        ''' </summary>
        Public Property ConvertToUpper As Boolean
    End Class
End Namespace
