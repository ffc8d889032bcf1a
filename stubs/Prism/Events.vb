' Stands in for Prism's event aggregator (Prism.Events: PubSubEvent, IEventAggregator, EventAggregator,
' SubscriptionToken). One aggregator hands out one event object per event type; Publish calls every live
' subscriber on the publishing thread. Subscriptions hold weak references to their handler's object unless
' the subscriber asks to keep it alive, as Prism's do.
Imports System.Collections.Generic
Imports System.Reflection

Namespace Prism.Events

    Public Interface IEventAggregator
        Function GetEvent(Of TEventType As {EventBase, New})() As TEventType
    End Interface

    Public Class EventAggregator
        Implements IEventAggregator

        Private ReadOnly _events As New Dictionary(Of Type, EventBase)

        Public Function GetEvent(Of TEventType As {EventBase, New})() As TEventType Implements IEventAggregator.GetEvent
            SyncLock _events
                Dim existing As EventBase = Nothing
                If Not _events.TryGetValue(GetType(TEventType), existing) Then
                    existing = New TEventType()
                    _events.Add(GetType(TEventType), existing)
                End If
                Return DirectCast(existing, TEventType)
            End SyncLock
        End Function

    End Class

    ''' <summary>
    ''' Unlike Prism's token, this one is not IDisposable, so disposing it cannot end the
    ''' subscription; only Unsubscribe(token) does.
    ''' </summary>
    Public NotInheritable Class SubscriptionToken
    End Class

    Public MustInherit Class EventBase

        Private ReadOnly _subscriptions As New List(Of Subscription)

        Protected Function InternalSubscribe(handler As [Delegate], keepSubscriberReferenceAlive As Boolean) As SubscriptionToken
            Dim item As New Subscription(handler, keepSubscriberReferenceAlive)
            SyncLock _subscriptions
                _subscriptions.Add(item)
            End SyncLock
            Return item.Token
        End Function

        Protected Sub InternalUnsubscribe(handler As [Delegate])
            SyncLock _subscriptions
                ' Every subscription for the handler goes, and any dead ones too, where Prism's
                ' removes only the first one that matches.
                _subscriptions.RemoveAll(Function(s) s.IsFor(handler) OrElse Not s.IsAlive)
            End SyncLock
        End Sub

        Public Sub Unsubscribe(token As SubscriptionToken)
            SyncLock _subscriptions
                _subscriptions.RemoveAll(Function(s) s.Token Is token)
            End SyncLock
        End Sub

        Public Function Contains(token As SubscriptionToken) As Boolean
            SyncLock _subscriptions
                Return _subscriptions.Exists(Function(s) s.Token Is token)
            End SyncLock
        End Function

        Protected Function InternalContains(handler As [Delegate]) As Boolean
            SyncLock _subscriptions
                Return _subscriptions.Exists(Function(s) s.IsFor(handler))
            End SyncLock
        End Function

        Protected Sub InternalPublish(ParamArray arguments As Object())
            Dim live As New List(Of Subscription)
            SyncLock _subscriptions
                _subscriptions.RemoveAll(Function(s) Not s.IsAlive)
                live.AddRange(_subscriptions)
            End SyncLock
            For Each item In live
                item.Invoke(arguments)
            Next
        End Sub

        Private Class Subscription

            Public ReadOnly Token As New SubscriptionToken
            Private ReadOnly _method As MethodInfo
            Private ReadOnly _strongTarget As Object
            Private ReadOnly _weakTarget As WeakReference
            Private ReadOnly _isStatic As Boolean

            ''' <summary>
            ''' A null handler throws NullReferenceException here, where Prism throws
            ''' ArgumentNullException.
            ''' </summary>
            Public Sub New(handler As [Delegate], keepAlive As Boolean)
                _method = handler.Method
                _isStatic = handler.Target Is Nothing
                If keepAlive OrElse _isStatic Then
                    _strongTarget = handler.Target
                Else
                    _weakTarget = New WeakReference(handler.Target)
                End If
            End Sub

            Private ReadOnly Property Target As Object
                Get
                    Return If(_weakTarget Is Nothing, _strongTarget, _weakTarget.Target)
                End Get
            End Property

            Public ReadOnly Property IsAlive As Boolean
                Get
                    Return _isStatic OrElse Target IsNot Nothing
                End Get
            End Property

            Public Function IsFor(handler As [Delegate]) As Boolean
                Return _method.Equals(handler.Method) AndAlso Object.Equals(Target, handler.Target)
            End Function

            Public Sub Invoke(arguments As Object())
                Dim instance = Target
                If instance Is Nothing AndAlso Not _isStatic Then Return
                ' Because the handler is called through reflection, its own exception comes out
                ' wrapped in TargetInvocationException, unlike Prism, which calls the delegate
                ' directly.
                _method.Invoke(instance, If(_method.GetParameters().Length = 0, Nothing, arguments))
            End Sub

        End Class

    End Class

    ''' <summary>An event that carries one value of TPayload to its subscribers.</summary>
    Public Class PubSubEvent(Of TPayload)
        Inherits EventBase

        ''' <summary>
        ''' Prism's overloads that take a ThreadOption or a filter predicate are not in this stub.
        ''' </summary>
        Public Function Subscribe(action As Action(Of TPayload)) As SubscriptionToken
            Return InternalSubscribe(action, False)
        End Function

        Public Function Subscribe(action As Action(Of TPayload), keepSubscriberReferenceAlive As Boolean) As SubscriptionToken
            Return InternalSubscribe(action, keepSubscriberReferenceAlive)
        End Function

        Public Sub Unsubscribe(subscriber As Action(Of TPayload))
            InternalUnsubscribe(subscriber)
        End Sub

        Public Function Contains(subscriber As Action(Of TPayload)) As Boolean
            Return InternalContains(subscriber)
        End Function

        Public Sub Publish(payload As TPayload)
            InternalPublish(payload)
        End Sub

    End Class

    ''' <summary>An event without a payload.</summary>
    Public Class PubSubEvent
        Inherits EventBase

        Public Function Subscribe(action As Action) As SubscriptionToken
            Return InternalSubscribe(action, False)
        End Function

        Public Sub Unsubscribe(subscriber As Action)
            InternalUnsubscribe(subscriber)
        End Sub

        Public Sub Publish()
            InternalPublish()
        End Sub

    End Class

End Namespace

Namespace Microsoft.Practices.Prism.Events

    ''' <summary>Prism 4's name for an event with one payload value.</summary>
    Public Class CompositePresentationEvent(Of TPayload)
        Inherits Global.Prism.Events.PubSubEvent(Of TPayload)
    End Class

End Namespace
