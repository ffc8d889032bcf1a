Imports System.Windows
Imports System.ComponentModel
Namespace BrateNo
''' <summary>
''' Interaction logic for eRecDocCard.xaml
''' </summary>
Partial Public Class eRecDocCard
    Inherits System.Windows.Controls.UserControl

    ''' <summary>
    ''' Bubbles, so any ancestor can handle Clicked from any card it contains.
    ''' </summary>
    Public Shared Shadows ReadOnly ClickedEvent As RoutedEvent = EventManager.RegisterRoutedEvent("Clicked", RoutingStrategy.Bubble, GetType(RoutedEventHandler), GetType(eRecDocCard))
    ''' <summary>
    ''' Wraps the routed event, so handlers attached here go into the routed handler store rather
    ''' than a normal delegate field.
    ''' </summary>
    Public Custom Event Clicked As RoutedEventHandler
        AddHandler(ByVal value As RoutedEventHandler)
            Me.AddHandler(ClickedEvent, value)
        End AddHandler
        RemoveHandler(ByVal value As RoutedEventHandler)
            Me.RemoveHandler(ClickedEvent, value)
        End RemoveHandler
        RaiseEvent(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs)
            Me.RaiseEvent(e)
        End RaiseEvent
    End Event

    Public Sub New()

        ' This call is required by the designer.
        Me.InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub eRecDocCard_Clicked(sender As Object, e As RoutedEventArgs) Handles Me.Clicked
        If e.Source Is Me Then Return
        ' Raised with this card's ClickedEvent as the routed event, so it bubbles up from this
        ' card.
        RaiseEvent Clicked(Me, New RoutedEventArgs(ClickedEvent))
    End Sub
End Class

Public Class eRecDialogStatus
    ''' <summary>
    ''' True if the dialog was cancelled by the user.  
    ''' False if it was committed.    
    ''' </summary>
    Public Property Cancelled() As Boolean


    ''' <summary>
    ''' A custom property that can be used to pass addition information from the dialog to the caller.
    ''' </summary>
    Public Property Tag() As Object
End Class
End Namespace
