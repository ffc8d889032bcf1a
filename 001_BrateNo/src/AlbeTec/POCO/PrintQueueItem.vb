Imports System.ComponentModel

Namespace AlbeTec.POCO
Public Class PrintQueueItem
    Implements INotifyPropertyChanged

    Public Property Printed() As Boolean

    ' Passed in Properties
    Public Property PrintQueueItemID() As Long
    Public Property PrintQueueID() As Long
    Public Property DocumentID() As Integer?  'null if the print queue item is a receipt
    Public Property Pages() As String
    Public Property NumberOfPages() As Integer?
    Public Property DateStamp() As Date?
    Public Property RequiresCertification() As Boolean

    ' Receipt Fields
    Public Property Description() As String
    Public Property Amount() As Decimal?
    Public Property ReceiptId() As Integer?
    Public Property ReceiptNumber() As String
    Public Property CustomerName() As String
    Public Property CustomerEmail() As String    'email of the customer associated with the document

    ''' <summary>
    ''' Shadows hides any base PropertyChanged. Handlers attached through the interface and through
    ''' the class receive the same event.
    ''' </summary>
    Public Shadows Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    ''' <summary>
    ''' The auto properties never call this, so bound controls see a change only when a caller
    ''' raises it with the property name.
    ''' </summary>
    Sub NotifyPropertyChanged(info As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(info))
    End Sub

End Class
End Namespace
