' Describes one item in a print queue, with its page details, certification flag and optional
' receipt and customer data. Its auto-implemented properties raise no change notice themselves, so
' bound views learn of a change only when code calls NotifyPropertyChanged with the property's
' name.
Imports System.ComponentModel

Namespace BrateNo.Common.POCO
Public Class PrintQueueItem
    Implements INotifyPropertyChanged


    Public Property Printed As Boolean
    Public Property PrintQueueItemID As Long
    Public Property PrintQueueID As Long
    Public Property ItemID As Integer
    Public Property ItemTypeID As Integer
    Public Property Pages As String
    Public Property NumberOfPages As Integer?
    Public Property DateStamp As Date?
    Public Property RequiresCertification As Boolean
    Public Property Description As String

    Public Property Amount As Decimal?
    Public Property ReceiptId As Integer?
    Public Property ReceiptNumber As String
    Public Property CustomerName As String
    Public Property CustomerEmail As String

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    Public Sub NotifyPropertyChanged(info As String)
        ' RaiseEvent does nothing when no handler is attached.
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(info))
    End Sub
End Class
End Namespace
