' Result containers that a data integration worker fills while reading a document data file or a
' subdivision file. They carry record counts, parsed items, raw lines, and lists of problem rows
' such as truncated, invalid, duplicate or future-dated fields. Each constructor creates most
' lists up front, so callers can Add to them without null checks. The integer counters start at
' zero and are only changed by the code that fills the object.
Namespace BrateNo.Common.POCO.DataIntegrationWizard

    Public Class DataIntegrationWorkerReadFileResults

        Public Property RecordCount As Integer
        Public Property Documents As List(Of DataIntegrationWizardDocument)
        Public Property TruncatedFields As List(Of DataIntegrationWizardTruncatedField)
        Public Property InvalidFields As List(Of DataIntegrationWizardInvalidField)
        Public Property FutureDateFields As List(Of DataIntegrationWizardFutureDateField)
        Public Property Lines As List(Of String)
        ''' <summary>
        ''' Each repeated line is stored with an integer alongside it in a StringIntegerContainer;
        ''' the meaning of that integer is set by whatever code fills the list.
        ''' </summary>
        Public Property DuplicateLines As List(Of StringIntegerContainer)
        Public Property AddedCities As List(Of String)
        Public Property AddedSubdivisions As List(Of String)
        Public Property AddedInstruments As List(Of String)
        Public Property InvalidInstruments As List(Of String)
        Public Property CitiesNotAdded As List(Of String)
        Public Property SubdivisionsNotAdded As List(Of String)
        Public Property InstrumentsNotAdded As List(Of String)
        ''' <summary>
        ''' The constructor does not create InstrumentImportResults or CityImportResults, so both
        ''' stay Nothing until a caller assigns a list; check them before adding to or enumerating
        ''' them.
        ''' </summary>
        Public Property InstrumentImportResults As List(Of DataIntegrationWizardImportedInstrument)
        Public Property CityImportResults As List(Of DataIntegrationWizardImportedCity)
        ''' <summary>
        ''' The Added* counters are plain totals; nothing in this class ties them to the lengths of
        ''' the lists above.
        ''' </summary>
        Public Property AddedGrantors As Integer
        Public Property AddedGrantees As Integer
        Public Property AddedAssessors As Integer
        Public Property AddedRelatedDocuments As Integer
        Public Property AddedLegals As Integer
        Public Property AddedTRSRecords As Integer
        Public Property AddedGrantorAddresses As Integer
        Public Property AddedGranteeAddresses As Integer
        Public Property AddedBirthRecords As Integer
        Public Property AddedDeathRecords As Integer
        Public Property AddedPT55Records As Integer
        Public Property AddedPT55PartyNames As Integer

        Public Sub New()
            Documents = New List(Of DataIntegrationWizardDocument)
            TruncatedFields = New List(Of DataIntegrationWizardTruncatedField)
            InvalidFields = New List(Of DataIntegrationWizardInvalidField)
            Lines = New List(Of String)
            DuplicateLines = New List(Of StringIntegerContainer)
            AddedCities = New List(Of String)
            AddedSubdivisions = New List(Of String)
            AddedInstruments = New List(Of String)
            InvalidInstruments = New List(Of String)
            CitiesNotAdded = New List(Of String)
            SubdivisionsNotAdded = New List(Of String)
            InstrumentsNotAdded = New List(Of String)
            FutureDateFields = New List(Of DataIntegrationWizardFutureDateField)
        End Sub

    End Class

    Public Class DataIntegrationWorkerImportSubdivisionResults

        Public Property RecordCount As Integer
        Public Property Subdivisions As List(Of DataIntegrationWizardImportedSubdivision)
        Public Property TruncatedFields As List(Of DataIntegrationWizardTruncatedField)
        Public Property InvalidFields As List(Of DataIntegrationWizardInvalidField)
        Public Property Lines As List(Of String)
        Public Property DuplicateLines As List(Of StringIntegerContainer)
        ''' <summary>
        ''' Lines with more or fewer fields than the importer expects are recorded here, apart from
        ''' the parsed Subdivisions.
        ''' </summary>
        Public Property LinesWithExtraFields As List(Of String)
        Public Property LinesWithMissingFields As List(Of String)

        ''' <summary>
        ''' Every collection of this class is created here, so none of them starts as Nothing.
        ''' </summary>
        Public Sub New()
            Subdivisions = New List(Of DataIntegrationWizardImportedSubdivision)
            TruncatedFields = New List(Of DataIntegrationWizardTruncatedField)
            InvalidFields = New List(Of DataIntegrationWizardInvalidField)
            Lines = New List(Of String)
            DuplicateLines = New List(Of StringIntegerContainer)
            LinesWithExtraFields = New List(Of String)
            LinesWithMissingFields = New List(Of String)
        End Sub

    End Class

End Namespace
