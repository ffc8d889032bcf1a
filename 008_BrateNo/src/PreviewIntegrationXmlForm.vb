Namespace BrateNo
''' <summary>
''' This form displays the XML that would be sent to the Integration Service
''' </summary>
Public Class PreviewIntegrationXmlForm

  ''' <summary>
  ''' The xml listing
  ''' </summary>
  Public Property XmlListing As String

  ''' <summary>
  ''' Close the form
  ''' </summary>
  Private Sub OkButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkButton.Click
    Me.Close()
  End Sub

  ''' <summary>
  ''' Display the xml
  ''' </summary>
  Private Sub PreviewIntegrationXmlForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
    ' The listing is copied only once, at load, so it must be set before the form is shown. Later
    ' changes are not displayed.
    Me.XmlTextBox.Text = XmlListing
  End Sub
End Class
End Namespace
