' A WPF user control for approving or rejecting a document whose DataContext must be a
' DocumentBinding. Checking Approve sets Approved to True and raises Approved only when every
' action item is validated; otherwise it resets Approved to Nothing and raises ApprovalFailed.
' Checking Reject sets Approved to False and raises Rejected. A loading flag, set on each
' DataContext change and cleared once loading settles, makes both Checked handlers return at once
' while the controls are being populated.
Imports BrateNo.eRecording.UI
Imports System.Windows
Namespace BrateNo
Partial Public Class eRecDocCardExpanded : Inherits System.Windows.Controls.UserControl

    ''' <summary>
    ''' All three routed events bubble, so one handler on an ancestor element can receive them from
    ''' any card.
    ''' </summary>
    Public Shared ReadOnly ApprovedEvent As RoutedEvent = EventManager.RegisterRoutedEvent("Approved", RoutingStrategy.Bubble, GetType(RoutedEventHandler), GetType(eRecDocCardExpanded))

    Public Custom Event Approved As RoutedEventHandler
        AddHandler(value As RoutedEventHandler)
            Me.AddHandler(ApprovedEvent, value)
        End AddHandler
        RemoveHandler(value As RoutedEventHandler)
            Me.RemoveHandler(ApprovedEvent, value)
        End RemoveHandler
        RaiseEvent(sender As Object, e As RoutedEventArgs)
            ' The sender argument is not used; the event source is this control, because the args
            ' are raised through its own RaiseEvent.
            Me.RaiseEvent(e)
        End RaiseEvent
    End Event

    Public Shared ReadOnly RejectedEvent As RoutedEvent = EventManager.RegisterRoutedEvent("Rejected", RoutingStrategy.Bubble, GetType(RoutedEventHandler), GetType(eRecDocCardExpanded))

    Public Custom Event Rejected As RoutedEventHandler
        AddHandler(value As RoutedEventHandler)
            Me.AddHandler(RejectedEvent, value)
        End AddHandler
        RemoveHandler(value As RoutedEventHandler)
            Me.RemoveHandler(RejectedEvent, value)
        End RemoveHandler
        RaiseEvent(sender As Object, e As RoutedEventArgs)
            Me.RaiseEvent(e)
        End RaiseEvent
    End Event

    Public Shared ReadOnly ApprovalFailedEvent As RoutedEvent = EventManager.RegisterRoutedEvent("ApprovalFailed", RoutingStrategy.Bubble, GetType(RoutedEventHandler), GetType(eRecDocCardExpanded))

    Public Custom Event ApprovalFailed As RoutedEventHandler
        AddHandler(value As RoutedEventHandler)
            Me.AddHandler(ApprovalFailedEvent, value)
        End AddHandler
        RemoveHandler(value As RoutedEventHandler)
            Me.RemoveHandler(ApprovalFailedEvent, value)
        End RemoveHandler
        RaiseEvent(sender As Object, e As RoutedEventArgs)
            Me.RaiseEvent(e)
        End RaiseEvent
    End Event

    ''' <summary>
    ''' True from a DataContext change until loading settles. While it is set, Approve_Checked and
    ''' Reject_Checked change nothing and raise no events.
    ''' </summary>
    Private _loadingData As Boolean = False
    Private _docBinding As DocumentBinding

    Sub New()

        InitializeComponent()

    End Sub

    Private Sub Approve_Checked() Handles Approve.Checked

        ' Ignore when these event handlers fire while we are setting up the controls...
        If _loadingData Then Return

        ' CType throws if DataContext holds some other type, and the next line fails if
        ' DataContext is Nothing.
        Dim db As DocumentBinding = CType(DataContext, DocumentBinding)
        Dim doc As ERecordingModule.IERecordDocument = db.Document

        ' Also check for any "unchecked" action items
        Dim unCheckeditems = From ai In doc.ActionItems Where ai.IsValidated Is Nothing OrElse ai.IsValidated = False

        ' An item counts as unchecked when IsValidated is Nothing or False. For example, items
        ' validated True, Nothing and True give a count of 1, so approval fails.
        If unCheckeditems.Count() > 0 Then

            ' Disapprove the document
            db.Approved = Nothing

            ' Raise "ApprovalFailed"
            RaiseEvent ApprovalFailed(Me, New RoutedEventArgs(ApprovalFailedEvent))

        Else

            ' Approve the document
            db.Approved = True

            ' Raise "Approved"
            RaiseEvent Approved(Me, New RoutedEventArgs(ApprovedEvent))

        End If

    End Sub

    Private Sub Reject_Checked() Handles Reject.Checked


        ' Ignore when these event handlers fire while we are setting up the controls...
        If _loadingData Then Return

        Dim db As DocumentBinding = CType(DataContext, DocumentBinding)
        Dim doc As ERecordingModule.IERecordDocument = db.Document

        ' Approved is used as a three-state value: True for approved, False for rejected, and
        ' Nothing for undecided.
        db.Approved = False

        ' Raise "Rejected"
        RaiseEvent Rejected(Me, New RoutedEventArgs(RejectedEvent))


    End Sub

    Private Sub eRecDocCardExpanded_DataContextChanged(sender As Object, e As DependencyPropertyChangedEventArgs) Handles Me.DataContextChanged

        ' Set on every DataContext change and cleared by Loaded (or, for an already loaded card,
        ' once pending binding work has run), so Checked events between the two are ignored.
        _loadingData = True

        ' A card that is already loaded gets no further Loaded event. The flag is therefore
        ' cleared by a callback at Loaded priority, which runs after the higher-priority
        ' data-binding work queued by the new DataContext.
        If IsLoaded Then
            Dispatcher.BeginInvoke(System.Windows.Threading.DispatcherPriority.Loaded, New Action(Sub() _loadingData = False))
        End If

    End Sub

    Private Sub eRecDocCardExpanded_Loaded(sender As Object, e As RoutedEventArgs) Handles Me.Loaded

        _loadingData = False

    End Sub

    ''' <summary>
    ''' Withdraws an existing approval when any action item is not validated, using the same
    ''' Nothing-or-False test as Approve_Checked. It never grants approval, and it does nothing when
    ''' DataContext is Nothing.
    ''' </summary>
    Private Sub ActionItemChanged()

        Dim allChecked As Boolean = True
        Dim db As DocumentBinding = CType(DataContext, DocumentBinding)

        If db IsNot Nothing Then

            ' First, see if all action items are checked
            For Each ai As ERecordingModule.IActionItem In db.Document.ActionItems
                If ai.IsValidated Is Nothing OrElse ai.IsValidated = False Then
                    allChecked = False
                    Exit For
                End If
            Next

            ' Approved is reset only when DocIsApproved is true as well; in every other case it is
            ' left unchanged.
            If Not allChecked And db.DocIsApproved Then

                db.Approved = Nothing

            End If

        End If

    End Sub

End Class
End Namespace
