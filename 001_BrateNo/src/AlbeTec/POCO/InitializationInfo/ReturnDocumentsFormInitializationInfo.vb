' Carries the settings a return documents form loads with: assessor service type, credentials and
' a flag for whether it is defined, department and instrument group lookup lists, identifiers, and
' remaining override days.
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO.Lookups

Namespace BrateNo.Common.POCO.InitializationInfo
Public Class ReturnDocumentsFormInitializationInfo
    Public Property AssessorServicePassword() As String
    Public Property AssessorServiceType() As AssessorServiceTypes
    Public Property AssessorServiceUsername() As String
    Public Property ControlState() As String
    ''' <summary>
    ''' This list and InstrumentGroups have no initializer, so both stay Nothing until whoever
    ''' builds the object assigns them.
    ''' </summary>
    Public Property Departments() As List(Of StandardComboBoxItem)
    Public InstrumentGroups As List(Of StandardComboBoxItem)

    ''' <summary>
    ''' Whether or not the Assessor Initialization data is present in the database.
    ''' </summary>
    Public Property IsAssesorServiceDefined() As Boolean
    Public Property OrionSiteID() As String
    Public Property OrionUserID() As String
    Public Property OverrideDaysRemaining() As Integer
    Public Property SendImagesToAssessor() As Boolean
    Public Property SystemUserId() As Integer
End Class
End Namespace
