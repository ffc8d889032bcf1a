''' <summary>
''' The date box frmExport places for the validated date and the range ends: a text box that
''' takes a typed date and hands it back as Date. DefaultDate "t" fills in today's date while the
''' box is empty.
''' </summary>
Public Class CustomDatePicker
    Inherits UserControl

    Private WithEvents DateTextBox As New TextBox

    Public Sub New()
        DateTextBox.Dock = DockStyle.Fill
        Me.Controls.Add(DateTextBox)
    End Sub

    Public Property DefaultDate As String

    Public Overrides Property Text As String
        Get
            Return DateTextBox.Text
        End Get
        Set(value As String)
            DateTextBox.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Nothing while the text is not a date; setting Nothing clears the box.
    ''' </summary>
    Public Property [Date] As Date?
        Get
            If IsDate(DateTextBox.Text) Then
                Return CDate(DateTextBox.Text)
            Else
                Return Nothing
            End If
        End Get
        Set(value As Date?)
            If value.HasValue Then
                DateTextBox.Text = value.Value.ToShortDateString
            Else
                DateTextBox.Text = ""
            End If
        End Set
    End Property

    Private Sub CustomDatePicker_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If DateTextBox.Text.Trim = "" AndAlso LCase(DefaultDate) = "t" Then
            DateTextBox.Text = Today.ToShortDateString
        End If
    End Sub

    Private Sub DateTextBox_LostFocus(sender As Object, e As EventArgs) Handles DateTextBox.LostFocus
        If IsDate(DateTextBox.Text) Then
            DateTextBox.Text = CDate(DateTextBox.Text).ToShortDateString
        End If
    End Sub

    Private Sub DateTextBox_Resize(sender As Object, e As EventArgs) Handles DateTextBox.Resize
        Me.Height = DateTextBox.Height
    End Sub

End Class
