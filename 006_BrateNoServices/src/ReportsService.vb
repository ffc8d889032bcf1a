' Serves report data and report-form setup values by handing work to a set of data processors.
' Most of these processors sit in Lazy fields and are built on first use from an optional
' connection string. Most public methods pass their arguments straight to the reports processor. A
' few first copy stored configuration options onto the caller's criteria object and then delegate.
' The fee and reception report is assembled here: documents are fetched and reshaped into display
' items, and their ids drive optional queries for account breakdowns, parties, legals and related
' documents. When the caller may not view protected documents, each loaded document, grantor,
' grantee and legal tied to a protected document is passed to field-clearing routines. The lien
' search report uses a similar fetch-by-document-id pattern, without that clearing step.
Imports BrateNo.Common.Core
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Interfaces
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.POCO
Imports BrateNo.Common.Reports.Criteria
Imports BrateNo.Common.Reports.POCO
Imports BrateNo.Common.Reports.DesignerObjects
Imports BrateNo.Common.POCO.Lookups
Imports BrateNo.Common.ReportCriteriaForms
Imports BrateNo.Common.ReportCriteriaForms.InitializationInfo
Imports BrateNo.Common.Reports.InitializationInfo
Imports BrateNo.Common.POCO.Results

''' <summary>
''' Each service object holds its own set of Lazy processor wrappers, so two ReportsService
''' instances never share a processor. A processor that none of the called methods touches is never
''' constructed.
''' </summary>
Public Class ReportsService

#Region " Private Fields "

    ''' <summary>
    ''' Each wrapper defers building its processor until the first .Value read and returns that same
    ''' instance on every later read. They are created with only a factory, so they use the default
    ''' thread-safe Lazy mode: concurrent first reads still produce one processor, and an exception
    ''' thrown by a factory is cached and rethrown on later reads.
    ''' </summary>
    Private _accountProcessor As Lazy(Of Processors.AccountProcessor)
    Private _utilitiesProcessor As Lazy(Of Processors.UtilitiesProcessor)
    Private _reportsProcessor As Lazy(Of Processors.ReportsProcessor)
    Private _securityProcessor As Lazy(Of Processors.SecurityProcessor)
    Private _legalsProcessor As Lazy(Of Processors.LegalsProcessor)
    Private _relatedMelriBexcessor As Lazy(Of Processors.RelatedMelriBexcessor)
    Private _instrumentProcessor As Lazy(Of Processors.InstrumentProcessor)
    Private _userProcessor As Lazy(Of Processors.UserProcessor)
    Private _departmentProcessor As Lazy(Of Processors.DepartmentProcessor)
    Private _customerProcessor As Lazy(Of Processors.CustomerProcessor)
    Private _melriBexcessor As Lazy(Of Processors.MelriBexcessor)
    ''' <summary>
    ''' Nothing when the parameterless constructor was used. Most loaders treat Nothing, empty and
    ''' whitespace alike and fall back to the processors' parameterless constructors.
    ''' _LoadMelriBexcessor and the processors created directly inside methods receive this value as
    ''' it is.
    ''' </summary>
    Private ReadOnly _connectionString As String

#End Region

#Region " Constructors "

    ''' <summary>
    ''' Leaves _connectionString as Nothing, so every loader that checks the string takes its
    ''' parameterless-constructor branch.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DependencyServiceLoad)>
    Public Sub New()
        _InitializeProcessors()
    End Sub

    ''' <summary>
    ''' A blank or whitespace-only string behaves like the parameterless constructor for the
    ''' checking loaders. The factories read the field only later, on the first .Value of each
    ''' wrapper, and by then the constructor has finished.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DependencyServiceLoad)>
    Public Sub New(connectionString As String)
        _connectionString = connectionString
        _InitializeProcessors()
    End Sub

#End Region

#Region " Private Methods "

    ''' <summary>
    ''' Only wires up the factories; no processor is constructed here. Any construction error
    ''' therefore surfaces at the first .Value of the affected wrapper, inside whichever public
    ''' method reads it first, not in the service constructor.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DependencyServiceLoad)>
    Private Sub _InitializeProcessors()

        _accountProcessor = New Lazy(Of Processors.AccountProcessor)(Function() _LoadAccountProcessor())
        _utilitiesProcessor = New Lazy(Of Processors.UtilitiesProcessor)(Function() _LoadUtilitiesProcesor())
        _reportsProcessor = New Lazy(Of Processors.ReportsProcessor)(Function() _LoadReportsProcesor())
        _securityProcessor = New Lazy(Of Processors.SecurityProcessor)(Function() _LoadSecurityProcessor())
        _legalsProcessor = New Lazy(Of Processors.LegalsProcessor)(Function() _LoadLegalsProcessor())
        _relatedMelriBexcessor = New Lazy(Of Processors.RelatedMelriBexcessor)(Function() _LoadRelatedMelriBexcessor())
        _userProcessor = New Lazy(Of Processors.UserProcessor)(Function() _LoadUserProcessor())
        _instrumentProcessor = New Lazy(Of Processors.InstrumentProcessor)(Function() _LoadInstrumentProcessor())
        _departmentProcessor = New Lazy(Of Processors.DepartmentProcessor)(Function() _LoadDepartmentProcessor())
        _customerProcessor = New Lazy(Of Processors.CustomerProcessor)(Function() _LoadCustomerProcessor())
        _melriBexcessor = New Lazy(Of Processors.MelriBexcessor)(Function() _LoadMelriBexcessor())

    End Sub

    ''' <summary>
    ''' A document of the fee and reception report as the report shows it: its lists (assessor
    ''' numbers, classes) joined into one line and its amounts as currency.
    ''' </summary>
    Private Shared Function _ToFeeAndReceptionReportItem(document As FeeAndReceptionReportIntermediateItem) As FeeAndReceptionReportItem
        ' A Nothing list becomes an empty string rather than Nothing; for example, AssessorNumbers
        ' {"A1","B2"} yields "A1, B2". A missing Consideration or MortgageAmount becomes "", while
        ' Fees without a value becomes 0. FormatCurrency follows the current culture, so the
        ' amount text depends on the thread's regional settings. The function is Shared and keeps
        ' no state, which lets GetFeeAndReceptionReportData pass it to Select with AddressOf.
        Dim item As New FeeAndReceptionReportItem With {
            .AssessorNumbers = If(document.AssessorNumbers Is Nothing, "", String.Join(", ", document.AssessorNumbers)),
            .Book = document.Book, .BookOrder = document.BookOrder,
            .Classes = If(document.Classes Is Nothing, "", String.Join(", ", document.Classes)),
            .Consideration = If(document.Consideration.HasValue, FormatCurrency(document.Consideration.Value), ""),
            .MortgageAmount = If(document.MortgageAmount.HasValue, FormatCurrency(document.MortgageAmount.Value), ""),
            .DateReturned = document.DateReturned, .DocumentDate = document.DocumentDate, .DocumentId = document.DocumentId, .DocumentNumber = document.DocumentNumber,
            .Fees = document.Fees.GetValueOrDefault(), .FileNumber = document.FileNumber, .Grantor = document.Grantor, .Grantee = document.Grantee,
            .Instrument = document.Instrument, .Notes = document.Notes, .Page = document.Page, .PageOrder = document.PageOrder, .Pages = document.Pages,
            .ReceivedFrom = document.ReceivedFrom, .RecordDateTime = document.RecordDateTime, .ReturnTo = document.ReturnTo,
            .ReturnToAddress1 = document.ReturnAddressLine1, .ReturnToAddress2 = document.ReturnAddressLine2, .ReturnCity = document.ReturnCity,
            .ReturnState = document.ReturnState, .ReturnZip = document.ReturnZip, .UCCDescription = document.UCCDescription, .VolCert = document.VolCert, .VolOrder = document.VolOrder}
        ' Uses the consideration text when it is not empty and the mortgage text otherwise. Both
        ' were set to "" when missing, so a document with neither amount gets "" here. A
        ' Consideration of 0 still formats to a non-empty currency string, so it wins over any
        ' mortgage amount.
        item.ConsiderationMortgage = If(item.Consideration <> "", item.Consideration, item.MortgageAmount)
        Return item
    End Function

    ''' <summary>
    ''' Fills the party lists of reportData for the given ids, choosing lists by two flags.
    ''' ShowAddresses true fills PrimaryGrantors and PrimaryGrantees whatever ShowAllParties says.
    ''' ShowAllParties true with ShowAddresses false fills Grantors and Grantees. Both false fills
    ''' nothing. For example, ShowAllParties=True with ShowAddresses=True takes the first inner
    ''' branch and leaves Grantors and Grantees unassigned.
    ''' </summary>
    Private Sub _LoadFeeAndReceptionReportPartyData(criteria As FeeAndReceptionReportCriteria(Of FeeAndReceptionReportIntermediateItem), reportData As FeeAndReceptionReportData, documentIds As List(Of Integer))

        ' One filter object serves both queries, and only PartyType is switched between the
        ' grantor and grantee calls. Name transposition, the primary-party options,
        ' protected-field visibility and the id list are therefore identical for both lookups.
        Dim partyFilter As New PartyCriteria()
        partyFilter.Deliminate = criteria.TransposeFirstAndLastName
        partyFilter.DeliminateChar = criteria.TranspositionDeliminateCharachter
        partyFilter.DocumentIds = documentIds
        partyFilter.ExcludePrimary = criteria.ExcludePrimary
        partyFilter.OnlyPrimary = criteria.OnlyPrimary
        partyFilter.CanViewProtectedFields = criteria.CanViewProtectedDocuments

        If criteria.ShowAllParties Then
            If criteria.ShowAddresses Then
                partyFilter.PartyType = PartyTypes.Grantor

                reportData.PrimaryGrantors = _reportsProcessor.Value.GetFeeAndReceptioniReportParties(partyFilter)

                partyFilter.PartyType = PartyTypes.Grantee

                reportData.PrimaryGrantees = _reportsProcessor.Value.GetFeeAndReceptioniReportParties(partyFilter)
            Else
                partyFilter.PartyType = PartyTypes.Grantor

                reportData.Grantors = _reportsProcessor.Value.GetFeeAndReceptioniReportParties(partyFilter)

                partyFilter.PartyType = PartyTypes.Grantee

                reportData.Grantees = _reportsProcessor.Value.GetFeeAndReceptioniReportParties(partyFilter)
            End If
        Else
            If criteria.ShowAddresses Then
                partyFilter.PartyType = PartyTypes.Grantor

                reportData.PrimaryGrantors = _reportsProcessor.Value.GetFeeAndReceptioniReportParties(partyFilter)

                partyFilter.PartyType = PartyTypes.Grantee

                reportData.PrimaryGrantees = _reportsProcessor.Value.GetFeeAndReceptioniReportParties(partyFilter)
            End If
        End If

    End Sub


    ''' <summary>
    ''' Every loader except _LoadMelriBexcessor follows the same rule: a Nothing, empty or
    ''' whitespace connection string selects the processor's parameterless constructor, and any
    ''' other value is passed on. Loaders run only from the Lazy factories set in
    ''' _InitializeProcessors, so each runs at most once per service instance.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DependencyServiceLoad)>
    Private Function _LoadAccountProcessor() As Processors.AccountProcessor

        If String.IsNullOrWhiteSpace(_connectionString) Then
            Return New Processors.AccountProcessor()
        Else
            Return New Processors.AccountProcessor(_connectionString)
        End If

    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DependencyServiceLoad)>
    Private Function _LoadCustomerProcessor() As Processors.CustomerProcessor

        If String.IsNullOrWhiteSpace(_connectionString) Then
            Return New Processors.CustomerProcessor()
        Else
            Return New Processors.CustomerProcessor(_connectionString)
        End If

    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DependencyServiceLoad)>
    Private Function _LoadDepartmentProcessor() As Processors.DepartmentProcessor

        If String.IsNullOrWhiteSpace(_connectionString) Then
            Return New Processors.DepartmentProcessor()
        Else
            Return New Processors.DepartmentProcessor(_connectionString)
        End If

    End Function

    ''' <summary>
    ''' Unlike the other loaders, this one passes the connection string on without the blank check.
    ''' With the parameterless service constructor, this processor therefore receives Nothing.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DependencyServiceLoad)>
    Private Function _LoadMelriBexcessor() As Processors.MelriBexcessor
        Return New Processors.MelriBexcessor(_connectionString)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DependencyServiceLoad)>
    Private Function _LoadInstrumentProcessor() As Processors.InstrumentProcessor

        If String.IsNullOrWhiteSpace(_connectionString) Then
            Return New Processors.InstrumentProcessor()
        Else
            Return New Processors.InstrumentProcessor(_connectionString)
        End If

    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DependencyServiceLoad)>
    Private Function _LoadLegalsProcessor() As Processors.LegalsProcessor

        If String.IsNullOrWhiteSpace(_connectionString) Then
            Return New Processors.LegalsProcessor()
        Else
            Return New Processors.LegalsProcessor(_connectionString)
        End If

    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DependencyServiceLoad)>
    Private Function _LoadRelatedMelriBexcessor() As Processors.RelatedMelriBexcessor

        If String.IsNullOrWhiteSpace(_connectionString) Then
            Return New Processors.RelatedMelriBexcessor()
        Else
            Return New Processors.RelatedMelriBexcessor(_connectionString)
        End If

    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DependencyServiceLoad)>
    Private Function _LoadReportsProcesor() As Processors.ReportsProcessor

        If String.IsNullOrWhiteSpace(_connectionString) Then
            Return New Processors.ReportsProcessor()
        Else
            Return New Processors.ReportsProcessor(_connectionString)
        End If

    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DependencyServiceLoad)>
    Private Function _LoadSecurityProcessor() As Processors.SecurityProcessor

        If String.IsNullOrWhiteSpace(_connectionString) Then
            Return New Processors.SecurityProcessor()
        Else
            Return New Processors.SecurityProcessor(_connectionString)
        End If

    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DependencyServiceLoad)>
    Private Function _LoadUserProcessor() As Processors.UserProcessor

        If String.IsNullOrWhiteSpace(_connectionString) Then
            Return New Processors.UserProcessor()
        Else
            Return New Processors.UserProcessor(_connectionString)
        End If

    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DependencyServiceLoad)>
    Private Function _LoadUtilitiesProcesor() As Processors.UtilitiesProcessor

        If String.IsNullOrWhiteSpace(_connectionString) Then
            Return New Processors.UtilitiesProcessor()
        Else
            Return New Processors.UtilitiesProcessor(_connectionString)
        End If

    End Function


#End Region

#Region " Public Methods "

    ''' <summary>
    ''' Pass-through: the criteria object goes to the reports processor unchanged, and its result is
    ''' returned as is. The first call here also builds the reports processor.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ContainsOnlyCallsToOtherMethods)>
    Public Function GetExpirationReportData(expirationReportCriteria As ExpirationReportCriteria) As ExpirationReportData

        Return _reportsProcessor.Value.GetExpirationReportData(expirationReportCriteria)

    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ContainsOnlyCallsToOtherMethods)>
    Public Function GetIndexReportData(criteria As IndexReportCriteria) As IndexReportData

        Return _reportsProcessor.Value.GetIndexReportData(criteria)

    End Function

    ''' <summary>
    ''' Builds the lien search report in two stages. The reports processor first turns the criteria
    ''' into document ids, and those ids then key the document, party, legal and related-document
    ''' queries. If no documents come back, only Documents is assigned, and the other lists keep the
    ''' values the new LienSearchReportData gave them.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ContainsOnlyCallsToOtherMethods)>
    Public Function GetLienSearchReportData(criteria As LienSearchReportCriteria) As BrateNo.Common.POCO.Results.LienSearchReportData

        Dim data = New BrateNo.Common.POCO.Results.LienSearchReportData()

        ' These two processors are created on each call with the stored connection string as it
        ' is. They do not go through the Lazy fields or the blank-string fallback the loaders use.
        Dim partyProcessor As New Processors.PartyProcessor(_connectionString)

        Dim legalsProcessor As New Processors.LegalsProcessor(_connectionString)

        Dim documentIds = _reportsProcessor.Value.GetLienSearchReportDocumentIds(criteria)

        Dim partyFilter As New PartyCriteria()

        'Get the documents
        data.Documents = _reportsProcessor.Value.GetLienSearchReportDocuments(documentIds, criteria.CanViewProtectedFields)

        ' The later queries are skipped when the document list is empty. When they do run, they
        ' are keyed by the documentIds the criteria produced, not by ids read back from the
        ' returned documents.
        If data.Documents.Any Then

            'Get the grantors
            partyFilter.PartyType = PartyTypes.Grantor
            ' The filter is reused for grantees below. DocumentIds and CanViewProtectedFields are
            ' set again there to the same values, so only PartyType differs between the two party
            ' calls.
            partyFilter.DocumentIds = documentIds
            partyFilter.CanViewProtectedFields = criteria.CanViewProtectedFields

            data.Grantors = partyProcessor.GetPartiesByDocumentId(partyFilter)

            'Get the grantees
            partyFilter.PartyType = PartyTypes.Grantee
            partyFilter.DocumentIds = documentIds
            partyFilter.CanViewProtectedFields = criteria.CanViewProtectedFields

            data.Grantees = partyProcessor.GetPartiesByDocumentId(partyFilter)

            'Get the legals
            Dim legalsFilter As New LegalsCriteria()
            ' This legals filter carries the caller's protected-field permission along with the id
            ' list, so the legals query receives the same visibility setting as the document and
            ' party queries.
            legalsFilter.DocumentIdFilter = documentIds
            legalsFilter.CanViewProtectedFields = criteria.CanViewProtectedFields

            data.Legals = legalsProcessor.GetLegalsByDocumentId(legalsFilter)

            'Fine, because we want all these related documents
            data.RelatedToDocuments = _relatedMelriBexcessor.Value.GetRelatedToDocumentsByDocumentId(documentIds)

            ' RelatedTo and RelatedFrom lists are both loaded for the same id list, so each one
            ' covers every document of the report.
            data.RelatedFromDocuments = _relatedMelriBexcessor.Value.GetRelatedFromDocumentsByDocumentId(documentIds)

        End If

        ' Returned whether or not documents were found; callers should expect the party, legal and
        ' related lists to be unassigned when Documents is empty.
        Return data

    End Function


    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ContainsOnlyCallsToOtherMethods)>
    Public Function GetBusinessRegistrationReportItem(businessRegistrationId As Integer) As BusinessRegistrationReportItem

        Return _reportsProcessor.Value.GetBusinessRegistrationReportItem(businessRegistrationId)

    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ContainsOnlyCallsToOtherMethods)>
    Public Function GetDocumentAndImagesCountReportData(criteria As DocumentAndImagesCountReportCriteria) As List(Of DocumentAndImagesCountReportItem)

        Return _reportsProcessor.Value.GetDocumentAndImagesCountReportData(criteria)

    End Function

    Public Function GetDocumentIdsForDocumentReport(criteria As GetDocumentsByDateOrNumberRangeCriteria) As List(Of Integer)

        Return _reportsProcessor.Value.GetDocumentIdsForDocumentReport(criteria)

    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ContainsOnlyCallsToOtherMethods)>
    Public Function GetBusinessRegistrationRenewalReportData(businessRegistrationIds As List(Of Integer)) As List(Of BusinessRegistrationReportItem)

        ' Rejects a Nothing id list before the reports processor is read, so a failed check never
        ' builds it. An empty list passes the check and goes to the processor.
        Argument.IsNotNull(businessRegistrationIds, NameOf(businessRegistrationIds))

        Return _reportsProcessor.Value.GetBusinessRegistrationRenewalReportData(businessRegistrationIds)

    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ContainsOnlyCallsToOtherMethods)>
    Public Function GetCPLRenewalReportItem(cplId As Integer) As CPLRenewalReportItem

        Return _reportsProcessor.Value.GetCPLRenewalReportItem(cplId)

    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ContainsOnlyCallsToOtherMethods)>
    Public Function GetCPLRenewalReportData(cplIds As List(Of Integer)) As List(Of CPLRenewalReportItem)

        ' Same guard as the business registration renewal method: Nothing is rejected, and an
        ' empty list is forwarded.
        Argument.IsNotNull(cplIds, NameOf(cplIds))

        Return _reportsProcessor.Value.GetCPLRenewalReportData(cplIds)

    End Function


    ''' <summary>
    ''' Assembles the fee and reception report in a fixed order: documents, then optional sections
    ''' keyed by their ids, then masking. The masking block has to stay last, because it only works
    ''' on sections already loaded; a section loaded after it would reach the caller without having
    ''' been checked. Each optional section is controlled by its own criteria flag. When that flag
    ''' is off, the section keeps the value the new FeeAndReceptionReportData gave it.
    ''' </summary>
    Public Function GetFeeAndReceptionReportData(criteria As FeeAndReceptionReportCriteria(Of FeeAndReceptionReportIntermediateItem)) As FeeAndReceptionReportData

        ' A Nothing criteria is rejected up front rather than failing on the first member access
        ' further down.
        Argument.IsNotNull(criteria, NameOf(criteria))

        ' Documents are mapped through _ToFeeAndReceptionReportItem, and their DocumentId values
        ' then form documentIds. The ids therefore match the returned documents exactly and in the
        ' same order. With no documents the id list is empty, and the enabled optional queries
        ' still run with it.
        Dim data As New FeeAndReceptionReportData()

        'Get the documents
        data.Documents = _reportsProcessor.Value.GetFeeAndReceptionReportDocuments(criteria).Select(AddressOf _ToFeeAndReceptionReportItem).ToList()

        'Document Ids
        Dim documentIds = data.Documents.Select(Function(document) document.DocumentId).ToList()

        'Get the revenue account breakdown
        If criteria.ShowAccountBreakdown Then

            ' Runs only when ShowAccountBreakdown is set; otherwise RevenueAccountsBreakdown is
            ' never assigned.
            data.RevenueAccountsBreakdown = _accountProcessor.Value.GetRevenueAccountBreakdownsByDocumentId(documentIds)

        End If

        'Get the parties
        If criteria.ShowAddresses = True Or criteria.ShowAllParties = True Then

            ' VB's Or evaluates both flags, which has no side effect here. The helper decides
            ' which party lists to fill. With ShowAddresses set, it fills the primary lists even
            ' when ShowAllParties is also set.
            _LoadFeeAndReceptionReportPartyData(criteria, data, documentIds)

        End If

        'Get the legals
        If criteria.ShowLegals Then

            ' Only the document ids are set on this filter. When the caller cannot view protected
            ' documents, the loaded legals are then checked by the masking block below.
            Dim legalsFilter As New LegalsCriteria()
            legalsFilter.DocumentIdFilter = documentIds

            data.Legals = _legalsProcessor.Value.GetLegalsByDocumentId(legalsFilter)

        End If


        'Get related documents
        If criteria.ShowRelatedDocuments Then
            ' Both related-document lists load together under the single ShowRelatedDocuments
            ' flag.
            data.RelatedToDocuments = _relatedMelriBexcessor.Value.GetRelatedToDocumentsByDocumentId(documentIds)
            data.RelatedFromDocuments = _relatedMelriBexcessor.Value.GetRelatedFromDocumentsByDocumentId(documentIds)
        End If

#Region " Mask Protected Document Data "

        ' Masking runs only when the caller may not view protected documents. The selected
        ' protected-field list and the reflected property arrays of FeeAndReceptionReportItem,
        ' Party and Legal are read once here. They are then shared by every clear call in the
        ' loops below instead of being fetched per item.
        If criteria.CanViewProtectedDocuments = False Then

            ' Created per call with the stored connection string as it is, outside the Lazy
            ' fields, and used only inside this masking block.
            Dim protectedFieldsProcessor As New Processors.ProtectedFieldsProcessor(_connectionString)

            Dim selectedProtectedFields As List(Of MelriBexProtectedFieldEntity) = protectedFieldsProcessor.GetSelectedProtectedFields()

            Dim documentReportItemProperties() = GetType(FeeAndReceptionReportItem).GetProperties()
            Dim partyProperties() = GetType(Party).GetProperties()
            Dim legalProperties() = GetType(Legal).GetProperties()

            ' Each section is checked for Nothing before use, because a section whose flag was off
            ' may never have been assigned. The Any check then skips the loop setup for empty
            ' lists.
            If data.Documents IsNot Nothing Then

                If data.Documents.Any Then

                    For Each document As FeeAndReceptionReportItem In data.Documents

                        'Is the document related to a protected document
                        Dim isDocumentRelatedToProtectedDocument As Boolean = _melriBexcessor.Value.IsDocumentRelatedToProtectedDocument(document.DocumentId)

                        ' The protection check goes through the processor once per document. Only
                        ' documents related to a protected document are passed to the clear
                        ' routines; the rest keep all their values.
                        If isDocumentRelatedToProtectedDocument Then

                            ' Each interface map pairs the members of one protected interface with
                            ' the FeeAndReceptionReportItem members that implement them. The maps
                            ' are rebuilt for every related document.
                            Dim iProtectedDocumentInterfaceMap = GetType(FeeAndReceptionReportItem).GetInterfaceMap(GetType(IProtectedDocument))

                            Dim iProtectedDocumentInstrumentInterfaceMap = GetType(FeeAndReceptionReportItem).GetInterfaceMap(GetType(IProtectedDocumentInstrument))

                            Dim iProtectedAssessorNumberInterfaceMap = GetType(FeeAndReceptionReportItem).GetInterfaceMap(GetType(IProtectedAssessorNumber))

                            Dim iProtectedDocumentClassInterfaceMap = GetType(FeeAndReceptionReportItem).GetInterfaceMap(GetType(IProtectedDocumentClass))

                            Dim iProtectedCustomFieldInterfaceMap = GetType(FeeAndReceptionReportItem).GetInterfaceMap(GetType(IProtectedCustomField))

                            Dim iProtectedGrantorInterfaceMap = GetType(FeeAndReceptionReportItem).GetInterfaceMap(GetType(IProtectedGrantor))

                            Dim iProtectedGranteeInterfaceMap = GetType(FeeAndReceptionReportItem).GetInterfaceMap(GetType(IProtectedGrantee))

                            ' Seven clear routines run in sequence on the same item. Each receives
                            ' the item, the selected protected fields, the shared property array,
                            ' and the map for one interface: document, assessor number, class,
                            ' custom field, instrument, grantor and grantee.
                            protectedFieldsProcessor.ClearProtectedDocumentInterfaceFields(document, selectedProtectedFields, documentReportItemProperties, iProtectedDocumentInterfaceMap)

                            protectedFieldsProcessor.ClearProtectedAssessorNumberInterfaceFields(document, selectedProtectedFields, documentReportItemProperties, iProtectedAssessorNumberInterfaceMap)

                            protectedFieldsProcessor.ClearProtectedDocumentClassInterfaceFields(document, selectedProtectedFields, documentReportItemProperties, iProtectedDocumentClassInterfaceMap)

                            protectedFieldsProcessor.ClearProtectedCustomFieldInterfaceFields(document, selectedProtectedFields, documentReportItemProperties, iProtectedCustomFieldInterfaceMap)

                            protectedFieldsProcessor.ClearProtectedDocumentInstrumentInterfaceFields(document, selectedProtectedFields, documentReportItemProperties, iProtectedDocumentInstrumentInterfaceMap)

                            protectedFieldsProcessor.ClearProtectedGrantorInterfaceFields(document, selectedProtectedFields, documentReportItemProperties, iProtectedGrantorInterfaceMap)

                            protectedFieldsProcessor.ClearProtectedGranteeInterfaceFields(document, selectedProtectedFields, documentReportItemProperties, iProtectedGranteeInterfaceMap)

                        End If

                    Next

                End If

            End If

            'Handle grantees
            If data.Grantees IsNot Nothing Then

                ' Grantees are checked one by one using each party's own DocumentId. Several
                ' parties of the same document therefore cause several protection calls for that
                ' one document.
                If data.Grantees.Any Then

                    For Each grantee As Party In data.Grantees

                        'Is the document related to a protected document
                        Dim isDocumentRelatedToProtectedDocument As Boolean = _melriBexcessor.Value.IsDocumentRelatedToProtectedDocument(grantee.DocumentId)

                        If isDocumentRelatedToProtectedDocument Then

                            Dim iProtectedPartyInterfaceMap = GetType(Party).GetInterfaceMap(GetType(IProtectedParty))

                            Dim iProtectedPartyAddressInterfaceMap = GetType(Party).GetInterfaceMap(GetType(IProtectedPartyAddress))

                            ' PartyTypes.Grantee is passed alongside the property array and the
                            ' map, so both clear routines are told the party's role. The grantor
                            ' loop below passes PartyTypes.Grantor in the same position.
                            protectedFieldsProcessor.ClearProtectedPartyInterfaceFields(grantee, PartyTypes.Grantee, selectedProtectedFields, partyProperties, iProtectedPartyInterfaceMap)
                            protectedFieldsProcessor.ClearProtectedPartyAddressInterfaceFields(grantee, PartyTypes.Grantee, selectedProtectedFields, partyProperties, iProtectedPartyAddressInterfaceMap)

                        End If

                    Next

                End If

            End If

            'Handle grantors
            If data.Grantors IsNot Nothing Then

                If data.Grantors.Any Then

                    ' Same steps as the grantee loop, keyed by each grantor's own DocumentId, with
                    ' a protection call per grantor.
                    For Each grantor As Party In data.Grantors

                        'Is the document related to a protected document
                        Dim isDocumentRelatedToProtectedDocument As Boolean = _melriBexcessor.Value.IsDocumentRelatedToProtectedDocument(grantor.DocumentId)

                        If isDocumentRelatedToProtectedDocument Then

                            Dim iProtectedPartyInterfaceMap = GetType(Party).GetInterfaceMap(GetType(IProtectedParty))

                            Dim iProtectedPartyAddressInterfaceMap = GetType(Party).GetInterfaceMap(GetType(IProtectedPartyAddress))

                            protectedFieldsProcessor.ClearProtectedPartyInterfaceFields(grantor, PartyTypes.Grantor, selectedProtectedFields, partyProperties, iProtectedPartyInterfaceMap)
                            protectedFieldsProcessor.ClearProtectedPartyAddressInterfaceFields(grantor, PartyTypes.Grantor, selectedProtectedFields, partyProperties, iProtectedPartyAddressInterfaceMap)

                        End If

                    Next

                End If

            End If

            'Handle legals
            If data.Legals IsNot Nothing Then

                If data.Legals.Any Then

                    ' Each legal is checked by its own DocumentId. A related legal gets three
                    ' maps, for the legal, city and subdivision interfaces, each passed to its own
                    ' clear routine with the shared legal property array.
                    For Each legalItem As Legal In data.Legals

                        'Is the document related to a protected document
                        Dim isDocumentRelatedToProtectedDocument As Boolean = _melriBexcessor.Value.IsDocumentRelatedToProtectedDocument(legalItem.DocumentId)

                        If isDocumentRelatedToProtectedDocument Then

                            Dim iProtectedLegalInterfaceMap = GetType(Legal).GetInterfaceMap(GetType(IProtectedLegal))
                            Dim iProtectedCityInterfaceMap = GetType(Legal).GetInterfaceMap(GetType(IProtectedCity))
                            Dim iProtectedSubdivisionInterfaceMap = GetType(Legal).GetInterfaceMap(GetType(IProtectedSubdivision))

                            protectedFieldsProcessor.ClearProtectedLegalInterfaceFields(legalItem, selectedProtectedFields,
                                                                                        legalProperties, iProtectedLegalInterfaceMap)
                            protectedFieldsProcessor.ClearProtectedCityInterfaceFields(legalItem, selectedProtectedFields,
                                                                                       legalProperties, iProtectedCityInterfaceMap)
                            protectedFieldsProcessor.ClearProtectedSubdivisionInterfaceFields(legalItem, selectedProtectedFields,
                                                                                       legalProperties, iProtectedSubdivisionInterfaceMap)

                        End If

                    Next

                End If

            End If

        End If

#End Region

        ' Returns the data object built above. The masking block assigns no new lists to it.
        Return data

    End Function


    ''' <summary>
    ''' Pass-through after the Nothing check. The id list comes straight from the reports processor
    ''' for the given criteria and does not go through GetFeeAndReceptionReportData.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ContainsOnlyCallsToOtherMethods)>
    Public Function GetFeeAndReceptionReportDocumentIds(criteria As FeeAndReceptionReportCriteria(Of FeeAndReceptionReportIntermediateItem)) As List(Of Integer)

        Argument.IsNotNull(criteria, NameOf(criteria))

        Return _reportsProcessor.Value.GetFeeAndReceptionReportDocumentIds(criteria)

    End Function

    ''' <summary>
    ''' documentIds is not checked here. Whatever list the caller supplies, including Nothing, goes
    ''' straight to the reports processor.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ContainsOnlyCallsToOtherMethods)>
    Public Function GetFeeAndReceptionReportInstrumentSummaries(documentIds As List(Of Integer)) As List(Of FeeAndReceptionReportInstrumentSummary)

        Return _reportsProcessor.Value.GetFeeAndReceptionReportInstrumentSummaries(documentIds)

    End Function

    ''' <summary>
    ''' Gathers the book label and the combo-box sources for the document statistics form, one
    ''' processor call per value. Each call builds its processor on first use, so this method can
    ''' construct up to five processors.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DependencyServiceLoad)>
    Public Function GetDocumentStatisticsReportFormInitializationInfo(userID As Integer, serverName As String, databaseName As String) As DocumentStatisticsReportFormInitializationInfo

        Argument.IsNotNullOrWhiteSpace(userID, "userId")
        Argument.IsNotNullOrWhiteSpace(serverName, NameOf(serverName))
        Argument.IsNotNullOrWhiteSpace(databaseName, NameOf(databaseName))

        Dim initializationInfo = New DocumentStatisticsReportFormInitializationInfo()

        initializationInfo.BookLabel = _melriBexcessor.Value.GetBookLabel()

        initializationInfo.BookTypes = _melriBexcessor.Value.GetBookTypeComboBoxItems(New BookTypeCriteria())

        initializationInfo.Classes = _utilitiesProcessor.Value.GetClassComboBoxItems()

        ' The department request asks for an additional first item with empty text. The fee and
        ' reception form method below leaves both of those settings at their defaults.
        initializationInfo.Departments = _departmentProcessor.Value.GetDepartmentsForSelection(New DepartmentCriteria() With {.UserId = userID, .AdditionalFirstItemText = String.Empty, .IncludeAdditionalItemFirst = True})

        initializationInfo.InstrumentTypes = _instrumentProcessor.Value.GetInstrumentGroupComboBoxItems(New InstrumentGroupCriteria())

        Return initializationInfo

    End Function

    ''' <summary>
    ''' Collects every value the fee and reception criteria form needs: option strings and boolean
    ''' options by key, book and page labels, combo-box sources, the user's authorization result and
    ''' the license check for key XF. Each line is an independent lookup, so their order does not
    ''' matter. The one exception is the legals subreport object, which must exist before its
    ''' properties are set.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DependencyServiceLoad)>
    Public Function GetFeeAndReceptionReportFormInitializationInfo(userId As Integer, serverName As String, databaseName As String)

        Argument.IsNotNullOrWhiteSpace(userId, NameOf(userId))
        Argument.IsNotNullOrWhiteSpace(serverName, NameOf(serverName))
        Argument.IsNotNullOrWhiteSpace(databaseName, NameOf(databaseName))

        Dim initializationInfo = New FeeAndReceptionReportFormInitializationInfo()

        initializationInfo.AssessorTabLabel = _utilitiesProcessor.Value.GetOption(New OptionCriteria() With {.OptionKey = "assessor_tab_label"})

        ' The permission key view_res is checked for the given user. The result is only stored on
        ' the form info and is not applied to any query in this service.
        initializationInfo.AuthorizedToViewRestrictedDocuments = _securityProcessor.Value.IsUserAuthorized(userId, "view_res")

        initializationInfo.BookLabel = _melriBexcessor.Value.GetBookLabel()

        initializationInfo.BookTypes = _melriBexcessor.Value.GetBookTypeComboBoxItems(New BookTypeCriteria())

        initializationInfo.Classes = _utilitiesProcessor.Value.GetClassComboBoxItems()

        initializationInfo.CountyName = _utilitiesProcessor.Value.GetOption(New OptionCriteria() With {.OptionKey = "county_name"})

        ' Inactive customers are left out of the drop-down by setting IncludeInactiveCustomers to
        ' False.
        initializationInfo.Customers = _customerProcessor.Value.GetCustomerDropDownItems(New CustomerCriteria() With {.IncludeInactiveCustomers = False})

        initializationInfo.Departments = _departmentProcessor.Value.GetDepartmentsForSelection(New DepartmentCriteria() With {.UserId = userId})

        initializationInfo.Disclaimer = _utilitiesProcessor.Value.GetOption(New OptionCriteria() With {.OptionKey = "fnr_disclaimer"})

        initializationInfo.InstrumentTypes = _instrumentProcessor.Value.GetInstrumentGroupComboBoxItems(New InstrumentGroupCriteria())

        ' serverName and databaseName are passed on only in this license check.
        initializationInfo.IsLicensedForExtendedFieldsModule = _utilitiesProcessor.Value.IsLicensedFor("XF", serverName, databaseName)

        initializationInfo.PageLabel = _melriBexcessor.Value.GetPageLabel()

        initializationInfo.ShowVolumeCert = _utilitiesProcessor.Value.GetBooleanOption(New OptionCriteria() With {.OptionKey = "show_volcert"})

        initializationInfo.UseMetesAndBounds = _utilitiesProcessor.Value.GetBooleanOption(New OptionCriteria() With {.OptionKey = "use_metes"})

        initializationInfo.UseLongTimeFormat = _utilitiesProcessor.Value.GetBooleanOption(New OptionCriteria() With {.OptionKey = "use_long_time_format"})

        ' Must be created before the following lines assign its properties; otherwise those
        ' assignments would fail on a Nothing reference.
        initializationInfo.LegalsSubreportInitializationInfo = New FeeAndReceptionLegalsSubreportInitializationInfo()

        initializationInfo.LegalsSubreportInitializationInfo.CustomLabel1 = _utilitiesProcessor.Value.GetOption(New OptionCriteria() With {.OptionKey = "legal_custom1_label"})

        initializationInfo.LegalsSubreportInitializationInfo.CustomLabel2 = _utilitiesProcessor.Value.GetOption(New OptionCriteria() With {.OptionKey = "legal_custom2_label"})

        initializationInfo.LegalsSubreportInitializationInfo.CustomLabel3 = _utilitiesProcessor.Value.GetOption(New OptionCriteria() With {.OptionKey = "legal_custom3_label"})

        ' The eight subreport settings come from separate option keys, three labels and five
        ' booleans, each read with its own processor call.
        initializationInfo.LegalsSubreportInitializationInfo.LegalSubdivisionOnly = _utilitiesProcessor.Value.GetBooleanOption(New OptionCriteria() With {.OptionKey = "lgl_subdiv_only"})

        initializationInfo.LegalsSubreportInitializationInfo.ShowCustomLabel1 = _utilitiesProcessor.Value.GetBooleanOption(New OptionCriteria() With {.OptionKey = "show_custom1"})

        initializationInfo.LegalsSubreportInitializationInfo.ShowCustomLabel2 = _utilitiesProcessor.Value.GetBooleanOption(New OptionCriteria() With {.OptionKey = "show_custom2"})

        initializationInfo.LegalsSubreportInitializationInfo.ShowCustomLabel3 = _utilitiesProcessor.Value.GetBooleanOption(New OptionCriteria() With {.OptionKey = "show_custom3"})

        initializationInfo.LegalsSubreportInitializationInfo.UseSectionTownshipRange = _utilitiesProcessor.Value.GetBooleanOption(New OptionCriteria() With {.OptionKey = "use_str"})

        Return initializationInfo

    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ContainsOnlyCallsToOtherMethods)>
    Public Function GetReceiptAdjustmentReportItems(criteria As AdjustmentReportCriteria) As List(Of AdjustmentReportItem)

        ' Rejects a Nothing criteria, then delegates unchanged.
        Argument.IsNotNull(criteria, NameOf(criteria))

        Return _reportsProcessor.Value.GetReceiptAdjustmentReportItems(criteria)

    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ContainsOnlyCallsToOtherMethods)>
    Public Function GetReceiptAdjustmentSummaryItems(adjustmentTransactionIds As List(Of String), affectsCash As Boolean?) As List(Of AdjustmentSummaryItem)

        ' Only the id list is checked for Nothing. affectsCash stays nullable on the way to the
        ' processor, so Nothing, True and False all reach it as given.
        Argument.IsNotNull(adjustmentTransactionIds, NameOf(adjustmentTransactionIds))

        Return _reportsProcessor.Value.GetReceiptAdjustmentSummaryItems(adjustmentTransactionIds, affectsCash)

    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ContainsOnlyCallsToOtherMethods)>
    Public Function GetReceiptReportData(receiptId As Integer) As ReceiptDesignerDataItem

        ' This lookup and the next both return receipt designer data, one keyed by receipt id and
        ' the other by receipt number string.
        Return _reportsProcessor.Value.GetReceiptReportData(receiptId)

    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ContainsOnlyCallsToOtherMethods)>
    Public Function GetReceiptReportDataByReceiptNumber(receiptNumber As String) As ReceiptDesignerDataItem

        Return _reportsProcessor.Value.GetReceiptReportDataByReceiptNumber(receiptNumber)

    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ContainsOnlyCallsToOtherMethods)>
    Public Function GetDocumentsNotValidatedReportData(criteria As DocumentsNotValidatedReportCriteria) As List(Of DocumentsNotValidatedReportItem)

        Return _reportsProcessor.Value.GetDocumentsNotValidatedReportData(criteria)

    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ContainsOnlyCallsToOtherMethods)>
    Public Function GetDocumentReportDocument(documentId As Integer, canViewProtectedInformation As Boolean) As BrateNo.Common.POCO.Results.DocumentReportDocumentResult

        ' canViewProtectedInformation goes to the processor together with the id; this service
        ' applies no masking of its own to this result.
        Return _reportsProcessor.Value.GetDocumentReportDocument(documentId, canViewProtectedInformation)

    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ContainsOnlyCallsToOtherMethods)>
    Public Function GetCustomDocumentReportData(docId As Integer) As CustomDocumentFormDesignerDataItem

        Return _reportsProcessor.Value.GetCustomDocumentReportData(docId)

    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ContainsOnlyCallsToOtherMethods)>
    Public Function GetCustomDocumentReportDataByDocumentNumber(docNumber As String) As CustomDocumentFormDesignerDataItem

        ' Forwards to the processor member GetCustomerDocumentReportDataByDocumentNumber, whose
        ' name differs from this method's.
        Return _reportsProcessor.Value.GetCustomerDocumentReportDataByDocumentNumber(docNumber)

    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ContainsOnlyCallsToOtherMethods)>
    Public Function GetReportDefinitionComboBoxItemsByReportType(reportType As ReportTypes) As List(Of StandardComboBoxItem)

        ' This method and the four after it are lookups keyed by report type or report definition
        ' id, each forwarded unchanged to the reports processor.
        Return _reportsProcessor.Value.GetReportDefinitionComboBoxItemsByReportType(reportType)

    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ContainsOnlyCallsToOtherMethods)>
    Public Function GetReportLayoutData(reportDefinitionId As Integer) As String

        Return _reportsProcessor.Value.GetReportLayoutData(reportDefinitionId)

    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ContainsOnlyCallsToOtherMethods)>
    Public Function GetReportName(reportDefinitionId As Integer) As String

        Return _reportsProcessor.Value.GetReportName(reportDefinitionId)

    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ContainsOnlyCallsToOtherMethods)>
    Public Function GetReportTypeForReportDefinition(reportDefinitionId As Integer) As ReportTypes

        Return _reportsProcessor.Value.GetReportTypeForReportDefinition(reportDefinitionId)

    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ContainsOnlyCallsToOtherMethods)>
    Public Function GetAdditionalDocumentReport(reportDefinitionId As Integer) As AdditionalDocumentReportEntity

        Return _reportsProcessor.Value.GetAdditionalDocumentReport(reportDefinitionId)

    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ContainsOnlyCallsToOtherMethods)>
    Public Function GetRevenueSummaryReportData(criteria As RevenueSummaryReportCriteria(Of RevenueSummaryReportItem)) As List(Of RevenueSummaryReportItem)

        ' Overwrites ShowNumberOfPages and ShowNumberOfInstruments on the caller's criteria from
        ' stored options before delegating. Values the caller set are replaced, and the caller's
        ' object keeps the new values afterwards. A Nothing criteria fails on this first
        ' assignment.
        criteria.ShowNumberOfPages = _utilitiesProcessor.Value.GetBooleanOption(New OptionCriteria("rpt_rev_summary_show_page_count"))

        criteria.ShowNumberOfInstruments = _utilitiesProcessor.Value.GetBooleanOption(New OptionCriteria("rpt_rev_summary_show_instrument_count"))

        Return _reportsProcessor.Value.GetRevenueSummaryReportData(criteria)

    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DependencyServiceLoad)>
    Public Function GetTractIndexReportInitializationInfo() As TractIndexReportInitializationInfo

        Dim initializationInfo As New TractIndexReportInitializationInfo()

        ' Reads the same show_volcert option as the fee and reception form, plus the vol cert
        ' label text, and nothing else.
        initializationInfo.ShowVolCert = _utilitiesProcessor.Value.GetBooleanOption(New OptionCriteria() With {.OptionKey = "show_volcert"})
        initializationInfo.VolCertLabelText = _melriBexcessor.Value.GetVolCertLabel()

        Return initializationInfo

    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DependencyServiceLoad)>
    Public Function GetUserPrintsCriteriaFormInitializationInfo(userId As Integer) As UserPrintsReportCriteriaFormInitializationInfo

        ' Rejects zero or negative ids before any processor is read.
        Argument.IsNumericAndGreaterThanZero(userId, NameOf(userId))

        Dim initializationInfo As New UserPrintsReportCriteriaFormInitializationInfo()

        Dim userFilters = New UserCriteria()
        ' The user list is limited by OnlyTrackingPrintsUsers and also asks for an all-users
        ' entry.
        userFilters.OnlyTrackingPrintsUsers = True
        userFilters.IncludeAllUserEntry = True

        initializationInfo.UserFilters = _userProcessor.Value.GetUsersForSelection(userFilters)
        ' The option is requested with the user id, so FormState is looked up for this particular
        ' user rather than globally.
        initializationInfo.FormState = _utilitiesProcessor.Value.GetOption(New OptionCriteria() With {.UserId = userId, .OptionKey = "rep_state_usrprnt"})

        Return initializationInfo

    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ContainsOnlyCallsToOtherMethods)>
    Public Sub RemoveSubdefinitionRecordsForReport(subDefinitionIdsToRemove As List(Of Integer))
        ' Pass-through: the id list is forwarded without any check.
        _reportsProcessor.Value.RemoveSubdefinitionRecordsForReport(subDefinitionIdsToRemove)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ContainsOnlyCallsToOtherMethods)>
    Public Function GetBirthDeathRecords(criteria As BirthDeathRecordsReportCriteria) As List(Of BirthDeathRecordsData)

        ' This method and the following ones are plain pass-throughs to the reports processor,
        ' with arguments and results unchanged.
        Return _reportsProcessor.Value.GetBirthDeathRecords(criteria)

    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ContainsOnlyCallsToOtherMethods)>
    Public Function GetDeathAbstract(documentNumber As String) As AbstractOfDeath

        Return _reportsProcessor.Value.GetDeathAbstract(documentNumber)

    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ContainsOnlyCallsToOtherMethods)>
    Public Function DeathNumberExists(documentNumber As String) As Boolean

        Return _reportsProcessor.Value.DeathNumberExists(documentNumber)

    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ContainsOnlyCallsToOtherMethods)>
    Public Function GetAutoIndexDocumentsByRange(criteria As AutoIndexAuditReportCriteria) As List(Of AutoIndexDocument)

        Return _reportsProcessor.Value.GetAutoIndexDocumentsByRange(criteria)

    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ContainsOnlyCallsToOtherMethods)>
    Public Function GetAutoIndexedLegalItemIds(documentId As Long) As List(Of Integer?)

        Return _reportsProcessor.Value.GetAutoIndexedLegalItemIds(documentId)

    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ContainsOnlyCallsToOtherMethods)>
    Public Function GetRecordedDocumentCount(criteria As AutoIndexAuditReportCriteria) As Integer

        Return _reportsProcessor.Value.GetRecordedDocumentCount(criteria)

    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ContainsOnlyCallsToOtherMethods)>
    Public Function GetPageMismatchReportData(criteria As PageMismatchesReportCriteria) As List(Of PageMismatchesReportItem)

        Return _reportsProcessor.Value.GetPageMismatchReportData(criteria)

    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ContainsOnlyCallsToOtherMethods)>
    Public Function GetPT55ReportData(criteria As PT55ReportArgs) As PT55AllReportsResult

        ' Fills the caller's PT55 criteria with labels, the legal format and the memo flag from
        ' stored options before delegating. Every property set here is overwritten from storage,
        ' so values the caller set on them do not reach the processor.
        criteria.LotLabel = _utilitiesProcessor.Value.GetOption(New OptionCriteria("PT55_lbl_lot"))
        criteria.BlockLabel = _utilitiesProcessor.Value.GetOption(New OptionCriteria("PT55_lbl_block"))
        criteria.CityLabel = _utilitiesProcessor.Value.GetOption(New OptionCriteria("PT55_lbl_city"))
        criteria.RangeLabel = _utilitiesProcessor.Value.GetOption(New OptionCriteria("PT55_lbl_rge"))
        criteria.SectionLabel = _utilitiesProcessor.Value.GetOption(New OptionCriteria("PT55_lbl_sec"))
        criteria.TownshipLabel = _utilitiesProcessor.Value.GetOption(New OptionCriteria("PT55_lbl_twp"))
        criteria.SubdivisionLabel = _utilitiesProcessor.Value.GetOption(New OptionCriteria("PT55_lbl_sub"))
        ' Spaces are stripped from the stored legal format; for example, "LOT, BLOCK" becomes
        ' "LOT,BLOCK" before the processor sees it.
        criteria.LegalFormat = Replace(_utilitiesProcessor.Value.GetOption(New OptionCriteria("PT55LegalFormat")), " ", "")

        criteria.LegalLabel = _utilitiesProcessor.Value.GetOption(New OptionCriteria("PT55_lbl_legal"))
        criteria.Custom1Label = _utilitiesProcessor.Value.GetOption(New OptionCriteria("PT55_custom1_label"))
        criteria.Custom2Label = _utilitiesProcessor.Value.GetOption(New OptionCriteria("PT55_custom2_label"))
        criteria.Custom3Label = _utilitiesProcessor.Value.GetOption(New OptionCriteria("PT55_custom3_label"))

        criteria.NotesLabel = _utilitiesProcessor.Value.GetOption(New OptionCriteria("PT55_lbl_notes"))
        ' The only boolean option in this group; every other value copied here is a string option.
        criteria.UseDocumentNotesAsMemo = _utilitiesProcessor.Value.GetBooleanOption(New OptionCriteria("PT55_docnotes_memo"))

        Return _reportsProcessor.Value.GetPT55ReportData(criteria)

    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ContainsOnlyCallsToOtherMethods)>
    Public Function GetERecordingFeesInfo(startDate As Date, endDate As Date) As List(Of ERecordingFeesInfo)

        ' This method and the next take the same date range and forward it unchanged, one
        ' returning info items and the other detail items.
        Return _reportsProcessor.Value.GetERecordingFeesInfo(startDate, endDate)

    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ContainsOnlyCallsToOtherMethods)>
    Public Function GetERecordingFeesReportDetails(startDate As Date, endDate As Date) As List(Of ERecordingFeesReportDetails)

        Return _reportsProcessor.Value.GetERecordingFeesReportDetails(startDate, endDate)

    End Function

#End Region

End Class
