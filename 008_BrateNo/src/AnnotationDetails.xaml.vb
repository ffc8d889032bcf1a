' Raises parameterless OKClicked and CancelClicked events from the OK and Cancel buttons, so the
' hosting code decides what confirming or dismissing means. Pressing Enter anywhere in the control
' also confirms, and Tab from Cancel wraps keyboard focus back into the tag list.
Imports System.Windows.Controls.Primitives
Imports System.Windows.Controls
Imports System.Windows

Namespace BrateNo
Public Class AnnotationDetails
    Inherits UserControl
    Public Delegate Sub OKClickedEventHandler()
    Public Event OKClicked As OKClickedEventHandler
    Public Delegate Sub CancelClickedEventHandler()
    Public Event CancelClicked As CancelClickedEventHandler

    Private Sub OKButton_Click(sender As Object, e As RoutedEventArgs) Handles OKButton.Click
        RaiseEvent OKClicked()
    End Sub
    Private Sub CancelButton_Click(sender As Object, e As RoutedEventArgs) Handles CancelButton.Click
        RaiseEvent CancelClicked()
    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Focus moves to OK before the event is raised, which takes focus off whichever element held
    ''' it. Other keys pass through untouched.
    ''' </summary>
    Private Sub AnnotationDetails_KeyDown(sender As Object, e As Input.KeyEventArgs) Handles Me.KeyDown
        Select Case e.Key
            Case Input.Key.Enter
                OKButton.Focus()
                RaiseEvent OKClicked()
                Exit Select
        End Select
    End Sub

    ''' <summary>
    ''' Does nothing on an empty list. Otherwise it focuses the list itself, then moves focus
    ''' forward one step.
    ''' </summary>
    Public Sub FocusFirstItem()
        If TagList.Items.Count > 0 Then
            TagList.Focus()
            Dim traversalRequest = New Input.TraversalRequest(Input.FocusNavigationDirection.Next)

            TagList.MoveFocus(traversalRequest)
        End If
    End Sub

    ''' <summary>
    ''' Every key is marked handled, not only Tab, so key presses on Cancel do not bubble on to the
    ''' control's own KeyDown handler.
    ''' </summary>
    Private Sub CancelButton_KeyDown(sender As Object, e As Input.KeyEventArgs) Handles CancelButton.KeyDown
        If e.Key = Input.Key.Tab Then
            FocusFirstItem()
        End If
        e.Handled = True
    End Sub
End Class
End Namespace
