' Code-behind for a dialog that picks which reference value a stamp shows: document number, record
' date and, when the document service reports any auto-book, book and page. Changing the stamp
' type or the document sequence re-runs one check. That check disables OK and shows a warning when
' book or page is chosen without an auto-book instrument. OK and Cancel are passed to the host as
' events.
Imports System.Windows
Imports System.Windows.Controls
Imports BrateNo.eRecording.UI
Namespace BrateNo
Public Class UserReferenceAnnotationDetails

    Public Event OKClicked()
    Public Event CancelClicked()
    Public Property TagList As List(Of TextStampTag)
    
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _PopulateStampTypes()

    End Sub

    Private Sub OKButton_Click(sender As Object, e As RoutedEventArgs) Handles OKButton.Click
        RaiseEvent OKClicked()
    End Sub

    Private Sub CancelButton_Click(sender As Object, e As RoutedEventArgs) Handles CancelButton.Click
        RaiseEvent CancelClicked()
    End Sub

    Private Sub AnnotationDetails_KeyDown(sender As Object, e As System.Windows.Input.KeyEventArgs) Handles Me.KeyDown
        Select Case e.Key
            Case Input.Key.Enter
                OKButton.Focus()
                ' Enter first moves focus to OK. It raises OKClicked only when the auto-book check
                ' has left the button enabled.
                If OKButton.IsEnabled Then RaiseEvent OKClicked()

        End Select
    End Sub

    Private Sub CancelButton_KeyDown(sender As Object, e As Input.KeyEventArgs) Handles CancelButton.KeyDown
        If e.Key = Input.Key.Tab Then
            StampTypeComboBox.Focus()
        End If
        ' Every key pressed on the Cancel button is marked handled. Tab is sent back to the stamp
        ' type combo box, so focus cycles around the dialog.
        e.Handled = True
    End Sub

    Private Sub _PopulateStampTypes()
        Dim DocService As New Services.DocumentService(modMain.SqlConnectionString)
        Dim Items As New List(Of NameValuePair)
        Items.Add(New NameValuePair("Document Number", "DocNum"))
        Items.Add(New NameValuePair("Record Date", "Date"))
        If DocService.HasAnyAutoBook() Then
            Items.Add(New NameValuePair(BookLabel, "Book"))
            Items.Add(New NameValuePair("Page", "Page"))
        End If
        StampTypeComboBox.ItemsSource = Items
        StampTypeComboBox.DisplayMemberPath = "Name"
        StampTypeComboBox.SelectedValuePath = "Value"
        ' Selecting the first item raises SelectionChanged, which runs CheckAutoBook for Document
        ' Number and so starts with OK enabled.
        StampTypeComboBox.SelectedIndex = 0
    End Sub

    Private Sub StampTypeComboBox_SelectionChanged(sender As Object, e As SelectionChangedEventArgs) Handles StampTypeComboBox.SelectionChanged
        CheckAutoBook()
    End Sub

    Private Sub DocumentSequenceComboBox_SelectionChanged(sender As Object, e As SelectionChangedEventArgs) Handles DocumentSequenceComboBox.SelectionChanged
        CheckAutoBook()
    End Sub

    Private Sub CheckAutoBook()
        ' Only book and page need the instrument lookup. Any other value falls through and
        ' re-enables OK.
        If StampTypeComboBox.SelectedValue = "Book" Or StampTypeComboBox.SelectedValue = "Page" Then
            Dim Service As New Services.InstrumentService(modMain.SqlConnectionString)
            Dim DocBinding As DocumentBinding = DocumentSequenceComboBox.SelectedItem
            ' Having no document selected is treated the same as an instrument that does not use
            ' auto-book.
            If DocBinding Is Nothing OrElse Service.DoesInstrumentUseAutoBook(DocBinding.InstrumentID) = False Then
                BookPageInvalidLabel.Visibility = Windows.Visibility.Visible
                OKButton.IsEnabled = False
                Exit Sub
            End If
        End If
        BookPageInvalidLabel.Visibility = Windows.Visibility.Collapsed
        OKButton.IsEnabled = True
    End Sub
End Class
End Namespace
