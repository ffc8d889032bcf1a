Namespace BrateNo.Common.Core
Public Module DateHelper

    Private Const default_filter_start_time As String = "12:00 AM"

    ''' <summary>
    ''' Puts the time of day onto the date part of beginDate. A blank beginTime uses defaultTime,
    ''' while an unparseable beginTime falls back to 12:00 AM, not to defaultTime. With
    ''' useLongTimeFormat False, seconds are dropped: in en-US, "3:45:30 PM" gives beginDate 3:45
    ''' PM, whereas True keeps 3:45:30 PM.
    ''' </summary>
    Public Function FormatDateForQuery(beginDate As Date, beginTime As String, useLongTimeFormat As Boolean, defaultTime As String, fallbackDateTime As String) As Date
        Dim validTime As String

        If Not String.IsNullOrWhiteSpace(beginTime) Then
            If useLongTimeFormat Then
                Try
                    validTime = TimeValue(beginTime).ToLongTimeString
                Catch ex As Exception
                    validTime = String.Empty
                End Try

                validTime = _CheckAndReturnValidTimeString(validTime, default_filter_start_time)
            Else
                Try
                    validTime = TimeValue(beginTime).ToShortTimeString
                Catch ex As Exception
                    validTime = String.Empty
                End Try

                validTime = _CheckAndReturnValidTimeString(validTime, default_filter_start_time)
            End If
        Else
            validTime = defaultTime
        End If

        Dim validDateTime = DateTime.MinValue
        ' defaultTime is validated only here. If it does not parse, the result is
        ' CDate(fallbackDateTime), which throws InvalidCastException when that text is not a date.
        If DateTime.TryParse(validTime, validDateTime) Then
            If useLongTimeFormat Then
                ' The date is turned into text and parsed back, so both steps depend on the same
                ' current culture.
                Return CDate(String.Format("{0} {1}", beginDate.ToShortDateString(), DateTime.Parse(validTime).ToLongTimeString))
            Else
                Return CDate(String.Format("{0} {1}", beginDate.ToShortDateString(), DateTime.Parse(validTime).ToLongTimeString))
            End If
        Else
            Return CDate(fallbackDateTime)
        End If
    End Function

    ''' <summary>
    ''' Adds or subtracts days, months or years from a given date value.
    ''' </summary>
    ''' <param name="dateValue">Required. Date to be added to or subtracted from.</param>
    ''' <param name="operatorType">
    ''' Required. Operator defined to indicate how to handle
    ''' the value submitted in the DateOffset parameter.
    ''' </param>
    ''' <param name="dateOffset">Required. Value to add to or subtract from the DateValue.</param>
    ''' <param name="datePart">
    ''' Required. Code for the type of value to add to or subtract from
    ''' the DateValue.
    ''' </param>
    ''' <returns>Date string if the date arguments are numeric and valid.</returns>
    ''' <remarks>
    ''' Contains a datepart interval that will be used to create a date from itself.  Valid values are those outlined in this application's dateMath DB function -- y/m/d/w.
    ''' This function is meant to produce the same results you would get using the DateAdd function
    ''' except that this function handles problems that sometimes arise from the way DateAdd
    ''' works and your testing will reveal that these two functions are not always in agreement.
    ''' </remarks>
    Public Function DateMath(dateValue As Date, operatorType As String, dateOffset As String, datePart As String) As String
        ' Unchanged input comes back as a short date string when the offset is not numeric, the
        ' operator is not + or -, or datePart is empty; in VB, Nothing equals "".
        If Not IsNumeric(dateOffset) OrElse Not IsDate(dateValue) OrElse (operatorType <> "+" And operatorType <> "-") OrElse datePart = "" Then
            Return CDate(dateValue).ToShortDateString()
        End If

        ' The offset multiplier indicates whether we are adding to or subtracting from originalDateString
        If (operatorType = "-") Then
            ' Only the "-" path rounds through CInt, which rounds half to even. "-" with "2.5"
            ' subtracts 2 days, while "+" with "2.5" days adds 2.5 and the time is then dropped.
            dateOffset = CInt(dateOffset) * -1
        End If

        Dim newDate As Date
        Dim pDatePart = datePart.ToUpper
        Select Case pDatePart
            Case "D"
                newDate = CDate(dateValue).AddDays(CDbl(dateOffset))
                Return newDate.ToShortDateString
            Case "W"
                newDate = CDate(dateValue).AddDays(CInt(dateOffset) * 7)
                Return newDate.ToShortDateString
            Case "M"
                ' A month-end date stays at month end. For example, Jan 31 + 1 month goes to Feb
                ' 1, then Mar 1, then back to Feb 28 or 29. Feb 28 of a non-leap year + 1 month
                ' gives Mar 31, where AddMonths alone gives Mar 28.
                If CDate(dateValue).Day = DateTime.DaysInMonth(CDate(dateValue).Year, CDate(dateValue).Month) Then
                    newDate = CDate(dateValue).AddDays(1)
                    newDate = newDate.AddMonths(dateOffset)
                    newDate = newDate.AddDays(-1)
                    Return newDate.ToShortDateString()
                Else
                    newDate = CDate(dateValue).AddMonths(dateOffset)
                    Return newDate.ToShortDateString()
                End If
            Case "Y"
                newDate = CDate(dateValue).AddYears(dateOffset)
                Return newDate.ToShortDateString
            ' An unrecognized datePart is treated as days.
            Case Else
                newDate = CDate(dateValue).AddDays(CDbl(dateOffset))
                Return newDate.ToShortDateString
        End Select
    End Function

    Private Function _CheckAndReturnValidTimeString(timeString As String, defaultTime As String) As String
        ' Check to see if the supplied child time is a valid time
        If String.IsNullOrWhiteSpace(timeString) OrElse Not (IsDate(String.Format("1/1/2000 {0}", timeString))) Then
            timeString = defaultTime
        End If
        Return timeString
    End Function

End Module
End Namespace
