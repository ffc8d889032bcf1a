' Holds the settings of one instrument: ids of related records, party and document labels, feature
' flags, which tabs to show, and its links to instrument groups and departments. The constructor
' gives each new instance empty lists, empty labels, zero for several optional ids and fixed
' default flags, so most fields start with a value instead of Nothing.
Imports BrateNo.Common.Entities


Namespace BrateNo.Common.Entities

    Public Class InstrumentEntity

        Sub New()

            ' Both link lists start empty rather than Nothing, so callers can add to or enumerate
            ' them without a null check.
            Me.InstrumentGroups = New List(Of InstrumentGroupInstrumentEntity)
            Me.DepartmentInstruments = New List(Of DepartmentInstrumentEntity)

            ' The labels start as empty strings, while Name and Code are not set here and stay
            ' Nothing.
            Me.DocLabel = String.Empty
            Me.DocumentLabel2 = String.Empty
            Me.Party1 = String.Empty
            Me.Party2 = String.Empty

            ' These nullable ids are set to 0 rather than left unset, so HasValue is True on a new
            ' instance; FeeStructureId, FileNumberGroupId and ERecordingSchemaId are not set and
            ' stay Nothing.
            Me.BookTypeId = 0
            Me.FieldGroupId = 0
            Me.WorkflowSchemaId = 0

            Me.LienSearch = False
            Me.SalesReport = False
            Me.ERecord = False
            Me.MortgageRegistration = False

            ' A new instance is an active document type that exports by default and cannot be
            ' released.
            Me.IsDocumentType = True
            Me.Active = True
            Me.CanRelease = False
            Me.ExportToiDoc = True

            ' Only the main tab is on by default; ShowNotesTab and ShowMyDecTab are plain Booleans
            ' not set here, so they also start False.
            Me.ShowMainTab = True
            Me.ShowFeeTab = False
            Me.ShowRelatingTab = False
            Me.ShowLegalsTab = False
            Me.ShowExtendedTab = False
            Me.ShowAssessorTab = False
            Me.ShowCollateralTab = False
            Me.ShowBirthTab = False
            Me.ShowDeathTab = False
            Me.ShowCPLTab = False
            Me.ShowBusinessRegistrationTab = False
            Me.PT55 = False
        End Sub

        Public Property InstrumentId As Integer
        Public Property BookTypeId As Integer?
        Public Property FeeStructureId As Integer?
        Public Property Name As String
        Public Property Code As String
        Public Property IsDocumentType As Boolean?
        Public Property Party1 As String
        Public Property Party2 As String
        Public Property Active As Boolean?
        ''' <summary>
        ''' CanRelease, Restricted, HasLabelsDefined, IsProtected, ShowNotesTab and ShowMyDecTab are
        ''' non-nullable, so unlike the Boolean? flags they cannot hold an unset value.
        ''' </summary>
        Public Property CanRelease As Boolean
        Public Property Restricted As Boolean

        Public Property FieldGroupId As Integer?
        Public Property ShowMainTab As Boolean?
        Public Property ShowFeeTab As Boolean?
        Public Property ShowRelatingTab As Boolean?
        Public Property ShowLegalsTab As Boolean?
        Public Property ShowExtendedTab As Boolean?
        Public Property ShowAssessorTab As Boolean?
        Public Property ShowCollateralTab As Boolean?

        Public Property DocLabel As String
        Public Property LienSearch As Boolean?
        Public Property WorkflowSchemaId As Integer?

        Public Property DocumentLabel2 As String
        Public Property SalesReport As Boolean?

        Public Property ERecord As Boolean?
        Public Property MortgageRegistration As Boolean?
        Public Property PT55 As Boolean?

        Public Property FileNumberGroupId As Integer?
        Public Property HasLabelsDefined As Boolean
        Public Property ERecordingSchemaId As Integer?
        Public Property ExportToiDoc As Boolean?

        Public Property ShowBirthTab As Boolean?
        Public Property ShowDeathTab As Boolean?
        Public Property ShowCPLTab As Boolean?
        Public Property ShowBusinessRegistrationTab As Boolean?

        Public Property InstrumentGroups As List(Of InstrumentGroupInstrumentEntity)
        Public Property DepartmentInstruments As List(Of DepartmentInstrumentEntity)
        Public Property ShowNotesTab As Boolean
        Public Property IsProtected As Boolean
        Public Property ShowMyDecTab As Boolean
    End Class
End Namespace
