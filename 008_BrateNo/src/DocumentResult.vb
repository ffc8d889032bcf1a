' Describes one document row as many plain auto-properties for recording, legal and collateral
' data, plus a list of ExtendedResult entries for extra fields that a default indexer looks up by
' Id. Only RowNumber and Viewed raise PropertyChanged, so a bound view refreshes when those two
' change but not when any other property is set.
#Region "Imports"
Imports System.ComponentModel

#End Region

Namespace BrateNo
Public Class DocumentResult : Implements INotifyPropertyChanged
    Public Property DocID As Integer
    ''' <summary>
    ''' Setting always raises PropertyChanged with "RowNumber", even when the new value equals the
    ''' old one.
    ''' </summary>
    Public Property RowNumber As Integer
        Get
            Return _rowNumber
        End Get
        Set(value As Integer)
            _rowNumber = value
            NotifyPropertyChanged("RowNumber")
        End Set
    End Property
    Private _rowNumber As Integer

    Public Property Viewed As Boolean
        Get
            Return _viewed
        End Get
        Set(value As Boolean)
            _viewed = value
            NotifyPropertyChanged("Viewed")
        End Set
    End Property
    Private _viewed As Boolean = False

    Public Property DocNumber As String
    Public Property Instrument As String
    Public Property DocumentDate As DateTime?
    Public Property Recorded As DateTime
    ''' <summary>
    ''' Returns Recorded unchanged and has no setter or change event, so bindings to it don't
    ''' refresh when Recorded is set.
    ''' </summary>
    Public ReadOnly Property RecordTime As DateTime
        Get
            Return Recorded
        End Get
    End Property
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
    Public Property DateReturned As DateTime?
    Public Property ValidatedDate As DateTime?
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

    Public Property ExpirationDate As DateTime?
    Public Property MortgageAmount As Decimal?

    Public Property InactiveLotBlock As Boolean

    ''' <summary>
    ''' Starts as an empty list. The setter stores the caller's list itself, so later edits to that
    ''' list show through the indexer.
    ''' </summary>
    Public Property Extended() As List(Of ExtendedResult)
        Get
            Return _extended
        End Get
        Set(value As List(Of ExtendedResult))
            _extended = value
        End Set
    End Property
    Private _fields As New Dictionary(Of Integer, Object)

    Private _extended As New List(Of ExtendedResult)

    ''' <summary>
    ''' Returns the Value of the first entry whose Id equals fieldID. If that entry's Type is
    ''' "bool", Value goes through Boolean.TryParse: "True" gives True, while "yes" fails and falls
    ''' through to String.Empty. Any other Type returns Value as is, which may be Nothing. When no
    ''' Id matches, the result is also String.Empty.
    ''' </summary>
    Default Public ReadOnly Property This(fieldID As Integer) As Object
        Get
            ' The query is deferred, so Any and First each enumerate Extended again. When Ids
            ' repeat, only the first match counts.
            Dim field = (From f In Extended Where f.Id = fieldID)
            If field.Any Then
                If field.First.Type = "bool" Then
                    Dim val As Boolean
                    If Boolean.TryParse(field.First.Value, val) Then
                        Return val
                    End If
                Else
                    Return field.FirstOrDefault.Value
                End If
            End If
            Return String.Empty
        End Get
    End Property

    'INotifyPropertyChanged Members
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    ''' <summary>
    ''' Called only from the RowNumber and Viewed setters, passing the property name as the event
    ''' argument.
    ''' </summary>
    Private Sub NotifyPropertyChanged(ByVal info As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(info))
    End Sub


End Class
End Namespace
