' Models a print queue as a mutable object whose document count, page count and total are worked
' out from its list of PrintQueueItem entries each time they are read, never stored. Callers set
' the other properties directly. The auto-properties raise no change events of their own, so a
' change is only announced when NotifyPropertyChanged is called.
Imports System.ComponentModel

Namespace BrateNo.Common.POCO
    Public Class PrintQueue
        Implements INotifyPropertyChanged


        ''' <summary>
        ''' Starting with an empty list lets the calculated properties work on a new queue; if
        ''' PrintQueueItems is later set to Nothing, they throw.
        ''' </summary>
        Public Sub New()
            ReceiptNumber = String.Empty
            PrintQueueItems = new List(Of PrintQueueItem)()
        End Sub
        ' *****************************************************
        ' Read-only Calculated data
        ' *****************************************************
        Public ReadOnly Property DocumentCount As Integer
            Get
                Return PrintQueueItems.Count
            End Get
        End Property

        ''' <summary>
        ''' Adds up NumberOfPages over every item, so items of 3 and 5 pages give 8, and an empty
        ''' list gives 0.
        ''' </summary>
        Public ReadOnly Property PageCount As Integer
            Get
                Return PrintQueueItems.Sum(Function(result) result.NumberOfPages.Value)
            End Get
        End Property

        ''' <summary>
        ''' Sums each item's Amount the same way, so the total follows any change to the list at the
        ''' next read.
        ''' </summary>
        Public ReadOnly Property Total As Decimal
            Get
                Return PrintQueueItems.Sum(Function(item) item.Amount.Value)
            End Get
        End Property
        ' *****************************************************
        ' Properties
        ' *****************************************************
        Public Property PrintQueueID As Long
        Public Property PrintQueueStatusID As Long
        Public Property UserID As Integer
        Public Property UserName As String
        Public Property Workstation As String
        Public Property ConfirmationName As String
        Public Property Notes As String
        Public Property PrintQueueItems As List(Of PrintQueueItem)
        ' *****************************************************
        ' Fields
        ' *****************************************************
        Public Property SubmittedDate As Date?
        Public Property SubmittedByID As Integer?
        Public Property ReceiptID As Integer?
        Public Property ReceiptNumber As String
        Public Property ReceiptDate As Date?
        Public Property CombineItem As Boolean ' Indicates if we should combine the item value and the fees
        Public Property SelfCheckout As Boolean

#Region " INotifyPropertyChanged "

        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' Listeners hear of a change only when this is called with the changed property's name.
        ''' </summary>
        Public Sub NotifyPropertyChanged(info As String)
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(info))
        End Sub
#End Region


    End Class
End Namespace
