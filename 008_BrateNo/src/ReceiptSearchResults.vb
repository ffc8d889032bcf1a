' Holds one receipt row from a search and turns its stored date and time into display strings and
' a sortable value. The raw value sits in a private field set through ReceiptDateTime, and Date,
' Time, SortDate and the ReceiptDateTime getter all recompute from it on each read. Whether
' seconds appear depends on a shared option fetched once through UseLongTimeFormat.
Namespace BrateNo
Public Class ReceiptSearchResults
    Public Property ReceiptId As Integer
    Public Property ReceiptNumber As String
    Public Property CustomerName As String
    Public Property Type As String
    Public Property ReturnName As String
    Public Property [Void] As Boolean?
    Public Property eRecorded As Boolean?
    Public Property Memo As String
    Public Property UserName As String
    Public Property CashDrawerName As String
    Public Property VendorName As String
    Public Property SubmitterName As String

    Public Property SearchDocuments As List(Of ReceiptSearchDocuments)

    Private _receiptDateTime As DateTime?

    ''' <summary>
    ''' Shared by all instances and fetched lazily; it stays Nothing until first read and is fetched
    ''' again on each read while the option lookup returns Nothing.
    ''' </summary>
    Private Shared _useLongTimeFormat As String = Nothing

    Private Shared ReadOnly Property UseLongTimeFormat As String
        Get
            If _useLongTimeFormat Is Nothing Then
                _useLongTimeFormat = AppOptions.GetOption("use_long_time_format")
            End If
            Return _useLongTimeFormat
        End Get
    End Property

    Public ReadOnly Property [Date] As String
        Get
            If Not _receiptDateTime.HasValue Then Return ""
            Return CDate(_receiptDateTime).ToShortDateString()
        End Get
    End Property

    Public ReadOnly Property Time As String
        Get
            If Not _receiptDateTime.HasValue Then Return ""
            ' TimeValue yields a Date carrying only the time, so its string has a placeholder date
            ' before the first space; keeping what follows that space turns "1/1/0001 2:05:30 PM"
            ' into "2:05:30 PM".
            Dim newTime As String = TimeValue(_receiptDateTime).ToString
            newTime = Trim(newTime.Substring(newTime.IndexOf(" "), newTime.Length - newTime.IndexOf(" ")))
            ' Any option value other than "yes" cuts the seconds: "2:05:30 PM" keeps its last
            ' three characters " PM", is cut at the last colon to "2:05", and becomes "2:05 PM".
            If UseLongTimeFormat <> "yes" Then
                Dim nn = Right(newTime, 3)
                newTime = newTime.Substring(0, newTime.LastIndexOf(":"))
                newTime &= nn
            End If
            Return newTime
        End Get
    End Property

    Public ReadOnly Property SortDate As Date?
        Get
            If Not _receiptDateTime.HasValue Then Return Nothing
            ' Built by parsing the display strings back, so under the short format the sort value
            ' has no seconds and receipts within one minute compare equal.
            Return CDate(Me.Date & " " & Me.Time)
        End Get
    End Property

    Public Property ReceiptDateTime() As Date?
        Get
            If Not _receiptDateTime.HasValue Then
                Return Nothing
            Else
                ' Reading returns the trimmed value and leaves the field as it is, so the stored
                ' seconds are kept.
                Return GetFormattedDateTime(_receiptDateTime.Value)
            End If
        End Get
        Set(ByVal value As Date?)
            _receiptDateTime = value
        End Set
    End Property

    Private Function GetFormattedDateTime(dateValue As Date) As Date
        Dim newTime As String = TimeValue(dateValue).ToString
        newTime = Trim(newTime.Substring(newTime.IndexOf(" "), newTime.Length - newTime.IndexOf(" ")))
        If UseLongTimeFormat <> "yes" Then
            Dim nn = newTime.Substring(newTime.Length - 3, 3)
            newTime = newTime.Substring(0, newTime.LastIndexOf(":"))
            newTime &= nn
        End If
        ' Repeats the trimming done by Time, then parses the short date plus that time, so the
        ' returned value drops seconds unless the option is "yes".
        Return DateTime.Parse(dateValue.ToShortDateString & " " & newTime)
    End Function
End Class
End Namespace
