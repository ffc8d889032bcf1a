' Carries one document's fields as flat properties, plus lists of parcels, parties and legals that
' the constructor sets to empty lists. Each read-only SorterField property passes its matching
' text field through _CorrectForSort. That function left-pads a leading run of digits with zeros,
' so that comparing the strings orders those digits by number.
Namespace AlbeTec.POCO
Public Class DocumentsGridDocument

    Public Property AbstractNumber As Integer
    Public Property AssessorNumber As String
    Public Property Block As String
    Public Property Book As String
    Public Property CityName As String
    Public Property Consideration As Decimal
    Public Property DateReturned As Date?
    Public Property DepartmentName As String
    Public Property DocumentDate As Date?
    Public Property DocumentId As Integer
    Public Property DocumentNotes As String
    Public Property DocumentNumber As String
    Public Property EVendorName As String
    Public Property ExpirationDate As Date?
    Public Property FileNumber As String
    Public Property Grantee As String
    Public Property Grantor As String
    Public Property IndexedBy As String
    Public Property InstrumentCode As String
    Public Property InstrumentName As String
    Public Property InternalNotes As String
    Public Property IsERecorded As Boolean
    Public Property Legal As String
    Public Property LegalNotes As String
    Public Property LegalCustom1 As String
    Public Property LegalCustom2 As String
    Public Property LegalCustom3 As String
    Public Property Lot As String
    Public Property MortgageAmount As Decimal
    Public Property NumberOfPages As Integer
    Public Property Page As String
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
    Public Property SurveyName As String
    Public Property Township As String
    Public Property UCCDescription As String
    Public Property ValidatedDate As Date?
    Public Property Viewed As String
    Public Property VolCert As String
    Public Property InactiveLotBlock As Boolean
    Public Property ReceiptNumber As String
    ''' <summary>
    ''' Each sorter field is computed on every read from the current value of its source property,
    ''' so changing Book changes BookSorterField at once.
    ''' </summary>
    Public ReadOnly Property BookSorterField As String
        Get
            Return _CorrectForSort(Book)
        End Get
    End Property
    Public ReadOnly Property PageSorterField As String
        Get
            Return _CorrectForSort(Page)
        End Get
    End Property
    Public ReadOnly Property LotSorterField As String
        Get
            Return _CorrectForSort(Lot)
        End Get
    End Property
    Public ReadOnly Property BlockSorterField As String
        Get
            Return _CorrectForSort(Block)
        End Get
    End Property
    Public ReadOnly Property VolCertSorterField As String
        Get
            Return _CorrectForSort(VolCert)
        End Get
    End Property
    Public ReadOnly Property LegalCustom1SorterField As String
        Get
            Return _CorrectForSort(LegalCustom1)
        End Get
    End Property
    Public ReadOnly Property LegalCustom2SorterField As String
        Get
            Return _CorrectForSort(LegalCustom2)
        End Get
    End Property
    Public ReadOnly Property LegalCustom3SorterField As String
        Get
            Return _CorrectForSort(LegalCustom3)
        End Get
    End Property
    Public ReadOnly Property FileNumberSorterField As String
        Get
            Return _CorrectForSort(FileNumber)
        End Get
    End Property
    ''' <summary>
    ''' Me.AssessorNumber is the String property here, not the AssessorNumber type used for Parcels.
    ''' </summary>
    Public ReadOnly Property AssessorNumberSorterField As String
        Get
            Return _CorrectForSort(Me.AssessorNumber)
        End Get
    End Property
    Public Property Parcels As List(Of AssessorNumber)
    Public Property Parties As List(Of DocumentsGridParty)
    ''' <summary>
    ''' Legals is declared after the constructor but is initialized here along with Parcels and
    ''' Parties.
    ''' </summary>
    Public Sub New()
        Legals = New List(Of Legal)
        Parcels = New List(Of AssessorNumber)
        Parties = New List(Of DocumentsGridParty)
    End Sub
    Public Property Legals As List(Of Legal)
    ''' <summary>
    ''' Splits the trimmed value into a leading digit run and the remainder, then pads the digits to
    ''' 100 characters. For example, "3" becomes 99 zeros then "3", and "12A" becomes 98 zeros,
    ''' "12", "A", so "3" sorts before "12A" in ordinal comparison.
    ''' </summary>
    Private Function _CorrectForSort(ByVal value As String) As String
        ' Null, empty and whitespace-only input is returned unchanged, so a null Book gives a null
        ' BookSorterField.
        If If(value, "").Trim() = "" Then Return value
        ' The first-character test uses the untrimmed value, so input that starts with a space or
        ' a letter is returned unchanged without padding.
        If IsNumeric(value.Substring(0, 1)) Then
            Dim numbers As String = String.Empty
            Dim letters As String = String.Empty
            Dim hitLetters As Boolean = False
            For Each textChar As Char In value.Trim()
                ' Once any non-digit is seen, every later character, digits included, goes to
                ' letters: "12A3" splits into "12" and "A3".
                If Not hitLetters AndAlso IsNumeric(textChar) Then
                    numbers = $"{numbers}{textChar.ToString()}"
                Else
                    hitLetters = True
                    letters = $"{letters}{textChar.ToString()}"
                End If
            Next
            ' PadLeft never truncates, so a digit run longer than 100 characters is kept whole and
            ' does not line up with shorter padded values.
            Return $"{numbers.PadLeft(100, "0"c)}{letters}"
        Else
            Return value
        End If
    End Function
End Class
End Namespace
