' Describes one instrument type as a flat record: its name and code, lookup names paired with
' their IDs, party and document labels, flags for which tabs and reports apply, and optional form
' format IDs. Equals and GetHashCode give it value semantics over the same set of properties, so
' two distinct instances holding matching settings count as one item in hashed collections and in
' lookups such as List.Contains. Both methods only read properties, change nothing and need no
' particular call order.
Namespace AlbeTec.POCO
    ''' <summary>
    ''' Each property is a plain auto-property with no validation, so any mix of values, including
    ''' Nothing strings, can be stored and later compared.
    ''' </summary>
    Public Class InstrumentListItem
        Public Property InstrumentName As String
        Public Property Active As Boolean
        Public Property BookType As String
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
        ''' No initializer, so it is Nothing until a caller assigns a list; Equals and GetHashCode
        ''' never read it, so they cannot fail on it.
        ''' </summary>
        Public Property InstrumentGroupIds As List(Of Integer)
        Public Property ShowMainTab As Boolean
        Public Property ShowFeesTab As Boolean
        Public Property ShowRelatingTab As Boolean
        Public Property ShowLegalsTab As Boolean
        Public Property ShowExtendedTab As Boolean
        Public Property ShowAssessorNumbersTab As Boolean
        Public Property ShowCollateralTab As Boolean
        Public Property ShowBirthTab As Boolean
        Public Property ShowDeathTab As Boolean
        Public Property ShowConcealedPistolLicenseTab As Boolean
        Public Property ShowBusinessRegistrationTab As Boolean
        Public Property LienSearchReport As Boolean
        Public Property SalesReport As Boolean
        Public Property MortgageRegistrationReport As Boolean
        Public Property PT55Report As Boolean
        ''' <summary>
        ''' These three are nullable; Equals and GetHashCode both treat Nothing the same as 0, so an
        ''' item with Nothing here matches one holding 0.
        ''' </summary>
        Public Property BusinessRegistrationFormFormatId As Integer?
        Public Property BusinessRegistrationRenewalFormFormatId As Integer?
        Public Property ConcealedPistolLicenseRenewalFormatId As Integer?
        Public Property ShowNotesTab As Boolean
        Public Property InstrumentDisplayName As String

        Public Overrides Function Equals(obj As Object) As Boolean
            ' The runtime types must match exactly, so an instance of a derived class never equals
            ' a plain InstrumentListItem even with identical properties, and a Nothing argument
            ' returns False instead of throwing.
            If obj Is Nothing OrElse Not Me.GetType() Is obj.GetType() Then
                Return False
            End If
            ' The type check above guarantees this cast succeeds.
            Dim il = DirectCast(obj, InstrumentListItem)
            ' Nothing is folded to 0 before comparing, so Nothing on one side and 0 on the other
            ' compare equal, while Nothing against 5 compares 0 = 5 and fails.
            Dim breg As Integer = If(Me.BusinessRegistrationFormFormatId, 0)
            Dim breg2 As Integer = If(il.BusinessRegistrationFormFormatId, 0)
            Dim bregR As Integer = If(Me.BusinessRegistrationRenewalFormFormatId, 0)
            Dim bregR2 As Integer = If(il.BusinessRegistrationRenewalFormFormatId, 0)
            Dim cplR As Integer = If(Me.ConcealedPistolLicenseRenewalFormatId, 0)
            Dim cplR2 As Integer = If(il.ConcealedPistolLicenseRenewalFormatId, 0)

            ' InstrumentName is compared with String.Equals, so Nothing on either side is allowed. The
            ' other strings use VB's = operator, which treats Nothing and "" as equal. Lookups
            ' compare by name (BookType, CustomFieldGroup, WorkflowSchema, ERecordingSchema), not
            ' by ID. InstrumentID, InstrumentGroupIds, ShowBusinessRegistrationTab, ShowNotesTab
            ' and InstrumentDisplayName are left out, so items that differ only in these still
            ' compare equal.
            Return String.Equals(InstrumentName, il.InstrumentName) AndAlso
                    Active = il.Active AndAlso
                   BookType = il.BookType AndAlso
                   IsDocumentType = il.IsDocumentType AndAlso
                   ReceiptItemOnly = il.ReceiptItemOnly AndAlso
                   InstrumentCode = il.InstrumentCode AndAlso
                   GranteeLabel = il.GranteeLabel AndAlso
                   GrantorLabel = il.GrantorLabel AndAlso
                   UseInstrumentsLabelDefinitions = il.UseInstrumentsLabelDefinitions AndAlso
                   PrimaryDocumentLabel = il.PrimaryDocumentLabel AndAlso
                   SecondaryDocumentLabel = il.SecondaryDocumentLabel AndAlso
                   CustomFieldGroup = il.CustomFieldGroup AndAlso
                   WorkflowSchema = il.WorkflowSchema AndAlso
                   CanRelease = il.CanRelease AndAlso
                   RestrictFromPublic = il.RestrictFromPublic AndAlso
                   ExportToIDoc = il.ExportToIDoc AndAlso
                   AllowInERecording = il.AllowInERecording AndAlso
                   ERecordingSchema = il.ERecordingSchema AndAlso
                   ShowMainTab = il.ShowMainTab AndAlso
                   ShowFeesTab = il.ShowFeesTab AndAlso
                   ShowRelatingTab = il.ShowRelatingTab AndAlso
                   ShowLegalsTab = il.ShowLegalsTab AndAlso
                   ShowExtendedTab = il.ShowExtendedTab AndAlso
                   ShowAssessorNumbersTab = il.ShowAssessorNumbersTab AndAlso
                   ShowCollateralTab = il.ShowCollateralTab AndAlso
                   ShowBirthTab = il.ShowBirthTab AndAlso
                   ShowDeathTab = il.ShowDeathTab AndAlso
                   ShowConcealedPistolLicenseTab = il.ShowConcealedPistolLicenseTab AndAlso
                   LienSearchReport = il.LienSearchReport AndAlso
                   SalesReport = il.SalesReport AndAlso
                   MortgageRegistrationReport = il.MortgageRegistrationReport AndAlso
                   PT55Report = il.PT55Report AndAlso
                   breg = breg2 AndAlso
                   bregR = bregR2 AndAlso
                   cplR = cplR2

        End Function
        ''' <summary>
        ''' Combines per-property hashes with Xor over exactly the properties Equals compares, so a
        ''' property that Equals ignores never changes the hash.
        ''' </summary>
        Public Overrides Function GetHashCode() As Integer
            ' Null strings hash to 0 instead of throwing; so do empty ones that Equals compares with =.
            Dim hash1 = If(InstrumentName Is Nothing, 0, InstrumentName.GetHashCode)
            ' Boolean.GetHashCode gives 1 for True and 0 for False, so each flag below toggles the
            ' lowest bit of the result; two flags that are both True cancel out, giving the same
            ' contribution as both False.
            Dim hash2 = Active.GetHashCode
            ' The hash draws on the name fields (BookType, CustomFieldGroup, WorkflowSchema,
            ' ERecordingSchema), as Equals does, and leaves out the ID fields.
            Dim hash3 = If(String.IsNullOrEmpty(BookType), 0, BookType.GetHashCode)
            Dim hash4 = IsDocumentType.GetHashCode
            Dim hash5 = ReceiptItemOnly.GetHashCode
            Dim hash6 = If(String.IsNullOrEmpty(InstrumentCode), 0, InstrumentCode.GetHashCode)
            ' Xor is order-free, so swapping the GrantorLabel and GranteeLabel values gives the
            ' same hash even though Equals then returns False.
            Dim hash7 = If(String.IsNullOrEmpty(GrantorLabel), 0, GrantorLabel.GetHashCode)
            Dim hash8 = If(String.IsNullOrEmpty(GranteeLabel), 0, GranteeLabel.GetHashCode)
            Dim hash9 = UseInstrumentsLabelDefinitions.GetHashCode
            Dim hash10 = If(String.IsNullOrEmpty(PrimaryDocumentLabel), 0, PrimaryDocumentLabel.GetHashCode)
            Dim hash11 = If(String.IsNullOrEmpty(SecondaryDocumentLabel), 0, SecondaryDocumentLabel.GetHashCode)
            Dim hash12 = If(String.IsNullOrEmpty(CustomFieldGroup), 0, CustomFieldGroup.GetHashCode)
            Dim hash13 = If(String.IsNullOrEmpty(WorkflowSchema), 0, WorkflowSchema.GetHashCode)
            Dim hash14 = CanRelease.GetHashCode
            Dim hash15 = RestrictFromPublic.GetHashCode
            Dim hash16 = ExportToIDoc.GetHashCode
            Dim hash17 = AllowInERecording.GetHashCode
            Dim hash18 = If(String.IsNullOrEmpty(ERecordingSchema), 0, ERecordingSchema.GetHashCode)
            ' hash19 and hash20 cover MortgageRegistrationReport and PT55Report ahead of the tab
            ' flags; with Xor their position in the list has no effect on the result.
            Dim hash19 = MortgageRegistrationReport.GetHashCode
            ' InstrumentID, InstrumentGroupIds and ShowBusinessRegistrationTab are not part of Equals, so
            ' they stay out of the hash.
            Dim hash20 = PT55Report.GetHashCode
            Dim hash21 = ShowMainTab.GetHashCode
            Dim hash22 = ShowFeesTab.GetHashCode
            Dim hash23 = ShowRelatingTab.GetHashCode
            Dim hash24 = ShowLegalsTab.GetHashCode
            Dim hash25 = ShowExtendedTab.GetHashCode
            Dim hash26 = ShowAssessorNumbersTab.GetHashCode
            Dim hash27 = ShowCollateralTab.GetHashCode
            Dim hash28 = ShowBirthTab.GetHashCode
            Dim hash29 = ShowDeathTab.GetHashCode
            Dim hash30 = ShowConcealedPistolLicenseTab.GetHashCode
            Dim hash32 = LienSearchReport.GetHashCode
            Dim hash33 = SalesReport.GetHashCode
            ' hash33 to hash35 all hash SalesReport; since x Xor x Xor x equals x, SalesReport
            ' adds to the result exactly as it would once.
            Dim hash34 = SalesReport.GetHashCode
            Dim hash35 = SalesReport.GetHashCode

            ' Nullable(Of Integer).GetHashCode returns the value's hash, and an Integer hashes to
            ' itself, so a format ID of 7 contributes 7 and Nothing contributes 0, matching the 0
            ' that Equals substitutes for Nothing.
            Dim hash36 = If(BusinessRegistrationFormFormatId Is Nothing, 0, BusinessRegistrationFormFormatId.GetHashCode)
            Dim hash37 = If(BusinessRegistrationRenewalFormFormatId Is Nothing, 0, BusinessRegistrationRenewalFormFormatId.GetHashCode)
            Dim hash38 = If(ConcealedPistolLicenseRenewalFormatId Is Nothing, 0, ConcealedPistolLicenseRenewalFormatId.GetHashCode)
            ' All terms are combined with Xor into one Integer; Xor cannot overflow, so VB's
            ' default overflow checking never throws here, unlike combining with multiplication
            ' and addition.
            Return hash1 Xor hash2 Xor hash3 Xor hash4 Xor
                   hash5 Xor hash6 Xor hash7 Xor hash8 Xor
                   hash9 Xor hash10 Xor hash11 Xor
                   hash12 Xor hash13 Xor hash14 Xor
                   hash15 Xor hash16 Xor hash17 Xor
                   hash18 Xor hash19 Xor hash20 Xor
                   hash21 Xor hash22 Xor hash23 Xor
                   hash24 Xor hash25 Xor hash26 Xor
                   hash27 Xor hash28 Xor hash29 Xor
                   hash30 Xor hash32 Xor
                   hash33 Xor hash34 Xor hash35 Xor
                   hash36 Xor hash37 Xor hash38

        End Function
    End Class
End Namespace
