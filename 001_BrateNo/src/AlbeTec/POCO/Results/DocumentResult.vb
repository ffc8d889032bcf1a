' Holds one recorded-document search result for display, covering recording, party,
' legal-description, collateral and amount fields, plus read-only values derived from them. Only
' RowNumber and Viewed raise PropertyChanged when set, so a bound view updates live only for those
' two; the auto-properties do not notify. Members marked Display with AutoGenerateField False are
' kept out of automatically generated columns. Each SorterField property passes a text field
' through _CorrectForSort so that leading numbers compare correctly as strings. The default Item
' indexer reads extra values from the Extended list by field id.
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports AlbeTec.POCO.Results
Imports Atalasoft.Annotate
Imports Atalasoft.Annotate.Layout
Imports System.Linq.Expressions

Namespace AlbeTec.POCO.Results
Public Class DocumentResult
    Implements INotifyPropertyChanged


    Public Property DocID As Integer

    Public Property RowNumber() As Integer
        Get
            Return _rowNumber
        End Get
        Set(ByVal value As Integer)
            _rowNumber = value
            ' Raised after every assignment, even when the new value equals the old one.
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

    <Display(AutoGenerateField:=False)> Public Property AssessorNumbers As String

    <Display(AutoGenerateField:=False)> Public Property Collateral As String
    Public Property DocNumber As String
    Public Property Instrument As String
    Public Property InternalNotes As String
    Public Property DocumentDate As Date?
    <Display(AutoGenerateField:=False)> Public Property Recorded As Date


    Public ReadOnly Property RecordDate As Date
        Get
            ' Uses the backing field of Recorded with the time stripped, so 2:30 PM on a given day
            ' yields midnight of that day.
            Return _Recorded.Date
        End Get
    End Property

    Public ReadOnly Property RecordTime As Date
        Get
            ' New Date() is midnight of the minimum date, so adding only TimeOfDay gives a value
            ' on that fixed day, e.g. 15:45 on any day becomes the minimum date at 15:45, letting
            ' rows sort by time of day regardless of date.
            Return New Date().Add(_Recorded.TimeOfDay)
        End Get
    End Property

    <Display(AutoGenerateField:=False)> Public Property DocumentNumberPadded As String
    Public Property Grantor As String
    Public Property Grantee As String
    Public Property ReturnTo As String
    Public Property Pages As Integer?
    Public Property FileNumber As String
    Public Property Consideration As Decimal?
    Public Property Notes As String
    Public Property Book As String
    Public Property Page As String


    Public Property Department As String
    Public Property DepartmentId As Integer

    Public Property City As String
    Public Property Subdivision As String
    Public Property Block As String
    Public Property Lot As String
    Public Property Twp As String
    Public Property Rge As String
    Public Property Sec As String
    Public Property Legal As String
    Public Property LegalNotes As String
    Public Property Description As String
    Public Property AssessorNumber As String
    Public Property DateReturned As Date?
    Public Property ValidatedDate As Date?
    Public Property ReleasedBy As String
    Public Property Custom1 As String
    Public Property Custom2 As String
    Public Property Custom3 As String
    Public Property eRecorded As Boolean?
    Public Property eVendorName As String
    Public Property Submitter As String
    Public Property CollateralYear As String
    Public Property CollateralMake As String
    Public Property CollateralVin As String
    Public Property CollateralNotes As String
    Public Property VolCert As String
    Public Property AbstractNumber As String
    Public Property SurveyName As String
    Public Property ExpirationDate As Date?
    Public Property MortgageAmount As Decimal?
    Public Property InactiveLotBlock As Boolean

    Public Property ReceiptNumber As String

    <Display(AutoGenerateField:=False)>
    Public ReadOnly Property ConsiderationMortgage As String
        Get

            ' Empty when neither amount has a value; when both are present the result is formatted
            ' in the current culture, e.g. "$1,500.00 / $1,200.00" under en-US.
            Dim retVal As String = String.Empty
            If Consideration.HasValue AndAlso Not MortgageAmount.HasValue Then
                retVal = FormatCurrency(Consideration.Value)
            ElseIf MortgageAmount.HasValue AndAlso Not Consideration.HasValue Then
                retVal = FormatCurrency(MortgageAmount.Value)
            ElseIf MortgageAmount.HasValue AndAlso Consideration.HasValue Then
                retVal = $"{FormatCurrency(Consideration.Value)} / {FormatCurrency(MortgageAmount.Value)}"
            End If
            Return retVal
        End Get
    End Property

    Private Function _CorrectForSort(value As String) As String
        ' Nothing, empty and whitespace-only input is returned unchanged, so a null field still
        ' yields Nothing.
        If (If(value, "").Trim = "") Then Return value
        ' Only values whose first character is a digit are rewritten; anything else is returned as
        ' is.
        If (IsNumeric(value.Substring(0, 1))) Then
            Dim numberStr As String = ""
            Dim charStr As String = ""
            Dim pastCharStr As Boolean = False
            ' Collects the leading run of digits into numberStr; after the first non-digit, every
            ' remaining character goes to charStr, including later digits, so "12A3" splits into
            ' "12" and "A3".
            For Each chVal As Char In value.Trim
                If Not pastCharStr AndAlso IsNumeric(chVal) Then
                    numberStr += chVal.ToString
                Else
                    pastCharStr = True
                    charStr += chVal.ToString
                End If
            Next
            ' Left-pads the number to 100 characters so string order matches numeric order, e.g.
            ' "9" becomes 99 zeros then "9" and sorts before "12B", which becomes 98 zeros, "12",
            ' then "B". A digit run longer than 100 is left unpadded.
            Return numberStr.PadLeft(100, "0"c) + charStr
        End If
        Return value
    End Function

    ''' <summary>
    ''' This and each following SorterField property give a sort key for the matching raw field,
    ''' built by _CorrectForSort.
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
            Return _CorrectForSort(AssessorNumber)
        End Get
    End Property

    Public ReadOnly Property AbstractNumberSorterField As String
        Get
            Return _CorrectForSort(AbstractNumber)
        End Get
    End Property

    Private _fields As New Dictionary(Of Integer, Object)

    ''' <summary>
    ''' Starts as an empty list, so the indexer finds no match rather than failing unless the list
    ''' is replaced with Nothing.
    ''' </summary>
    Public Property Extended As New List(Of ExtendedResult)


    Default Public ReadOnly Property Item(fieldID As Integer) As String
        Get
            ' When several entries share an id, the first one in list order wins; an id with no
            ' entry yields an empty string rather than Nothing.
            Dim foundVal = Extended.Where(Function(f) f.Id = fieldID)
            If foundVal.Any Then
                Return foundVal.FirstOrDefault.Value
            End If

            Return String.Empty
        End Get
    End Property

    Public Event PropertyChanged(ByVal obj As Object, e As PropertyChangedEventArgs) Implements INotifyPropertyChanged.PropertyChanged

    Private Sub NotifyPropertyChanged(ByVal info As String)
        ' Passes this instance as the sender so handlers can tell which row changed.
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(info))
    End Sub

    Private _rowNumber As Integer
    Private _viewed As Boolean = False

    ''' <summary>
    ''' These party members have no initializer and stay Nothing until assigned.
    ''' </summary>
    <Display(AutoGenerateField:=False)> Public Property PrimaryGrantor As Party
    <Display(AutoGenerateField:=False)> Public Property PrimaryGrantee As Party
    <Display(AutoGenerateField:=False)> Public Property Grantors As List(Of Party)
    <Display(AutoGenerateField:=False)> Public Property Grantees As List(Of Party)

End Class
End Namespace
