' Stand-in for Telerik's WPF controls (Telerik.Windows.Controls) as the VB code names them: the grid view is the
' framework's WPF DataGrid, the date-time picker a WPF DatePicker that also keeps the time of its date, the masked
' text box a TextBox. The XAML namespace maps to these types. WPF does not run here.

<Assembly: System.Windows.Markup.XmlnsDefinition("http://schemas.telerik.com/2008/xaml/presentation", "Telerik.Windows.Controls")>

Namespace Telerik.Windows.Controls

    Public Class RadGridView
        Inherits System.Windows.Controls.DataGrid
    End Class

    Public Enum DateTimePickerFormat
        [Short]
        [Long]
    End Enum

    Public Enum InputMode
        DatePicker
        TimePicker
        DateTimePicker
    End Enum

    Public Class RadDateTimePicker
        Inherits System.Windows.Controls.DatePicker

        Public Event SelectionChanged As System.Windows.Controls.SelectionChangedEventHandler

        Public Property InputMode As InputMode = InputMode.DateTimePicker
        Public Property DisplayFormat As DateTimePickerFormat = DateTimePickerFormat.Short

        ' The time of the selected date; a time set on no date is taken on today.
        Public Property SelectedTime As TimeSpan?
            Get
                If SelectedDate Is Nothing Then Return Nothing
                Return SelectedDate.Value.TimeOfDay
            End Get
            Set(value As TimeSpan?)
                If value Is Nothing Then
                    SelectedDate = Nothing
                Else
                    SelectedDate = If(SelectedDate, Date.Today).Date + value.Value
                End If
            End Set
        End Property

        Protected Overrides Sub OnSelectedDateChanged(e As System.Windows.Controls.SelectionChangedEventArgs)
            MyBase.OnSelectedDateChanged(e)
            RaiseEvent SelectionChanged(Me, e)
        End Sub
    End Class

    Public Class RadMaskedTextBox
        Inherits System.Windows.Controls.TextBox
    End Class

End Namespace
