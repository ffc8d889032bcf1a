' Renders a navigation button that carries a HistoricalIndexListing and an index. When its label
' is clicked, it raises Clicked with both values, so the listener needs no lookup. The background
' swaps between two gradient images on mouse enter and mouse leave.
Imports BrateNo.Common.POCO

Namespace BrateNo
Public Class HistoricalIndexButtonUserControl
#Region "Delegates"

    Public Delegate Sub ClickedEventHandler(currentListing As HistoricalIndexListing, index As Integer)

#End Region

#Region "Events"

    ''' <summary>
    ''' Clicked Event handler raised when clicked
    ''' </summary>
    Public Event Clicked As ClickedEventHandler


#End Region

    ''' <summary>
    ''' Text is redirected to the inner label, so setting it changes the visible caption.
    ''' </summary>
    Public Overrides Property Text() As String
        Get
            Return NavigationLabel.Text
        End Get
        Set(value As String)
            NavigationLabel.Text = value
        End Set
    End Property

    Public Property CurrentListing As HistoricalIndexListing
    Public Property Index As Integer

    ''' <summary>
    ''' The event sends the values as they stand at click time. The caller must set CurrentListing
    ''' and Index beforehand, or Nothing and 0 are sent.
    ''' </summary>
    Private Sub NavigationLabel_Click(sender As Object, e As EventArgs) Handles NavigationLabel.Click
        RaiseEvent Clicked(CurrentListing, Index)
    End Sub

    Private Sub NavigationLabel_MouseEnter(sender As Object, e As EventArgs) Handles NavigationLabel.MouseEnter
        BackgroundImage = My.Resources.BetterGradientOrangeButton
    End Sub

    Private Sub NavigationLabel_MouseLeave(sender As Object, e As EventArgs) Handles NavigationLabel.MouseLeave
        BackgroundImage = My.Resources.BetterGradientBlueButton1
    End Sub

End Class
End Namespace
