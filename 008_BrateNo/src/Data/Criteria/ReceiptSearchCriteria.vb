' Holds the filter values for one receipt search as plain properties. Text filters start as empty
' strings, and the two dates are nullable, so an unset date can be told apart from a set one.
Namespace BrateNo.Data.Criteria
Public Class ReceiptSearchCriteria
    Property ReceiptNumber As String = ""
    Property DateFrom As Date?
    Property DateTo As Date?
    Property CustomerSearchType As String = ""
    Property Customer As String = ""
    Property CashDrawerName As String = ""
    Property UserName As String = ""
    Property eVendor As String = ""
    Property MemoSearchType As String = ""
    Property Memo As String = ""
    ''' <summary>
    ''' GetNewCriteria fills this with a caption that may carry unformatted {0} or {1} placeholders.
    ''' </summary>
    Property SearchTitle As String = ""
    Property ReceiptType As String = ""
    Property CheckNumber As String = ""
    Property CheckNumberGreaterThan As String = ""
    Property CheckNumberLessThan As String = ""
    Property Amount As String = ""
    Property AmountGreaterThan As String = ""
    Property AmountLessThan As String = ""
    Property Payment As String = ""
    Property PaymentGreaterThan As String = ""
    Property PaymentLessThan As String = ""
End Class
End Namespace
