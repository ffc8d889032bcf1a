' Holds one recorded document's row for a documents grid, covering instrument identifiers,
' parties, legal description, return-to details, recording dates, and lists of parcels, parties
' and legal rows. Several properties are exposed through the IProtected* interfaces, so code
' working against those interfaces reads and writes the same values as direct callers. The
' read-only sorter properties pass book, page, lot and similar text fields through
' _CorrectForSort. The keys they return put numeric prefixes in numeric order when compared as
' strings. The constructor creates the lists empty.
Imports BrateNo.Common.Interfaces

Namespace BrateNo.Common.POCO

    Public Class DocumentsGridDocument
        Implements IProtectedDocument, IProtectedDocumentInstrument, IProtectedGrantor, IProtectedGrantee, IProtectedLegal, IProtectedAssessorNumber, IProtectedCity, IProtectedSubdivision

        ''' <summary>
        ''' Creating the three lists here lets a new instance be filled with Add calls without first
        ''' checking for Nothing, though a setter can still replace them, including with Nothing.
        ''' </summary>
        Public Sub New()
            Legals = New List(Of LegalRow)
            Parcels = New List(Of AssessorNumber)
            Parties = New List(Of DocumentsGridParty)

        End Sub

        Public Property AbstractNumber As String Implements IProtectedLegal.AbstractNumber
        Public Property AssessorNumber1 As String Implements IProtectedAssessorNumber.AssessorNumber1
        Public Property Block As String Implements IProtectedLegal.Block
        Public Property Book As String Implements IProtectedDocumentInstrument.Book
        Public Property CityName As String
        Public Property Consideration As String Implements IProtectedDocument.Consideration
        Public Property DateReturned As Date?
        Public Property DepartmentName As String
        Public Property DocumentDate As Date?
        Public Property DocumentId As Integer
        Public Overloads Property Notes As String
        Public Property DocumentNumber As String
        Public Property EVendorName As String
        Public Property ExpirationDate As Date?
        Public Property ReturnTo As String
        Public Property ReturnToAddress1 As String
        Public Property ReturnToAddress2 As String
        Public Property ReturnCity As String Implements IProtectedDocument.ReturnCity
        Public Property ReturnState As String Implements IProtectedDocument.ReturnState
        Public Property ReturnZip As String Implements IProtectedDocument.ReturnZip
        Public Property FileNumber As String Implements IProtectedDocument.FileNumber
        ''' <summary>
        ''' PartyName serves the grantee interface, while the grantor's PartyName maps to the
        ''' private Grantor property, so the grantor name is reachable only through an
        ''' IProtectedGrantor reference.
        ''' </summary>
        Public Overloads Property PartyName As String Implements IProtectedGrantee.PartyName
        Private Property Grantor As String Implements IProtectedGrantor.PartyName
        Public Property IndexedBy As String
        Public Property InstrumentCode As String
        Public Property InstrumentName As String
        Public Overloads Property InternalNotes As String
        Public Overloads Property IsERecorded As Boolean
        Public Property Legal As String
        Private Property LegalNotes As String
        Public Property Custom1 As String
        Public Property Custom2 As String
        Public Property Custom3 As String
        Public Property Lot As String Implements IProtectedLegal.Lot
        Public Property MortgageAmount As String Implements IProtectedDocument.MortgageAmount
        Public Property ConsiderationMortgage As String Implements IProtectedDocument.ConsiderationMortgage
        Public Property NumberOfPages() As Integer
        Public Property Page As String Implements IProtectedDocumentInstrument.Page
        Public Property Range As String
        Public Property RecordedTime As String
        Public Property RecordedDate As Date?
        Public Property ReceiptId As Integer
        Public Property ReleasedBy As String
        Public Property ReturnMethod As String
        Public Property Source As String
        Public Property Section As String
        Public Property SubdivisionName As String
        Public Property SubmittedBy As String
        Public Property SurveyName As String Implements IProtectedLegal.SurveyName
        Public Property Township As String
        Public Property UCCDescription As String
        Public Property ValidatedDate As Date?
        Public Property Viewed As String
        Public Property VolCert As String Implements IProtectedDocumentInstrument.VolCert
        Public Property InactiveLotBlock As Boolean
        Public Property ReceiptNumber As String


#Region "SorterFields"
        ''' <summary>
        ''' Each sorter key is recomputed on every read from the current field value, so it tracks
        ''' later edits and is never stored separately.
        ''' </summary>
        Public ReadOnly Property BookSorterField As String
            Get
                Return _CorrectForSort(Me.Book)
            End Get
        End Property
        Public ReadOnly Property PageSorterField As String
            Get
                Return _CorrectForSort(Me.Page)
            End Get
        End Property
        Public ReadOnly Property LotSorterField As String
            Get
                Return _CorrectForSort(Me.Lot)
            End Get
        End Property
        Public ReadOnly Property BlockSorterField As String
            Get
                Return _CorrectForSort(Me.Block)
            End Get
        End Property
        Public ReadOnly Property VolCertSorterField As String
            Get
                Return _CorrectForSort(Me.VolCert)
            End Get
        End Property
        Public ReadOnly Property LegalCustom1SorterField As String
            Get
                Return _CorrectForSort(Me.Custom1)
            End Get
        End Property

        Public ReadOnly Property LegalCustom2SorterField As String
            Get
                Return _CorrectForSort(Me.Custom2)
            End Get
        End Property

        Public ReadOnly Property LegalCustom3SorterField As String
            Get
                Return _CorrectForSort(Me.Custom3)
            End Get
        End Property
        Public ReadOnly Property FileNumberSorterField As String
            Get
                Return _CorrectForSort(Me.FileNumber)
            End Get
        End Property
        Public ReadOnly Property AssessorNumberSorterField As String
            Get
                Return _CorrectForSort(Me.AssessorNumber1)
            End Get
        End Property
#End Region

        ''' <summary>
        ''' These numeric values sit alongside the string Consideration and MortgageAmount, and
        ''' nothing in this class keeps the two forms in step.
        ''' </summary>
        Public Overloads Property ConsiderationNumeric As Decimal
        Public Overloads Property MortgageAmountNumeric As Decimal
        Public Overloads Property Parcels As List(Of AssessorNumber)
        Public Overloads Property Parties As List(Of DocumentsGridParty)
        Public Overloads Property Legals As List(Of LegalRow)
        Public Property GrantorInformation As String Implements IProtectedGrantor.GrantorInformation
        Public Overloads Property LegalCompare As String
        Public Property CityId As Integer? Implements IProtectedCity.CityId
        Public Property SubdivisionId As Integer? Implements IProtectedSubdivision.SubdivisionId
        Public Property GranteeInformation As String Implements IProtectedGrantee.GranteeInformation

        ''' <summary>
        ''' Builds a sort key so that string comparison follows numeric order for values starting
        ''' with a digit. The leading run of digits is zero-padded to 100 characters, and the
        ''' remaining text is appended unchanged. For example "5" becomes 99 zeros then "5", and
        ''' "12A" becomes 98 zeros, then "12", then "A". So "5" sorts before "12A" instead of after
        ''' it.
        ''' </summary>
        Private Function _CorrectForSort(value As String) As String

            ' Concatenating with "" lets a Nothing value pass the blank test without a
            ' NullReferenceException, and blank or Nothing input is returned exactly as it came.
            If (value & "").Trim = "" Then Return value

            ' The first-character test looks at the untrimmed value, while the loop below walks
            ' the trimmed value. Values that do not start with a digit are returned unchanged and
            ' so sort purely as text.
            If IsNumeric(value.Substring(0, 1)) Then
                Dim numbericValue As String = String.Empty
                Dim alphaValue As String = String.Empty
                Dim alphaStarted As Boolean = False

                For Each character As Char In value.Trim
                    If Not alphaStarted AndAlso IsNumeric(character) Then
                        numbericValue &= character.ToString
                    Else
                        ' Once any non-numeric character appears, alphaStarted stays True. Later
                        ' digits, as in "12A3", then go into the text part ("A3") and not into the
                        ' padded number.
                        alphaStarted = True
                        alphaValue &= character.ToString
                    End If
                Next

                ' PadLeft leaves a digit run of 100 or more characters at its own length.
                Return numbericValue.PadLeft(100, "0"c) & alphaValue

            Else
                Return value
            End If
        End Function

    End Class

End Namespace
