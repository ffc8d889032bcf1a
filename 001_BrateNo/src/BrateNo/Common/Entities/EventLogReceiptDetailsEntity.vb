' Records one value change for a log entry: which entry, field and receipt item changed, with the
' old and new text.
Namespace BrateNo.Common.Entities
Public Class EventLogReceiptDetailsEntity

    Public Property DetailID As Integer
    Public Property EntryID As Integer?
    Public Property FieldID As Integer?
    Public Property ReceiptItemID As Integer?
    Public Property OldValue As String
    Public Property NewValue As String

End Class
End Namespace
