' Write calls (Add, Insert, Remove, RemoveAt, Clear) are marshalled to the dispatcher of the
' thread that created the collection with a blocking Invoke. They then run the do* methods, which
' take the writer lock, change the list and raise CollectionChanged. Reads take a reader lock on
' the caller's own thread. Enumeration walks a copy made under that lock, so a running loop never
' sees later changes. The indexer setter and CopyTo take the writer lock on the caller's thread
' without marshalling, and the setter raises no event.
Imports System.Threading
Imports System.Windows.Threading
Imports System.Collections.Specialized

Namespace BrateNo


    '''<Summary>
    ''' Provides functionality to safely add cross-thread items within the UI Thread.
    ''' Any thread can access the list using provided functionality. Cross-thread access is passed as entries to the parent thread.
    ''' Allows for a Lock Synchronization mechanism to support a producer\consumer relationship.
    '''</Summary>
    Public Class SafeObservableCollection(Of T)
        Implements IList(Of T), INotifyCollectionChanged


        ''' <summary>
        ''' Every read and write of this list happens under sync.
        ''' </summary>
        Private _collection As New List(Of T)
        ''' <summary>
        ''' Captured in the constructor. CurrentDispatcher creates a dispatcher for the current
        ''' thread if it has none, so building the collection on a worker thread binds all
        ''' marshalled writes to that worker.
        ''' </summary>
        Private _dispatcher As Dispatcher
        Private _isReadOnly As Boolean = False

        Public Event CollectionChanged As NotifyCollectionChangedEventHandler Implements INotifyCollectionChanged.CollectionChanged

        Public Sub New()
            _dispatcher = Dispatcher.CurrentDispatcher
        End Sub

        ''' <summary>
        ''' Items are added one at a time, so each raises its own Add event, and from another thread
        ''' each one is a separate blocking Invoke.
        ''' </summary>
        Public Overloads Sub AppendList(ByVal values As IEnumerable(Of T))
            For Each value As T In values
                Me.Add(value)
            Next
        End Sub

        Public Overloads Sub Add(item As T) Implements ICollection(Of T).Add
            If System.Threading.Thread.CurrentThread Is _dispatcher.Thread Then
                doAdd(item)
            Else
                ' Invoke blocks the caller until doAdd has finished on the dispatcher thread.
                _dispatcher.Invoke(Sub()
                                       doAdd(item)
                                   End Sub)
            End If
        End Sub

        Public Overloads Sub Clear() Implements ICollection(Of T).Clear



            If System.Threading.Thread.CurrentThread Is _dispatcher.Thread Then
                doClear()
            Else
                _dispatcher.Invoke(Sub()
                                       doClear()
                                   End Sub)

            End If

        End Sub
        ''' <summary>
        ''' Lets many readers in at once but a writer only alone. A thread holding the writer lock
        ''' can also take the reader lock, so a CollectionChanged handler that reads the list back
        ''' while doClear, doRemove, doInsert or doRemoveAt holds the lock does not block itself.
        ''' </summary>
        Private sync As New ReaderWriterLock()

        Public Overloads Function Contains(item As T) As Boolean Implements ICollection(Of T).Contains
            Me.sync.AcquireReaderLock(-1)
            Dim tmp = _collection.Contains(item)
            Me.sync.ReleaseReaderLock()
            Return tmp
        End Function

        Public Overloads Sub CopyTo(array() As T, arrayIndex As Integer) Implements ICollection(Of T).CopyTo
            Me.sync.AcquireWriterLock(-1)
            _collection.CopyTo(array, arrayIndex)
            Me.sync.ReleaseWriterLock()
        End Sub

        Public ReadOnly Property Count As Integer Implements ICollection(Of T).Count
            Get
                Me.sync.AcquireReaderLock(-1)
                Dim tmp = _collection.Count
                Me.sync.ReleaseReaderLock()
                Return tmp
            End Get
        End Property

        Public ReadOnly Property IsReadOnly As Boolean Implements ICollection(Of T).IsReadOnly
            Get
                Return _isReadOnly
            End Get
        End Property

        Public Overloads Function Remove(item As T) As Boolean Implements ICollection(Of T).Remove
            Dim isRemoved As Boolean


            If System.Threading.Thread.CurrentThread Is _dispatcher.Thread Then
                isRemoved = doRemove(item)
            Else
                ' This Invoke overload returns the delegate's result as Object, so CBool turns it
                ' back into the Boolean from doRemove.
                isRemoved = CBool(_dispatcher.Invoke(New Func(Of T, Boolean)(AddressOf doRemove), item))
            End If
            Return isRemoved
        End Function

        Public Overloads Function GetEnumerator() As IEnumerator(Of T) Implements System.Collections.Generic.IEnumerable(Of T).GetEnumerator
            Me.sync.AcquireReaderLock(-1)
            ' The copy is taken under the reader lock, and the enumerator runs on it after the
            ' lock is released.
            Dim snapshot = New List(Of T)(_collection)
            Me.sync.ReleaseReaderLock()
            Return snapshot.GetEnumerator()
        End Function

        Public Overloads Function IndexOf(item As T) As Integer Implements IList(Of T).IndexOf
            Me.sync.AcquireReaderLock(-1)
            Dim index = _collection.IndexOf(item)
            Me.sync.ReleaseReaderLock()
            Return index
        End Function

        Public Overloads Sub Insert(index As Integer, item As T) Implements IList(Of T).Insert


            If System.Threading.Thread.CurrentThread Is _dispatcher.Thread Then
                doInsert(index, item)
            Else
                _dispatcher.Invoke(Sub()
                                       doInsert(index, item)
                                   End Sub)
            End If
        End Sub

        Public Property Item(index As Integer) As T Implements IList(Of T).Item
            Get
                Me.sync.AcquireReaderLock(-1)
                Dim ret = _collection.Item(index)
                Me.sync.ReleaseReaderLock()
                Return ret
            End Get
            Set(value As T)
                Me.sync.AcquireWriterLock(-1)

                ' An index at or past Count is ignored rather than throwing, and no event is
                ' raised either way; for example, with Count 3, index 3 does nothing.
                If _collection.Count <> 0 AndAlso _collection.Count > index Then

                    _collection.Item(index) = value
                    Me.sync.ReleaseWriterLock()

                Else
                    Me.sync.ReleaseWriterLock()
                End If
            End Set
        End Property

        Public Overloads Sub RemoveAt(index As Integer) Implements IList(Of T).RemoveAt

            If Thread.CurrentThread Is _dispatcher.Thread Then
                doRemoveAt(index)
            Else
                _dispatcher.Invoke(Sub()
                                       doRemoveAt(index)
                                   End Sub)
            End If

        End Sub



        Public Overloads Function GetEnumerator1() As IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            ' The non-generic enumerator reuses the snapshot from the generic one.
            Return GetEnumerator()
        End Function


#Region "Thread Unsafe Methods"

        Private Sub doAdd(item As T)
            ' Only this writer waits at most 3000 ms; if the wait times out, ReaderWriterLock
            ' throws ApplicationException and the item is not added.
            Me.sync.AcquireWriterLock(3000)
            _collection.Add(item)
            Me.sync.ReleaseWriterLock()

            ' Raised after the lock is released, unlike the other do* methods, so Add handlers run
            ' without holding it.
            RaiseEvent CollectionChanged(Me, New NotifyCollectionChangedEventArgs(NotifyCollectionChangedAction.Add, item))
        End Sub

        Private Sub doClear()
            Me.sync.AcquireWriterLock(-1)

            _collection.Clear()

            ' The event is raised while the lock is still held, and Finally releases the lock even
            ' if a handler throws.
            Try
                RaiseEvent CollectionChanged(Me, New NotifyCollectionChangedEventArgs(NotifyCollectionChangedAction.Reset))
            Finally
                Me.sync.ReleaseWriterLock()
            End Try
        End Sub

        Private Function doRemove(item As T) As Boolean
            Me.sync.AcquireWriterLock(-1)

            ' The index is found first so the Remove event can carry the item's position; a
            ' missing item returns False and raises no event.
            Dim index = _collection.IndexOf(item)

            If index = -1 Then
                Me.sync.ReleaseWriterLock()
                Return False
            End If

            Dim removeStatus = _collection.Remove(item)
            Try
                If removeStatus Then
                    RaiseEvent CollectionChanged(Me, New NotifyCollectionChangedEventArgs(NotifyCollectionChangedAction.Remove, item, index))
                End If
            Finally
                Me.sync.ReleaseWriterLock()
            End Try
            Return removeStatus
        End Function

        Private Sub doInsert(index As Integer, item As T)
            Me.sync.AcquireWriterLock(-1)
            Try
                _collection.Insert(index, item)
                RaiseEvent CollectionChanged(Me, New NotifyCollectionChangedEventArgs(NotifyCollectionChangedAction.Add, item, index))
            Finally
                Me.sync.ReleaseWriterLock()
            End Try
        End Sub

        Private Sub doRemoveAt(index As Integer)
            Me.sync.AcquireWriterLock(-1)

            If _collection.Count <> 0 AndAlso _collection.Count > index Then
                _collection.RemoveAt(index)
            Else
                Me.sync.ReleaseWriterLock()
                Return
            End If

            Try
                ' Reported as a Reset rather than a Remove, so listeners rebuild the whole view.
                ' An out-of-range index returns earlier with no change and no event.
                RaiseEvent CollectionChanged(Me, New NotifyCollectionChangedEventArgs(NotifyCollectionChangedAction.Reset))
            Finally
                Me.sync.ReleaseWriterLock()
            End Try
        End Sub

#End Region

    End Class
End Namespace
