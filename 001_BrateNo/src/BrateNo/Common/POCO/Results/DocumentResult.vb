Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports BrateNo.Common.Interfaces

Namespace BrateNo.Common.POCO.Results
    Public Class DocumentResult
        Implements INotifyPropertyChanged
        Implements IProtectedDocumentInstrument
        Implements IProtectedDocument
        Implements IProtectedLegal
        Implements IProtectedGrantee
        Implements IProtectedGrantor
        Implements IProtectedAssessorNumber
        Implements IProtectedCity
        Implements IProtectedSubdivision

        ''' <summary>
        ''' Extended is created here because the Item indexer calls Where on it, and that call fails
        ''' if the list is Nothing.
        ''' </summary>
        Public Sub New()
            Extended = New List(Of ExtendedResult)()
        End Sub

        Public Property DocID As Integer
        ''' <summary>
        ''' Setting RowNumber raises PropertyChanged, even when the new value equals the old one.
        ''' </summary>
        Public Property RowNumber() As Integer
            Get
                Return _rowNumber
            End Get
            Set(ByVal value As Integer)
                _rowNumber = value
                NotifyPropertyChanged("RowNumber")
            End Set
        End Property
        Public Property Viewed() As Boolean
            Get
                Return _viewed
            End Get
            Set(ByVal value As Boolean)
                _viewed = value
                NotifyPropertyChanged("Viewed")
            End Set
        End Property
        ''' <summary>
        ''' Only the AssessorNumber1 setter writes this value: it is cleared when AssessorNumber1 is
        ''' set blank.
        ''' </summary>
        <Display(AutoGenerateField:=False)>
        Public Property AssessorNumbers As String
        <Display(AutoGenerateField:=False)>
        Public Property Collateral As String
        Public Property DocNumber As String
        Public Property Instrument As String
        Public Property InternalNotes As String
        Public Property DocumentDate As Date?
        <Display(AutoGenerateField:=False)>
        Public Property Recorded As Date?
        ''' <summary>
        ''' RecordDate returns the whole Recorded value, time of day included, under a name that
        ''' stays visible while Recorded is hidden.
        ''' </summary>
        Public ReadOnly Property RecordDate As Date?
            Get
                Return Recorded
            End Get
        End Property
        Public ReadOnly Property RecordTime As Date?
            Get
                ' New Date() is the minimum DateTime, so only the time survives: a recording at
                ' 14:30 becomes 14:30 on that minimum date. Nothing is returned when Recorded has
                ' no value.
                If Recorded.HasValue Then Return New Date().Add(Recorded.Value.TimeOfDay) Else Return Nothing
            End Get
        End Property
        <Display(AutoGenerateField:=False)>
        Public Property DocumentNumberPadded As String
        ''' <summary>
        ''' Both this property and IProtectedGrantor.PartyName reach _Grantor, so they are the same
        ''' value.
        ''' </summary>
        Public Property PartyName As String Implements IProtectedGrantor.PartyName
            Get
                Return _Grantor
            End Get
            Set(value As String)
                _Grantor = value
            End Set
        End Property
        ''' <summary>
        ''' Private, so the grantee name is readable and writable only through
        ''' IProtectedGrantee.PartyName.
        ''' </summary>
        Private Property Grantee As String Implements IProtectedGrantee.PartyName
        Public Property ReturnTo As String
        Public Property Pages As Integer?
        Public Property FileNumber As String Implements IProtectedDocument.FileNumber
        Public Property Consideration As String Implements IProtectedDocument.Consideration
        Public Property Notes As String
        Public Property Book As String Implements IProtectedDocumentInstrument.Book
        Public Property Page As String Implements IProtectedDocumentInstrument.Page
        Public Property Department As String
        Public Property DepartmentId As Integer
        ''' <summary>
        ''' Backed by _City without change notification, so bound views do not refresh when it is
        ''' set.
        ''' </summary>
        Public Property CityName As String
            Get
                Return _City
            End Get
            Set(value As String)
                _City = value
            End Set
        End Property
        Public Property SubdivisionName As String
            Get
                Return _Subdivision
            End Get
            Set(value As String)
                _Subdivision = value
            End Set
        End Property
        Public Property Block As String Implements IProtectedLegal.Block
        Public Property Lot As String Implements IProtectedLegal.Lot
        Public Property Township As String
        Public Property Range As String
        Public Property Section As String
        Public Property Legal As String
        Private Property LegalNotes As String
        Public Property Description As String

        ''' <summary>
        ''' Implements IProtectedAssessorNumber.AssessorNumber1. The setter also touches
        ''' AssessorNumbers.
        ''' </summary>
        Public Property AssessorNumber1 As String Implements IProtectedAssessorNumber.AssessorNumber1
            Get
                Return _assessorNumber1
            End Get
            Set(value As String)
                _assessorNumber1 = value
                ' Null, empty or whitespace input clears AssessorNumbers. Any other value leaves
                ' AssessorNumbers as it was.
                If String.IsNullOrWhiteSpace(value) Then AssessorNumbers = String.Empty
            End Set
        End Property

        Public Property DateReturned As Date?
        Public Property ValidatedDate As Date?
        Public Property ReleasedBy As String
        Public Property Custom1 As String
        Public Property Custom2 As String
        Public Property Custom3 As String
        Public Property IsERecorded As Boolean?
        Public Property EVendorName As String
        Public Property Submitter As String
        Public Property CollateralYear As String
        Public Property CollateralMake As String
        Public Property CollateralVin As String
        Public Property CollateralNotes As String
        Public Property VolCert As String Implements IProtectedDocumentInstrument.VolCert
        Public Property AbstractNumber As String Implements IProtectedLegal.AbstractNumber
        Public Property SurveyName As String Implements IProtectedLegal.SurveyName
        Public Property ExpirationDate As Date?
        Public Property MortgageAmount As String Implements IProtectedDocument.MortgageAmount
        <Display(AutoGenerateField:=False)>
        Public Property InactiveLotBlock As Boolean
        Public Property ReceiptNumber As String

        ''' <summary>
        ''' Computed from Consideration and MortgageAmount, so the setter discards whatever is
        ''' assigned.
        ''' </summary>
        <Display(AutoGenerateField:=False)>
        Public Property ConsiderationMortgage As String Implements IProtectedDocument.ConsiderationMortgage
            Get
                Dim retVal As String = String.Empty
                ' IsNumeric is False for Nothing and for non-numeric text. Example: Consideration
                ' "1500" with an empty MortgageAmount gives just the formatted 1500. CDec and
                ' FormatCurrency both follow the current culture.
                If IsNumeric(Consideration) AndAlso Not IsNumeric(MortgageAmount) Then
                    retVal = FormatCurrency(CDec(Consideration))
                ElseIf IsNumeric(MortgageAmount) AndAlso Not IsNumeric(Consideration) Then
                    retVal = FormatCurrency(CDec(MortgageAmount))
                ElseIf IsNumeric(MortgageAmount) AndAlso IsNumeric(Consideration) Then
                    ' When both values are numeric, they are joined as "consideration / mortgage".
                    ' When neither is numeric, retVal stays empty.
                    retVal = $"{FormatCurrency(CDec(Consideration))} / {FormatCurrency(CDec(MortgageAmount))}"
                End If
                Return retVal
            End Get
            Set(value As String)
            End Set
        End Property
        ''' <summary>
        ''' Each SorterField returns a key from _CorrectForSort, so values that start with digits
        ''' sort by number instead of character by character.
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
        Public ReadOnly Property Custom1SorterField As String
            Get
                Return _CorrectForSort(Custom1)
            End Get
        End Property
        Public ReadOnly Property Custom2SorterField As String
            Get
                Return _CorrectForSort(Custom2)
            End Get
        End Property
        Public ReadOnly Property Custom3SorterField As String
            Get
                Return _CorrectForSort(Custom3)
            End Get
        End Property
        Public ReadOnly Property FileNumberSorterField As String
            Get
                Return _CorrectForSort(FileNumber)
            End Get
        End Property
        Public ReadOnly Property AssessorNumberSorterField As String
            Get
                Return _CorrectForSort(AssessorNumber1)
            End Get
        End Property
        Public ReadOnly Property AbstractNumberSorterField As String
            Get
                Return _CorrectForSort(AbstractNumber)
            End Get
        End Property
        <Display(AutoGenerateField:=False)>
        Public Property Extended As List(Of ExtendedResult)
        Private _rowNumber As Integer
        Private _viewed As Boolean = False
        Private _Grantor As String
        Private _City As String
        Private _Subdivision As String

        ''' <summary>
        ''' Returns the Value of the first ExtendedResult whose Id matches, so a duplicate Id later
        ''' in the list is never seen. An unknown Id gives an empty string, not Nothing.
        ''' </summary>
        Default Public ReadOnly Property Item(fieldID As Integer) As String
            Get
                Dim dr = Extended.Where(Function(f) f.Id = fieldID)
                If dr.Any Then Return dr.FirstOrDefault().Value
                Return String.Empty
            End Get
        End Property

        ''' <summary>
        ''' Builds a sort key: a leading run of digits is left-padded with zeros to 100 characters,
        ''' and whatever follows is appended unchanged.
        ''' </summary>
        Private Function _CorrectForSort(value As String) As String
            ' Nothing, empty or whitespace input is returned as it came, so a Nothing value gives
            ' a Nothing key.
            If (If(value, "")).Trim = "" Then Return value
            Dim retVal As String = value

            ' Only the first character of the untrimmed value is tested, so " 12" (leading space)
            ' is returned unchanged.
            If IsNumeric(value.Substring(0, 1)) Then
                Dim sbNumeric As String = String.Empty
                Dim sbAlpha As String = String.Empty
                Dim inAlpha As Boolean = False
                For Each c As Char In value.Trim
                    ' After the first non-digit, every later character goes to the alpha part,
                    ' digits included: "12A3" splits into "12" and "A3".
                    If Not inAlpha AndAlso IsNumeric(c) Then
                        sbNumeric += c.ToString
                    Else
                        inAlpha = True
                        sbAlpha += c.ToString
                    End If
                Next
                ' Example: "3" becomes 99 zeros then "3", and "12A" becomes 98 zeros then "12A",
                ' so "3" sorts before "12A". PadLeft does not truncate, so a run longer than 100
                ' digits stays whole.
                retVal = sbNumeric.PadLeft(100, "0"c) & sbAlpha
            End If
            Return retVal
        End Function
        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
        ''' <summary>
        ''' Raises PropertyChanged under the name passed in, so callers must give the exact property
        ''' name for bindings to match it.
        ''' </summary>
        Private Sub NotifyPropertyChanged(info As String)
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(info))
        End Sub

        ''' <summary>
        ''' The constructor does not create PrimaryGrantor, PrimaryGrantee, Grantors or Grantees, so
        ''' each stays Nothing until assigned.
        ''' </summary>
        <Display(AutoGenerateField:=False)>
        Public Property PrimaryGrantor As Party
        <Display(AutoGenerateField:=False)>
        Public Property PrimaryGrantee As Party
        <Display(AutoGenerateField:=False)>
        Public Property Grantors As List(Of Party)
        <Display(AutoGenerateField:=False)>
        Public Property Grantees As List(Of Party)
        Public Property ReturnToAddress1 As String
        Public Property ReturnToAddress2 As String
        <Display(AutoGenerateField:=False)>
        Public Property ReturnCity As String Implements IProtectedDocument.ReturnCity
        <Display(AutoGenerateField:=False)>
        Public Property ReturnState As String Implements IProtectedDocument.ReturnState
        <Display(AutoGenerateField:=False)>
        Public Property ReturnZip As String Implements IProtectedDocument.ReturnZip
        Public Property LegalCompare As String
        Public Property GranteeInformation As String Implements IProtectedGrantee.GranteeInformation

        <Display(AutoGenerateField:=False)>
        Private Property IProtectedGrantor_PartyInformation As String Implements IProtectedGrantor.GrantorInformation
        <Display(AutoGenerateField:=False)>
        Public Property CityId As Integer? Implements IProtectedCity.CityId
        <Display(AutoGenerateField:=False)>
        Public Property SubdivisionId As Integer? Implements IProtectedSubdivision.SubdivisionId

        Private _assessorNumber1 As String
        Private _fields As Dictionary(Of Integer, Object) = New Dictionary(Of Integer, Object)()

    End Class
End Namespace
