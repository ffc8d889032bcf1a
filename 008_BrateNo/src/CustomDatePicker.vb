' A user control that pairs a text box with a calendar picture and turns typed entries into
' short-date text. Entries can be full dates, bare digit strings, or keywords such as "T" or "SOM"
' with an optional +/- offset. Enter or leaving the box runs SetDate, which expands keywords and
' digits and passes the result to DateMath to apply the offset. Space or a click on the picture
' opens a calendar popup, and a date picked there is written back into the box. The box text is
' the only stored value, and every date property re-reads it; only the time of day is kept apart
' in _timeOfDay.
Namespace BrateNo
Public Class CustomDatePicker

    ''' <summary>
    ''' Forwarded to the inner text box, so designer-set or bound text lands in the visible box
    ''' without being parsed.
    ''' </summary>
    <System.ComponentModel.Browsable(True)> _
    <System.ComponentModel.DefaultValue("")> _
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Visible)> _
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Always)> _
    <System.ComponentModel.Bindable(True)> _
    Public Overrides Property Text As String
        Get
            Return DateTextBox.Text
        End Get
        Set(value As String)
            DateTextBox.Text = value
        End Set
    End Property


    ''' <summary>
    ''' Colors only the inner text box, not the control's own surface.
    ''' </summary>
    <System.ComponentModel.Browsable(True)> _
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Visible)> _
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Always)> _
    Public Overrides Property BackColor As Color
        Get
            Return DateTextBox.BackColor
        End Get
        Set(value As Color)
            DateTextBox.BackColor = value
        End Set
    End Property

    ''' <summary>
    ''' Parsed with the current culture on every read, keeping any typed time part, unlike DateOnly;
    ''' empty or unparseable text gives Nothing.
    ''' </summary>
    Public ReadOnly Property DateValue As Date?
        Get
            If IsDate(DateTextBox.Text) Then
                Return CDate(DateTextBox.Text)
            Else
                Return Nothing
            End If
        End Get
    End Property

    Public ReadOnly Property HasDate As Boolean
        Get
            Return IsDate(DateTextBox.Text)
        End Get
    End Property

    ''' <summary>
    ''' The date in the box at the time of day it was given (the box shows the date alone), or Nothing
    ''' when it holds none; setting Nothing clears the box.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    Public Property [Date] As Date?
        Get
            If Not HasDate Then Return Nothing
            ' The box holds only a date, so the time comes from _timeOfDay.
            Return DateOnly.Value.Add(_timeOfDay)
        End Get
        Set(value As Date?)
            If value.HasValue Then
                DateTextBox.Text = value.Value.ToShortDateString
                _timeOfDay = value.Value.TimeOfDay
            Else
                ' Clearing leaves _timeOfDay as it was.
                DateTextBox.Text = ""
            End If
        End Set
    End Property

    ''' <summary>
    ''' Changed only by the Date setter, so a hand-typed date is returned at the last time assigned
    ''' through Date, or midnight if Date was never set.
    ''' </summary>
    Private _timeOfDay As TimeSpan

    ''' <summary>
    ''' The date without its time of day.
    ''' </summary>
    Public ReadOnly Property DateOnly As Date?
        Get
            If HasDate Then
                Return CDate(DateTextBox.Text).Date
            Else
                Return Nothing
            End If
        End Get
    End Property

    ''' <summary>
    ''' What an empty box is filled with when the control loads, in any form the box accepts ("T" for
    ''' today, a date, "SOM"...). Nothing leaves the box empty.
    ''' </summary>
    Public Property DefaultDate As String

    Private Sub DateTextBox_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTextBox.GotFocus
        ' Selecting everything lets the next keystrokes replace the old entry.
        DateTextBox.SelectAll()
    End Sub

    Private Sub DateTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DateTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Handled is True only when SetDate expanded a keyword or digit entry; reselecting
            ' lets the next entry overwrite the result.
            e.Handled = SetDate()
            DateTextBox.SelectAll()
        Else
            If e.KeyCode = Keys.Space Then
                ' Stops the space from being typed into the box while the popup opens.
                e.SuppressKeyPress = True
                _popup.Show()
                _showingPopup = True
            End If
        End If
    End Sub


    ''' <summary>
    ''' Returns True only when a keyword or digit entry was expanded; blank text, already-valid
    ''' dates and failed entries all return False.
    ''' </summary>
    Private Function SetDate() As Boolean
        If DateTextBox.Text.Trim = "" Then
            DateTextBox.Text = ""
            Return False
        Else
            If IsDate(DateTextBox.Text) Then
                DateTextBox.Text = CDate(DateTextBox.Text).ToShortDateString
                Return False
            Else
                Dim DateText As String
                Dim ON_OFF As String
                Dim OffSet As String
                Dim Pos As Integer
                Dim TempDate As String
                Dim datePart As String

                DateText = DateTextBox.Text
                ' "-" is searched before "+", so "T-3" splits into "T", "-" and "3", and "SOM+1"
                ' into "SOM", "+" and "1".
                Pos = DateText.IndexOf("-")
                ON_OFF = ""
                OffSet = ""
                datePart = ""
                If Pos <> -1 Then
                    ON_OFF = "-"
                Else
                    Pos = DateText.IndexOf("+")
                    If Pos <> -1 Then
                        ON_OFF = "+"
                    End If
                End If
                If Pos <> -1 Then
                    DateText = DateText.Substring(0, Pos)
                    If DateTextBox.Text.Length > Pos Then
                        OffSet = DateTextBox.Text.Substring(Pos + 1)
                    Else
                        ON_OFF = ""
                    End If
                End If

                ' Keywords match in any case, and each one sets the unit DateMath uses for the
                ' offset: D days, W weeks, M months, Y years.
                Select Case DateText.ToUpper
                    Case "T", "TODAY"
                        DateTextBox.Text = Now.ToShortDateString
                        datePart = "D"
                    Case "Y", "YESTERDAY"
                        DateTextBox.Text = Now.AddDays(-1).ToShortDateString
                        datePart = "D"
                    Case "SUN"
                        ' Steps back by today's weekday number (Sunday is 0), so on a Wednesday
                        ' "MON" is 1 - 3 = -2 days, which is this week's Monday.
                        DateTextBox.Text = Now.AddDays(0 - Now.DayOfWeek).ToShortDateString
                        datePart = "D"
                    Case "MON"
                        DateTextBox.Text = Now.AddDays(1 - Now.DayOfWeek).ToShortDateString
                        datePart = "D"
                    Case "TUE"
                        DateTextBox.Text = Now.AddDays(2 - Now.DayOfWeek).ToShortDateString
                        datePart = "D"
                    Case "WED"
                        DateTextBox.Text = Now.AddDays(3 - Now.DayOfWeek).ToShortDateString
                        datePart = "D"
                    Case "THU"
                        DateTextBox.Text = Now.AddDays(4 - Now.DayOfWeek).ToShortDateString
                        datePart = "D"
                    Case "FRI"
                        DateTextBox.Text = Now.AddDays(5 - Now.DayOfWeek).ToShortDateString
                        datePart = "D"
                    Case "SAT"
                        DateTextBox.Text = Now.AddDays(6 - Now.DayOfWeek).ToShortDateString
                        datePart = "D"
                    Case "SOY"
                        ' Built as month/day/year text, which is later parsed under the current
                        ' culture when passed to DateMath.
                        DateTextBox.Text = "1/1/" + Now.Year.ToString
                        datePart = "Y"
                    Case "EOY"
                        DateTextBox.Text = "12/31/" + Now.Year.ToString
                        datePart = "Y"
                    Case "SOW"
                        DateTextBox.Text = DateExtensions.getBeginningOfWeek(Now).ToShortDateString
                        datePart = "W"
                    Case "EOW"
                        DateTextBox.Text = DateExtensions.getEndOfWeek(Now).ToShortDateString
                        datePart = "W"
                    Case "SOM"
                        DateTextBox.Text = DateExtensions.getBeginningOfMonth(Now).ToShortDateString
                        datePart = "M"
                    Case "EOM"
                        DateTextBox.Text = DateExtensions.getEndOfMonth(Now).ToShortDateString
                        datePart = "M"
                    Case Else
                        TempDate = ""
                        ' Digit entries are read as MMDD in the current year, MMDDYY or MMDDYYYY;
                        ' "0315" becomes "03/15/" and the year. Any other length leaves TempDate
                        ' empty, so it fails IsDate and the box is cleared with a beep.
                        If Len(DateText) = 4 Then
                            TempDate = Mid$(DateText, 1, 2) & "/" & Mid$(DateText, 3, 2) & "/" & Str$(Year(Today))
                        Else
                            If Len(DateText) = 6 Then
                                TempDate = Mid$(DateText, 1, 2) & "/" & Mid$(DateText, 3, 2) & "/" & Mid$(DateText, 5, 2)
                            Else
                                If Len(DateText) = 8 Then
                                    TempDate = Mid$(DateText, 1, 2) & "/" & Mid$(DateText, 3, 2) & "/" & Mid$(DateText, 5, 4)
                                End If
                            End If
                        End If
                        If IsDate(TempDate) Then
                            DateTextBox.Text = CType(TempDate, Date).ToShortDateString
                        Else
                            DateTextBox.Text = ""
                            Beep()
                        End If
                End Select

                ' A digit entry has an empty datePart, so DateMath returns it without adding any
                ' offset.
                If DateTextBox.Text <> "" Then
                    DateTextBox.Text = DateMath(DateTextBox.Text, ON_OFF, OffSet, datePart)
                    Return True
                Else
                    Return False
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' The string argument is converted to a Date on the way in. The date is returned unchanged
    ''' when the offset isn't numeric, the operator isn't + or -, or datePart is empty, so "T+"
    ''' gives today.
    ''' </summary>
    Private Function DateMath(ByVal dateValue As Date, ByVal operatorType As String, ByVal dateOffset As String, ByVal datePart As String) As String
        If Not IsNumeric(dateOffset) OrElse Not IsDate(dateValue) OrElse Not ((operatorType = "+") Or (operatorType = "-")) OrElse datePart = "" Then
            Return dateValue.ToShortDateString
        End If
        If operatorType = "-" Then
            ' A minus operator is applied by negating the offset, so "T-3" adds -3 days.
            dateOffset = CInt(dateOffset) * -1
        End If
        Select Case datePart.ToUpper
            Case "D"
                Return dateValue.AddDays(dateOffset).ToShortDateString
            Case "W"
                ' A week offset is seven days per unit, so "SOW+2" lands 14 days after the SOW
                ' date.
                Return (dateValue.AddDays(CDbl(dateOffset) * 7)).ToShortDateString
            Case "M"
                Return (dateValue.AddMonths(CType(dateOffset, Integer))).ToShortDateString
            Case "Y"
                Return (dateValue.AddYears(CInt(dateOffset))).ToShortDateString
            Case Else
                Return dateValue.AddDays(dateOffset).ToShortDateString
        End Select
    End Function

    ''' <summary>
    ''' Closes the popup before normalizing, so leaving the box never leaves it open.
    ''' </summary>
    Private Sub CheckDate()
        If _showingPopup Then
            _popup.Close()
            _showingPopup = False
        End If
        SetDate()
    End Sub
    Private Sub CalendarPictureBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CalendarPictureBox.Click
        ' Toggles the popup, using _showingPopup because both Space and this click can open it.
        If _showingPopup Then
            _popup.Close()
            _showingPopup = False
        Else
            _popup.Show()
            _showingPopup = True
        End If
    End Sub
    Private Sub ClosePopup()
        If _showingPopup Then
            _popup.Close()
            _showingPopup = False
        End If
    End Sub
    Protected WithEvents _popup As Popup
    ''' <summary>
    ''' Tracks the popup state itself; set on every Show and cleared on every Close in this class.
    ''' </summary>
    Dim _showingPopup As Boolean = False
    ''' <summary>
    ''' Public, so callers can reach the calendar shown in the popup.
    ''' </summary>
    Public _calendarControl As New CalendarControl
    Private Sub CustomDatePicker_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The popup is created here, so the handlers that show or close it depend on Load having
        ' run first.
        _popup = New Popup(_calendarControl, CalendarPictureBox)
        ' DefaultDate only fills an empty box and goes through SetDate, so keyword values such as
        ' "T" are expanded on load.
        If DateTextBox.Text = "" AndAlso Not String.IsNullOrEmpty(DefaultDate) Then
            DateTextBox.Text = DefaultDate
            SetDate()
        End If
        AddHandler _calendarControl.DateSelected, AddressOf CalendarControl_DateSelected
    End Sub
    Private Sub PopupDown(ByVal Sender As Object, ByVal e As EventArgs) Handles _popup.DropDown
    End Sub
    Private Sub PopupClosed(ByVal Sender As Object, ByVal e As EventArgs) Handles _popup.DropDownClosed
    End Sub
    Private Sub CalendarControl_DateSelected(ByVal startDate As Date, ByVal endDate As Date)
        ' Only the start of the selected range is kept; endDate is ignored.
        DateTextBox.Text = startDate.ToShortDateString
        ClosePopup()
    End Sub

    Private Sub DateTextBox_LostFocus(sender As System.Object, e As System.EventArgs) Handles DateTextBox.LostFocus
        ' Leaving the box normalizes its text just as Enter does, but the result is discarded.
        CheckDate()
    End Sub

    Private Sub DateTextBox_Resize(sender As System.Object, e As System.EventArgs) Handles DateTextBox.Resize
        ' The control takes the text box's height, and the picture is centered vertically in it.
        Me.Height = DateTextBox.Height
        If Me.Height > CalendarPictureBox.Height Then
            ' With a 25-pixel box and a 16-pixel picture, Top is Floor(9 / 2) = 4; a picture as
            ' tall as the box or taller sits at 0.
            CalendarPictureBox.Top = CInt(Math.Floor(CDbl(CDec(DateTextBox.Height - CalendarPictureBox.Height)) / 2))
        Else
            CalendarPictureBox.Top = 0
        End If
    End Sub

End Class
End Namespace
