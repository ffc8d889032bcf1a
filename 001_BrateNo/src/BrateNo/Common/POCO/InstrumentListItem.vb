' Holds one instrument's configuration as settable properties: names, labels, linked group and
' schema names with their numeric ids, home-page tab switches, report flags and optional form
' format ids. Equals gives the class value equality over most of these properties, and GetHashCode
' combines hashes of the same properties with Xor. Both methods handle Nothing the same way, so
' equal items get equal hashes in dictionaries, hash sets and Distinct calls. Any property added
' to one of the two methods must be added to the other with matching Nothing handling.
Imports BrateNo.Common.Document.Configuration

Namespace BrateNo.Common.POCO
''' <summary>
''' There is no constructor, so every property starts at its type default: False, 0, or Nothing for
''' the strings, nullables and InstrumentGroupIds.
''' </summary>
Public Class InstrumentListItem
    ''' <summary>
    ''' The instrument's Name
    ''' </summary>
    Public Property InstrumentName As String
    Public Property Active As Boolean
    Public Property BookType As String
    ''' <summary>
    ''' Equals does not compare this id; it compares the BookType text instead. Two items with
    ''' different ids but the same text can therefore be equal.
    ''' </summary>
    Public Property BookTypeID As Integer
    Public Property IsDocumentType As Boolean

    Public Property ReceiptItemOnly As Boolean

    Public Property InstrumentCode As String
    Public Property GrantorLabel As String
    Public Property GranteeLabel As String
    Public Property UseInstrumentsLabelDefinitions As Boolean
    Public Property PrimaryDocumentLabel As String
    Public Property SecondaryDocumentLabel As String
    Public Property CustomFieldGroup As String
    ''' <summary>
    ''' As with BookTypeID, Equals and GetHashCode ignore CustomFieldGroupId, WorkflowSchemaID and
    ''' ERecordingSchemaID. They use the matching name strings.
    ''' </summary>
    Public Property CustomFieldGroupId As Integer
    Public Property WorkflowSchema As String
    Public Property WorkflowSchemaID As Integer
    Public Property CanRelease As Boolean
    Public Property RestrictFromPublic As Boolean
    Public Property ExportToIDoc As Boolean
    Public Property AllowInERecording As Boolean
    Public Property ERecordingSchema As String
    Public Property ERecordingSchemaID As Integer
    Public Property InstrumentID As Integer
    ''' <summary>
    ''' This list stays Nothing until a caller assigns it, so callers must check before enumerating
    ''' it.
    ''' </summary>
    Public Property InstrumentGroupIds As List(Of Integer)
    ''' <summary>
    ''' Whether to show the Main Tab of the Home Page
    ''' </summary>
    Public Property ShowMainTab As Boolean

    ''' <summary>
    ''' Whether to show the Fees Tab of the Home Page
    ''' </summary>
    Public Property ShowFeesTab As Boolean

    ''' <summary>
    ''' Whether to show the Relating Tab of the Home Page
    ''' </summary>
    Public Property ShowRelatingTab As Boolean

    ''' <summary>
    ''' Whether to show the Legals Tab of the Home Page
    ''' </summary>
    Public Property ShowLegalsTab As Boolean

    ''' <summary>
    ''' Whether to show the Extended Tab of the Home Page
    ''' </summary>
    Public Property ShowExtendedTab As Boolean

    ''' <summary>
    ''' Whether to show the Assessor Numbers Tab of the Home Page
    ''' </summary>
    Public Property ShowAssessorNumbersTab As Boolean
    ''' <summary>
    ''' When True, then display Collateral Tab
    ''' </summary>
    Public Property ShowCollateralTab As Boolean
    Public Property ShowBirthTab As Boolean
    Public Property ShowDeathTab As Boolean
    Public Property ShowConcealedPistolLicenseTab As Boolean
    Public Property ShowBusinessRegistrationTab As Boolean

    Public Property LienSearchReport As Boolean
    Public Property SalesReport As Boolean
    Public Property MortgageRegistrationReport As Boolean
    Public Property PT55Report As Boolean
    Public Property PT55StateDeedType As String
    ''' <summary>
    ''' Equals compares this nullable with Nullable.Equals, so Nothing and 0 count as different. The
    ''' three format ids below behave differently, because Equals turns Nothing into 0 first.
    ''' </summary>
    Public Property PT55StateDeedTypeId As Integer?

    ''' <summary>
    ''' In Equals, Nothing counts as 0. Nothing against 0 is equal (0 = 0), while Nothing against 5
    ''' is not (0 &lt;&gt; 5).
    ''' </summary>
    Public Property BusinessRegistrationFormFormatId As Integer?
    Public Property BusinessRegistrationRenewalFormFormatId As Integer?
    Public Property ConcealedPistolLicenseRenewalFormatId As Integer?
    ''' <summary>
    ''' ShowNotesTab and ShowMyDecTab are not compared by Equals or hashed, so items that differ
    ''' only in these switches are equal.
    ''' </summary>
    Public Property ShowNotesTab As Boolean

    Public Property ShowMyDecTab As Boolean

    ''' <summary>
    ''' This name is not part of Equals or GetHashCode; InstrumentName is the compared name.
    ''' </summary>
    Public Property InstrumentDisplayName As String

    ''' <summary>
    ''' Checks the exact runtime type, then compares the listed properties one by one. The first
    ''' mismatch ends the comparison, because AndAlso short-circuits.
    ''' </summary>
    Public Overrides Function Equals(ByVal obj As Object) As Boolean

        ' The exact GetType comparison means an instance of a derived class never equals a base
        ' instance, which keeps Equals symmetric. It also ensures the CType below cannot fail.
        If obj Is Nothing OrElse Not Me.GetType() Is obj.GetType() Then
            Return False
        End If

        Dim i As InstrumentListItem = CType(obj, InstrumentListItem)
        ' Each nullable format id is reduced to a plain Integer, with Nothing becoming 0, for both
        ' Me and i. This allows plain = comparisons at the end of the expression.
        Dim businessRegistrationFormFormatIdToCheck As Integer = If(BusinessRegistrationFormFormatId.HasValue, BusinessRegistrationFormFormatId.Value, 0)
        Dim i_businessRegistrationFormFormatId As Integer = If(i.BusinessRegistrationFormFormatId.HasValue, i.BusinessRegistrationFormFormatId.Value, 0)
        Dim businessRegistrationRenewalFormFormatId As Integer = If(Me.BusinessRegistrationRenewalFormFormatId.HasValue, Me.BusinessRegistrationRenewalFormFormatId.Value, 0)
        Dim i_businessRegistrationRenewalFormFormatId As Integer = If(i.BusinessRegistrationRenewalFormFormatId.HasValue, i.BusinessRegistrationRenewalFormFormatId.Value, 0)
        Dim concealedPistolLicenseRenewalFormatId As Integer = If(Me.ConcealedPistolLicenseRenewalFormatId.HasValue, Me.ConcealedPistolLicenseRenewalFormatId.Value, 0)
        Dim i_concealedPistolLicenseRenewalFormatId As Integer = If(i.ConcealedPistolLicenseRenewalFormatId.HasValue, i.ConcealedPistolLicenseRenewalFormatId.Value, 0)

        ' InstrumentName uses an ordinal, case-sensitive comparison in which Nothing and ""
        ' differ. The other strings use the VB = operator, which treats Nothing and "" as equal.
        Return (String.Equals(Me.InstrumentName, i.InstrumentName, StringComparison.Ordinal)) AndAlso
            (Me.Active = i.Active) AndAlso
        (Me.BookType = i.BookType) AndAlso
        (Me.IsDocumentType = i.IsDocumentType) AndAlso
        (Me.ReceiptItemOnly = i.ReceiptItemOnly) AndAlso
        (Me.InstrumentCode = i.InstrumentCode) AndAlso
        (Me.GranteeLabel = i.GranteeLabel) AndAlso
        (Me.GrantorLabel = i.GrantorLabel) AndAlso
        (Me.UseInstrumentsLabelDefinitions = i.UseInstrumentsLabelDefinitions) AndAlso
        (Me.PrimaryDocumentLabel = i.PrimaryDocumentLabel) AndAlso
        (Me.SecondaryDocumentLabel = i.SecondaryDocumentLabel) AndAlso
        (Me.CustomFieldGroup = i.CustomFieldGroup) AndAlso
        (Me.WorkflowSchema = i.WorkflowSchema) AndAlso
        (Me.CanRelease = i.CanRelease) AndAlso
        (Me.RestrictFromPublic = i.RestrictFromPublic) AndAlso
        (Me.ExportToIDoc = i.ExportToIDoc) AndAlso
        (Me.AllowInERecording = i.AllowInERecording) AndAlso
        (Me.ERecordingSchema = i.ERecordingSchema) AndAlso
        (Me.ShowMainTab = i.ShowMainTab) AndAlso
        (Me.ShowFeesTab = i.ShowFeesTab) AndAlso
        (Me.ShowRelatingTab = i.ShowRelatingTab) AndAlso
        (Me.ShowLegalsTab = i.ShowLegalsTab) AndAlso
            (Me.ShowExtendedTab = i.ShowExtendedTab) AndAlso
        (Me.ShowAssessorNumbersTab = i.ShowAssessorNumbersTab) AndAlso
            (Me.ShowCollateralTab = i.ShowCollateralTab) AndAlso
            (Me.ShowBirthTab = i.ShowBirthTab) AndAlso
            (Me.ShowDeathTab = i.ShowDeathTab) AndAlso
            (Me.ShowConcealedPistolLicenseTab = i.ShowConcealedPistolLicenseTab) AndAlso
            (Me.LienSearchReport = i.LienSearchReport) AndAlso
        (Me.SalesReport = i.SalesReport) AndAlso
        (Me.MortgageRegistrationReport = i.MortgageRegistrationReport) AndAlso
        (Me.PT55Report = i.PT55Report) AndAlso Me.PT55StateDeedTypeId.Equals(i.PT55StateDeedTypeId) AndAlso
            (Me.PT55StateDeedType = i.PT55StateDeedType) AndAlso (businessRegistrationFormFormatIdToCheck = i_businessRegistrationFormFormatId) AndAlso (businessRegistrationRenewalFormFormatId = i_businessRegistrationRenewalFormFormatId) AndAlso (concealedPistolLicenseRenewalFormatId = i_concealedPistolLicenseRenewalFormatId)
    End Function

    ''' <summary>
    ''' Must return the same value for any two items that Equals accepts. Each property that Equals
    ''' compares is hashed here with Nothing handled the same way.
    ''' </summary>
    Public Overrides Function GetHashCode() As Integer
        ' A Nothing name hashes to 0, while "" hashes as a real string. This matches Equals, which
        ' treats the two as different names.
        Dim hInstrumentName As Integer = If(InstrumentName Is Nothing, 0, InstrumentName.GetHashCode())
        ' Boolean.GetHashCode is 1 for True and 0 for False, so each flag can only flip the lowest
        ' bit of the result.
        Dim hActive As Integer = Active.GetHashCode()
        ' IsNullOrEmpty maps both Nothing and "" to 0. This matters because VB = in Equals treats
        ' them as equal, so BookType Nothing on one item and "" on another must hash alike.
        Dim hBookType As Integer = If(String.IsNullOrEmpty(BookType), 0, BookType.GetHashCode())
        Dim hIsDocumentType As Integer = IsDocumentType.GetHashCode()
        Dim hReceiptItemOnly As Integer = ReceiptItemOnly.GetHashCode()
        Dim hInstrumentCode As Integer = If(String.IsNullOrEmpty(InstrumentCode), 0, InstrumentCode.GetHashCode())
        Dim hGrantorLabel As Integer = If(String.IsNullOrEmpty(GrantorLabel), 0, GrantorLabel.GetHashCode())
        Dim hGranteeLabel As Integer = If(String.IsNullOrEmpty(GranteeLabel), 0, GranteeLabel.GetHashCode())
        Dim hUseInstrumentsLabelDefinitions As Integer = UseInstrumentsLabelDefinitions.GetHashCode()
        Dim hPrimaryDocumentLabel As Integer = If(String.IsNullOrEmpty(PrimaryDocumentLabel), 0, PrimaryDocumentLabel.GetHashCode())
        Dim hSecondaryDocumentLabel As Integer = If(String.IsNullOrEmpty(SecondaryDocumentLabel), 0, SecondaryDocumentLabel.GetHashCode())
        ' Despite its name, this local hashes the CustomFieldGroup text, matching Equals, which
        ' compares the name rather than the id. The same applies to the WorkflowSchema and
        ' ERecordingSchema lines.
        Dim hCustomFieldGroupId As Integer = If(String.IsNullOrEmpty(CustomFieldGroup), 0, CustomFieldGroup.GetHashCode())
        Dim hWorkflowSchemaID As Integer = If(String.IsNullOrEmpty(WorkflowSchema), 0, WorkflowSchema.GetHashCode())
        Dim hCanRelease As Integer = CanRelease.GetHashCode()
        Dim hRestrictFromPublic As Integer = RestrictFromPublic.GetHashCode()
        Dim hExportToIDoc As Integer = ExportToIDoc.GetHashCode()
        Dim hAllowInERecording As Integer = AllowInERecording.GetHashCode()
        Dim hERecordingSchemaID As Integer = If(String.IsNullOrEmpty(ERecordingSchema), 0, ERecordingSchema.GetHashCode())
        ' InstrumentID, InstrumentGroupIds and ShowBusinessRegistrationTab are not part of Equals, so
        ' they stay out of the hash.
        Dim hShowMainTab As Integer = ShowMainTab.GetHashCode()
        Dim hShowFeesTab As Integer = ShowFeesTab.GetHashCode()
        Dim hShowRelatingTab As Integer = ShowRelatingTab.GetHashCode()
        Dim hShowLegalsTab As Integer = ShowLegalsTab.GetHashCode()
        Dim hShowExtendedTab As Integer = ShowExtendedTab.GetHashCode()
        Dim hShowAssessorNumbersTab As Integer = ShowAssessorNumbersTab.GetHashCode
        Dim hShowCollateralTab As Integer = ShowCollateralTab.GetHashCode()
        Dim hShowBirthTab As Integer = ShowBirthTab.GetHashCode()
        Dim hShowDeathTab As Integer = ShowDeathTab.GetHashCode
        Dim hShowConcealedPistolLicenseTab As Integer = ShowConcealedPistolLicenseTab.GetHashCode()
        Dim hLienSearchReport As Integer = LienSearchReport.GetHashCode()
        Dim hSalesReport As Integer = SalesReport.GetHashCode()
        Dim hMortgageRegReport As Integer = SalesReport.GetHashCode()
        Dim hPT55Report As Integer = SalesReport.GetHashCode()
        ' Nullable.GetHashCode returns 0 when there is no value and the inner value's hash
        ' otherwise. Equal nullables, as judged by Equals, therefore hash the same.
        Dim hPT55StateDeedTypeId As Integer = PT55StateDeedTypeId.GetHashCode()

        ' An Int32 hashes to its own value, so Nothing and 0 both give 0 here. This agrees with
        ' Equals, which collapses Nothing to 0 for these three ids.
        Dim haBusinessRegistrationFormFormatId As Integer = If(Me.BusinessRegistrationFormFormatId.HasValue, Me.BusinessRegistrationFormFormatId.GetHashCode, 0)
        Dim haBusinessRegistrationRenewalFormFormatId As Integer = If(Me.BusinessRegistrationRenewalFormFormatId.HasValue, Me.BusinessRegistrationRenewalFormFormatId.GetHashCode, 0)
        Dim haConcealedPistolLicenseRenewalFormatId As Integer = If(Me.ConcealedPistolLicenseRenewalFormatId.HasValue, Me.ConcealedPistolLicenseRenewalFormatId.GetHashCode, 0)

        ' Xor does not depend on order and cannot overflow, so the per-property hashes can be
        ' combined in any sequence. Reordering the terms does not change the result.
        Return hInstrumentName Xor hActive Xor hBookType Xor hIsDocumentType Xor hReceiptItemOnly Xor hInstrumentCode _
            Xor hGrantorLabel Xor hGranteeLabel Xor hUseInstrumentsLabelDefinitions Xor
            hPrimaryDocumentLabel Xor hSecondaryDocumentLabel Xor hCustomFieldGroupId Xor hWorkflowSchemaID Xor
            hCanRelease Xor hRestrictFromPublic Xor hExportToIDoc Xor hAllowInERecording Xor hERecordingSchemaID Xor hShowMainTab Xor hShowFeesTab Xor
            hShowRelatingTab Xor
            hShowLegalsTab Xor hShowExtendedTab Xor hShowAssessorNumbersTab Xor hShowCollateralTab Xor
            hShowBirthTab Xor hShowDeathTab Xor hShowConcealedPistolLicenseTab Xor
            hLienSearchReport Xor hSalesReport Xor hMortgageRegReport Xor hPT55Report Xor hPT55StateDeedTypeId Xor haBusinessRegistrationFormFormatId Xor haBusinessRegistrationRenewalFormFormatId Xor haConcealedPistolLicenseRenewalFormatId
    End Function

End Class
End Namespace
