Imports System.Text.RegularExpressions
Imports BrateNo.Common.Core.Extensions

Namespace BrateNo.Common.Core
''' <summary>
''' Stateless helpers. Date keywords read the system clock, and parsing and output of dates, times
''' and currency follow the current culture.
''' </summary>
Public Module FormatHelpers

#Region "Constants"

    Const PREFIX_DATE_MATH_PLUS = "+"
    Const PREFIX_DATE_MATH_MINUS = "-"
    Const KEYWORD_TODAY = "T"
    Const KEYWORD_TODAY_FULL = "TODAY"
    Const KEYWORD_YESTERDAY = "Y"
    Const KEYWORD_YESTERDAY_FULL = "YESTERDAY"
    Const KEYWORD_SUNDAY = "SUN"
    Const KEYWORD_MONDAY = "MON"
    Const KEYWORD_TUESDAY = "TUE"
    Const KEYWORD_WEDNESDAY = "WED"
    Const KEYWORD_THURSDAY = "THU"
    Const KEYWORD_FRIDAY = "FRI"
    Const KEYWORD_SATURDAY = "SAT"
    Const KEYWORD_START_OF_YEAR = "SOY"
    Const KEYWORD_END_OF_YEAR = "EOY"
    Const KEYWORD_START_OF_WEEK = "SOW"
    Const KEYWORD_END_OF_WEEK = "EOW"
    Const KEYWORD_START_OF_MONTH = "SOM"
    Const KEYWORD_END_OF_MONTH = "EOM"
    ''' <summary>
    ''' TYPE_YEAR shares the value "Y" with KEYWORD_YESTERDAY but plays a different role. Keywords
    ''' are matched against the input; the TYPE values are only passed to DateHelper.DateMath as the
    ''' unit.
    ''' </summary>
    Const TYPE_DAY = "D"
    Const TYPE_MONTH = "M"
    Const TYPE_YEAR = "Y"
    Const TYPE_WEEK = "W"

#End Region

#Region "Functions"

    ''' <summary>
    ''' Takes an incoming date string (and parses out the basic date string information (i.e. without date math)
    ''' and then performs the date math additions/subtractions as needed.
    ''' </summary>
    ''' <param name="stringToFormat">The incoming date string (i.e. "T-2")</param>
    ''' <returns>The formatted date string if the input date math is valid and will return an empty string if the input date math is invalid US format</returns>
    ''' <remarks>Date math allows for various unit calculations to a particular date like yesterday/today/tomorrow or start-of-year,
    ''' end-of-month. Calculations may also be added or subtracted from base date by appending the postive/negative amount to the
    ''' specified unit. (i.e. "Y-2")</remarks>
    Function AutoFormatDate(stringToFormat As String) As String
        ' stringToFormat must not be Nothing, because IndexOf is called on it without a check.
        Dim autoString As String = stringToFormat
        Dim basicDateString As String
        Dim prefix As String = String.Empty
        Dim suffix As String = String.Empty
        Dim formatType As String = String.Empty

#Region "Check for Adds/Subtracts"

        'look for minus char first and take the text after minus char
        Dim indexSign As Integer = autoString.IndexOf(PREFIX_DATE_MATH_MINUS, StringComparison.Ordinal)

        If indexSign <> -1 Then
            prefix = PREFIX_DATE_MATH_MINUS
        Else
            'if index = -1 and the minus char is not found,
            'search for plus char and take the text after plus char
            indexSign = autoString.IndexOf(PREFIX_DATE_MATH_PLUS, StringComparison.Ordinal)
            If indexSign <> -1 Then
                prefix = PREFIX_DATE_MATH_PLUS
            End If
        End If

        'found minus or plus sign
        If indexSign <> -1 Then
            ' The text is split at the first sign found, and minus takes precedence when both
            ' appear. "T-2" leaves "T" to match as the keyword, "2" as suffix and "-" as prefix.
            ' With no sign, prefix and suffix stay empty.
            autoString = autoString.Substring(0, indexSign)
            suffix = stringToFormat.Substring(indexSign + 1)
        End If

#End Region

#Region "String/Numeric/Date Only"

        ' ToUpper makes the keywords case-insensitive. Each case also sets the unit handed to
        ' DateHelper.DateMath: D for the day keywords, Y for SOY and EOY, W for SOW and EOW, M for
        ' SOM and EOM.
        Select Case autoString.ToUpper()
            Case KEYWORD_TODAY, KEYWORD_TODAY_FULL
                ' ToShortDateString drops the time of day from Now and writes the date in the
                ' current culture's short date pattern.
                basicDateString = Now.ToShortDateString
                formatType = TYPE_DAY
            Case KEYWORD_YESTERDAY, KEYWORD_YESTERDAY_FULL
                basicDateString = Now.AddDays(-1).ToShortDateString
                formatType = TYPE_DAY
            Case KEYWORD_SUNDAY 'Start of Week
                ' DayOfWeek counts Sunday as 0, so each weekday keyword lands inside the current
                ' Sunday-to-Saturday week. On a Wednesday (3), SUN is 3 days back and SAT 3 days
                ' ahead, never a day of the next week.
                basicDateString = Now.AddDays(-Now.DayOfWeek).ToShortDateString
                formatType = TYPE_DAY
            Case KEYWORD_MONDAY
                basicDateString = Now.AddDays(1 - Now.DayOfWeek).ToShortDateString
                formatType = TYPE_DAY
            Case KEYWORD_TUESDAY
                basicDateString = Now.AddDays(2 - Now.DayOfWeek).ToShortDateString
                formatType = TYPE_DAY
            Case KEYWORD_WEDNESDAY
                basicDateString = Now.AddDays(3 - Now.DayOfWeek).ToShortDateString
                formatType = TYPE_DAY
            Case KEYWORD_THURSDAY
                basicDateString = Now.AddDays((4 - Now.DayOfWeek)).ToShortDateString
                formatType = TYPE_DAY
            Case KEYWORD_FRIDAY
                basicDateString = Now.AddDays(5 - Now.DayOfWeek).ToShortDateString
                formatType = TYPE_DAY
            Case KEYWORD_SATURDAY
                basicDateString = Now.AddDays(6 - Now.DayOfWeek).ToShortDateString
                formatType = TYPE_DAY
            Case KEYWORD_START_OF_YEAR
                ' SOY and EOY are built as month-first text and, unlike the other keywords, are
                ' not run through ToShortDateString here.
                basicDateString = "1/1/" & Now.Year.ToString
                formatType = TYPE_YEAR
            Case KEYWORD_END_OF_YEAR 'EOY
                basicDateString = "12/31/" & Now.Year.ToString
                formatType = TYPE_YEAR
            Case KEYWORD_START_OF_WEEK 'SOW
                basicDateString = Today.BeginningOfWeek.ToShortDateString
                formatType = TYPE_WEEK
            Case KEYWORD_END_OF_WEEK 'EOW
                basicDateString = Today.EndOfWeek.ToShortDateString
                formatType = TYPE_WEEK
            Case KEYWORD_START_OF_MONTH 'SOM
                basicDateString = Today.BeginningOfMonth.ToShortDateString
                formatType = TYPE_MONTH
            Case KEYWORD_END_OF_MONTH 'EOM
                basicDateString = Today.EndOfMonth.ToShortDateString
                formatType = TYPE_MONTH
            Case Else
                Dim formattedDate As String = String.Empty

                ' Digit-only entries are read month first: "0704" becomes 07/04 of the current
                ' year, "070424" becomes 07/04/24 and "07042024" becomes 07/04/2024. Any other
                ' length leaves formattedDate empty, so the result is empty. Str$ puts a leading
                ' space before the positive year.
                If Len(autoString) = 4 Then
                    formattedDate = Mid(autoString, 1, 2) & "/" & Mid(autoString, 3, 2) & "/" & Str$(Year(Today()))
                ElseIf Len(autoString) = 6 Then
                    formattedDate = Mid(autoString, 1, 2) & "/" & Mid(autoString, 3, 2) & "/" & Mid(autoString, 5, 2)
                ElseIf Len(autoString) = 8 Then
                    formattedDate = Mid(autoString, 1, 2) & "/" & Mid(autoString, 3, 2) & "/" & Mid(autoString, 5, 4)
                End If

                ' IsDate and CDate parse with the current culture, so the month-first reading
                ' holds only where that culture puts the month first. Text such as "1332" fails
                ' here and yields an empty string.
                If IsDate(formattedDate) Then
                    basicDateString = CDate(formattedDate).ToShortDateString
                Else
                    basicDateString = String.Empty
                End If
        End Select

#End Region

#Region "Do Math If Needed"

        'perform addition/substraction 
        If Not String.IsNullOrWhiteSpace(basicDateString) AndAlso IsDate(basicDateString) Then
            basicDateString = DateHelper.DateMath(CDate(basicDateString), prefix, suffix, formatType)
        End If

#End Region

        Return basicDateString
    End Function

    ''' <summary>
    ''' True 24 hour format into a standard time format
    ''' </summary>
    ''' <param name="timeToFormat">The time to be formatted.</param>
    ''' <param name="useLongTime">True to use long time format and return seconds, false returns short time format.</param>
    ''' <returns>The formatted time string if the input time is valid and will return an empty string if the input time is invalid US format</returns>
    Function AutoFormatTime(timeToFormat As String, useLongTime As Boolean) As String
        ' Nothing or empty input returns empty before any parsing.
        If String.IsNullOrEmpty(timeToFormat) Then Return String.Empty

        Dim formattedTime As String
        Dim hourString As String = ""
        Dim minuteString As String = ""
        Dim suffix As String = ""

        '********************************************************************************************************************
        'H(H):M(M) AM/PM   <-- normal use-case [default]
        '********************************************************************************************************************
        If useLongTime = False Then
            ' With only one of am or pm present, the other IndexOf returns -1, so the sum is the
            ' found index minus one: "3:21 PM" gives 5 + -1 = 4, which passes.
            If timeToFormat.IndexOf(":", StringComparison.Ordinal) > 0 And timeToFormat.IndexOf("am", StringComparison.OrdinalIgnoreCase) + timeToFormat.IndexOf("pm", StringComparison.OrdinalIgnoreCase) > 0 And timeToFormat.Length >= 7 Then

                ' Mid is 1-based, so IndexOf plus 2 starts just past the colon. "10:05 PM" gives
                ' hour "10", minute "05" and suffix "PM" from the last two characters.
                hourString = Left(timeToFormat, timeToFormat.IndexOf(":", StringComparison.Ordinal))
                minuteString = Mid(timeToFormat, timeToFormat.IndexOf(":", StringComparison.Ordinal) + 2, 2)
                suffix = Microsoft.VisualBasic.Right(timeToFormat, 2).ToUpper
            End If

            '----------------------------------------------------------------------------H-MM AM/PM----------------------------------------------------------------------------
            'example: 321
            If timeToFormat.Length = 3 Then
                hourString = Microsoft.VisualBasic.Left(timeToFormat, 1)
                minuteString = Microsoft.VisualBasic.Right(timeToFormat, 2)
            End If

            '----------------------------------------------------------------------------HH-MM AM/PM----------------------------------------------------------------------------
            'example: 1021
            If timeToFormat.Length = 4 And timeToFormat.IndexOf(":", StringComparison.Ordinal) < 0 Then
                ' "1021" gives hour 10 and minute 21. Length-4 text with a colon at index 1, such
                ' as "3:21", is handled by the next block; other length-4 text fits neither and
                ' ends up empty.
                hourString = Microsoft.VisualBasic.Left(timeToFormat, 2)
                minuteString = Microsoft.VisualBasic.Right(timeToFormat, 2)
            End If

            '----------------------------------------------------------------------------H:MM AM/PM----------------------------------------------------------------------------
            'example: 3:21
            If timeToFormat.Length = 4 And timeToFormat.IndexOf(":", StringComparison.Ordinal) = 1 Then
                hourString = Microsoft.VisualBasic.Left(timeToFormat, 1)
                minuteString = Microsoft.VisualBasic.Right(timeToFormat, 2)
            End If

            '----------------------------------------------------------------------------HH:MM AM/PM----------------------------------------------------------------------------
            'example: 12:06
            If timeToFormat.Length = 5 And timeToFormat.IndexOf(":", StringComparison.Ordinal) = 2 Then
                hourString = Microsoft.VisualBasic.Left(timeToFormat, 2)
                minuteString = Microsoft.VisualBasic.Right(timeToFormat, 2)
            End If

            '----------------------------------------------------------------------------FORMAT HOURS/MINUTES----------------------------------------------------------------------------
            'validate hours
            If hourString.Length = 2 And Microsoft.VisualBasic.Left(hourString, 1) = "0" Then
                'remove leading zero from hours
                hourString = Microsoft.VisualBasic.Right(hourString, 1)
            End If

            '----------------------------------------------------------------------------MULTIPLE VALIDATIONS----------------------------------------------------------------------------
            'VALIDATE HOURS, MINUTES
            If Microsoft.VisualBasic.Val(hourString) >= 1 And Microsoft.VisualBasic.Val(hourString) <= 12 And Microsoft.VisualBasic.Val(minuteString) >= 0 And Microsoft.VisualBasic.Val(minuteString) <= 59 Then
                If suffix = "" Then
                    ' Without am or pm, hours 6 to 11 become AM and 12 and 1 to 5 become PM. So
                    ' "0815" gives "8:15 AM", "321" gives "3:21 PM" and "1200" gives "12:00 PM".
                    If Microsoft.VisualBasic.Val(hourString) >= 6 And Microsoft.VisualBasic.Val(hourString) <= 11 Then
                        suffix = "AM" 'default is AM for morning
                    Else
                        suffix = "PM"
                    End If
                End If

                formattedTime = hourString & ":" & minuteString & " " & suffix

            Else
                formattedTime = ""
            End If
            '********************************************************************************************************************
        Else
            '********************************************************************************************************************
            'H(H):M(M):S(S) AM/PM   <-- only if useLongTime is true
            '********************************************************************************************************************
            Dim secondsString As String = ""

            '----------------------------------------------------------------------------HH:MM:SS AM/PM FORMAT OR H:MM:SS AM/PM ----------------------------------------------------------------------------
            If timeToFormat.IndexOf(":", StringComparison.Ordinal) > 0 And timeToFormat.IndexOf("am", StringComparison.OrdinalIgnoreCase) + timeToFormat.IndexOf("pm", StringComparison.OrdinalIgnoreCase) > 0 And timeToFormat.Length >= 7 And timeToFormat.Length < 10 Then

                suffix = Microsoft.VisualBasic.Right(timeToFormat, 2).ToUpper
                ' Inserting ":00" turns "3:21 PM" into "3:21:00 PM" and "10:05 AM" into "10:05:00
                ' AM". These are 10 and 11 characters long, so the next block, which needs at
                ' least 10, picks them up. This step must stay before it.
                timeToFormat = timeToFormat.Substring(0, (timeToFormat.Length()) - 3) & ":00 " & suffix
            End If
            '----------------------------------------------------------------------------END----------------------------------------------------------------------------

            If timeToFormat.LastIndexOf(":", StringComparison.Ordinal) > 0 And timeToFormat.IndexOf("am", StringComparison.OrdinalIgnoreCase) + timeToFormat.IndexOf("pm", StringComparison.OrdinalIgnoreCase) > 0 And timeToFormat.Length >= 10 Then

                suffix = Microsoft.VisualBasic.Right(timeToFormat, 2).ToUpper
                ' timeToFormat is shortened in place, so the length-7 and length-8 checks below
                ' also match the remaining "3:21:30" or "10:21:30" and assign the same hour,
                ' minute and seconds again.
                timeToFormat = timeToFormat.Substring(0, (timeToFormat.Length()) - 3)
                ' Once " PM" is cut off, the seconds are whatever follows the last colon and
                ' checkFirstFive is everything before it. For "10:05:30 PM" that gives "10:05:30",
                ' seconds "30", checkFirstFive "10:05", hour "10" and minute "05".
                secondsString = Microsoft.VisualBasic.Right(timeToFormat, timeToFormat.Length() - (timeToFormat.LastIndexOf(":", StringComparison.Ordinal) + 1))
                Dim checkFirstFive As String = timeToFormat.Substring(0, timeToFormat.Length() - (secondsString.Length() + 1))

                hourString = Microsoft.VisualBasic.Left(checkFirstFive, checkFirstFive.IndexOf(":", StringComparison.Ordinal))
                minuteString = Microsoft.VisualBasic.Mid(checkFirstFive, checkFirstFive.IndexOf(":", StringComparison.Ordinal) + 2, 2)

            End If

            '----------------------------------------------------------------------------H:MM:SS PM FORMAT----------------------------------------------------------------------------
            If timeToFormat.Length = 5 Then

                ' Five digits are read as H, MM and SS: "32130" gives hour 3, minute 21 and
                ' seconds 30. Six digits such as "102130" are read below as 10, 21 and 30.
                hourString = Microsoft.VisualBasic.Left(timeToFormat, 1)
                minuteString = Microsoft.VisualBasic.Mid(timeToFormat, 2, 2)
                secondsString = Microsoft.VisualBasic.Right(timeToFormat, 2)
            End If

            '--------------------------------------------------------------------------------HH:MM:SS PM
            If timeToFormat.Length = 6 And timeToFormat.IndexOf(":", StringComparison.Ordinal) < 0 Then

                hourString = Microsoft.VisualBasic.Left(timeToFormat, 2)
                minuteString = Microsoft.VisualBasic.Mid(timeToFormat, 3, 2)
                secondsString = Microsoft.VisualBasic.Right(timeToFormat, 2)
            End If

            '---------------------------------------------------------------------------------H:M:S PM 
            If timeToFormat.Length = 7 And timeToFormat.LastIndexOf(":", StringComparison.Ordinal) = 4 Then

                hourString = Microsoft.VisualBasic.Left(timeToFormat, 1)
                minuteString = Microsoft.VisualBasic.Mid(timeToFormat, 3, 2)
                secondsString = Microsoft.VisualBasic.Right(timeToFormat, 2)
            End If

            If timeToFormat.Length = 8 And timeToFormat.LastIndexOf(":", StringComparison.Ordinal) = 5 Then

                hourString = Microsoft.VisualBasic.Left(timeToFormat, 2)
                minuteString = Microsoft.VisualBasic.Mid(timeToFormat, 4, 2)
                secondsString = Microsoft.VisualBasic.Right(timeToFormat, 2)
            End If

            '----------------------------------------------------------------------------FORMAT HOURS/MINUTES----------------------------------------------------------------------------
            'validate hours
            If hourString.Length = 2 And Microsoft.VisualBasic.Left(hourString, 1) = "0" Then
                'remove leading zero from hour
                hourString = Microsoft.VisualBasic.Right(hourString, 1)
            End If

            '----------------------------------------------------------------------------MULTIPLE VALIDATIONS----------------------------------------------------------------------------
            'VALIDATE HOURS, MINUTES
            If Microsoft.VisualBasic.Val(hourString) >= 1 And Microsoft.VisualBasic.Val(hourString) <= 12 And Microsoft.VisualBasic.Val(minuteString) >= 0 And Microsoft.VisualBasic.Val(minuteString) <= 59 Then
                If suffix = "" Then
                    If Microsoft.VisualBasic.Val(hourString) >= 6 And Microsoft.VisualBasic.Val(hourString) <= 11 Then
                        suffix = "AM" 'default is AM for morning
                    Else
                        suffix = "PM"
                    End If
                End If

                ' Only hours and minutes are range-checked above; seconds are left to the IsDate
                ' test at the end.
                formattedTime = hourString & ":" & minuteString & ":" & secondsString & " " & suffix
            Else
                formattedTime = ""
            End If
        End If
        '----------------------------------------------------------------------------END----------------------------------------------------------------------------

        'validate that string is TIME
        If Not IsDate("1/1/2000" & " " & formattedTime) Then formattedTime = ""

        Return formattedTime
    End Function

    ''' <summary>
    ''' Formats the address as follows:
    ''' [NAME][NEWLINE]
    ''' [ADDRESS LINE 1][NEWLINE]
    ''' [ADDRESS LINE 2][NEWLINE]
    ''' [CITY], [STATE] [ZIPCODE]
    ''' </summary>
    Function FormatAddress(addressLine1 As String, addressLine2 As String, city As String, state As String, zipCode As String, Optional name As String = Nothing) As String
        Dim addressString As String = String.Empty

        'NAME
        If Not String.IsNullOrWhiteSpace(name) Then addressString = String.Format("{0}{1}", name, Environment.NewLine)

        'ADDRESS 1
        If Not String.IsNullOrWhiteSpace(addressLine1) Then addressString &= String.Format("{0}{1}", addressLine1, Environment.NewLine)

        'ADDRESS 2
        If Not String.IsNullOrWhiteSpace(addressLine2) Then addressString &= String.Format("{0}{1}", addressLine2, Environment.NewLine)

        'CITY, STATE ZIP
        If Not String.IsNullOrWhiteSpace(city) Then addressString &= String.Format("{0}", city)
        If Not String.IsNullOrWhiteSpace(state) Then addressString &= String.Format(", {0}", state)
        If Not String.IsNullOrWhiteSpace(zipCode) Then addressString &= String.Format(" {0}", zipCode)

        'TRIM LINE FEEDS FROM END
        Dim cleanThis() As Char = {CChar(vbCr), CChar(vbLf), CChar(vbCr)}
        ' TrimEnd removes the run of CR and LF characters left behind when city, state and zip are
        ' all blank, so the text never ends in a line break.
        addressString = addressString.TrimEnd(cleanThis)

        Return addressString
    End Function

    ''' <summary>
    ''' Formats the City, State and Zip as follows: [CITY], [STATE] [ZIP CODE]
    ''' </summary>
    Function FormatCityStateZip(city As String, state As String, zipCode As String) As String
        Dim cszString As String = String.Empty

        'CITY
        If Not String.IsNullOrWhiteSpace(city) Then cszString &= String.Format("{0}", city)

        'STATE
        If Not String.IsNullOrWhiteSpace(state) Then
            ' The comma goes in only when a city precedes the state.
            If Not String.IsNullOrWhiteSpace(city) Then
                cszString &= String.Format(", {0}", state)
            Else
                cszString &= String.Format("{0}", state)
            End If
        End If

        'ZIP
        If Not String.IsNullOrWhiteSpace(zipCode) Then cszString &= String.Format(" {0}", zipCode)

        'TRIM LINE FEEDS FROM END
        cszString = cszString.TrimEnd(CChar(Environment.NewLine))

        Return cszString
    End Function

    ''' <summary>
    ''' Formats an auto-number field with the given replacement number (auto-number replacement) and padding value (via additional ":X" 
    ''' format in the tag following the replacement field name)
    ''' </summary>
    ''' <param name="formatString">The format string/mask for the document number to be formatted (i.e. "[COUNTY:5]-[SQ].[FY]. CTM-[FOLDER]).</param>
    ''' <param name="tag">The auto-number field tag (i.e. "[FOLDER]")</param>
    ''' <param name="replacementValue">The actual auto-number given to replace the field tag.</param>
    Function FormatAutoNumber(formatString As String, tag As String, replacementValue As String) As String
        Dim newText As String = formatString
        Const fieldPattern As String = "(\d+)"
        Dim numRegex As New Regex(fieldPattern)

        'regex to look for (and capture) the formatting length for the auto-number tag in the given format string
        Dim cleanTag As String = tag.Replace("[", "")
        cleanTag = cleanTag.Replace("]", "")
        Const fieldFormatLength As String = "(:+\d+)?"
        ' The brackets are stripped so the tag can be given as "[FOLDER]" or "FOLDER". cleanTag
        ' goes into the pattern as is, so any character with regex meaning in it acts as pattern
        ' syntax. The optional group accepts one or more colons followed by digits, as in
        ' "[FOLDER:5]".
        Dim tagCheckRegex As New Regex("\[" & cleanTag & fieldFormatLength & "\]")

        'loop through any matches found in the format string for the given tag (i.e. [FOLDER:5]) and 
        'pad/replace the given replacement value to the correct/required length indicated
        For Each match As Match In tagCheckRegex.Matches(formatString)
            Dim tagMatch As String = match.Value
            ' The width is the first run of digits in the matched tag. "[FOLDER:5]" gives 5, and a
            ' plain "[FOLDER]" gives Val("") = 0, which leaves the value unpadded.
            Dim paddingLength As Integer = Val(numRegex.Match(tagMatch).Value)
            Dim paddedValue As String

            If paddingLength > 0 Then
                ' PadLeft only adds zeros: "42" with width 5 becomes "00042", while "1234567"
                ' stays seven characters.
                paddedValue = replacementValue.PadLeft(paddingLength, "0")
            Else
                paddedValue = replacementValue
            End If

            ' Replace swaps every occurrence of this exact tag text, so repeated tags are all done
            ' on the first pass. Matches come from formatString and replacements go into newText.
            newText = newText.Replace(tagMatch, paddedValue)
        Next

        Return newText
    End Function

    ''' <summary>
    ''' Formats the consideration and mortgage amount as follows:
    ''' $[CONSIDERATION] / $[MORTGAGE]
    ''' </summary>
    Function FormatConsiderationMortgageString(consideration As Decimal?, mortgageAmount As Decimal?) As String
        Dim newText As String = ""

        ' When both amounts are missing, the result is an empty string. FormatCurrency follows the
        ' current culture's currency settings: 150000 and 120000 give "$150,000.00 / $120,000.00"
        ' under a US culture.
        If consideration.HasValue AndAlso Not mortgageAmount.HasValue Then
            'ONLY CONSIDERATION
            newText = FormatCurrency(consideration.Value)
        ElseIf Not consideration.HasValue AndAlso mortgageAmount.HasValue Then
            'ONLY MORTGAGE
            newText = FormatCurrency(mortgageAmount.Value)
        ElseIf consideration.HasValue AndAlso mortgageAmount.HasValue Then
            'CONSIDERATION AND MORTGAGE
            newText = String.Format("{0} / {1}", FormatCurrency(consideration.Value), FormatCurrency(mortgageAmount.Value))
        End If

        Return newText
    End Function

    ''' <summary>
    ''' Formats a name as follows: [FIRSTNAME] [MIDDLENAME] [LASTNAME] [SUFFIX]
    ''' </summary>
    ''' <returns>"John Doe" from first = John, last = Doe</returns>
    Function FormatName(firstName As String, middleName As String, lastName As String, suffix As String) As String
        Dim fullName As String

        If Not String.IsNullOrWhiteSpace(middleName) Then
            fullName = String.Format("{0} {1} {2}", firstName, middleName, lastName)
        Else
            ' A blank middle name is left out so no double space appears. String.Format writes
            ' Nothing as empty, and the Trim removes the space left by a missing first or last
            ' name, turning " Doe" into "Doe".
            fullName = String.Format("{0} {1}", firstName, lastName)
        End If

        fullName = fullName.Trim

        If Not String.IsNullOrWhiteSpace(suffix) Then
            ' The suffix comes after the trim. The final Trim covers the case where all names are
            ' blank and only " Jr." would be left.
            fullName = String.Format("{0} {1}", fullName, suffix)
        End If

        Return fullName.Trim
    End Function

    ''' <summary>
    ''' Formats a full name as initials (ABC)
    ''' </summary>
    ''' <param name="fullName">The fullname to be formatted</param>
    ''' <returns>"ABC" (for First = Alice, Middle = Beth, Last = Cathy)</returns>
    Function FormatInitials(ByVal fullName As String) As String
        Dim initials As String = String.Empty

        ' Splitting on single spaces gives empty entries for repeated spaces, which the length
        ' test skips. Initials keep the case of the input, so "alice beth" gives "ab". fullName
        ' must not be Nothing.
        Dim splitName() As String = fullName.Split(CChar(" "))
        For Each initial In splitName
            If initial.Length > 0 Then
                initials &= initial.Substring(0, 1)
            End If
        Next

        Return initials
    End Function

    ''' <summary>
    ''' Formats a given phone number string as follows: 
    ''' 7 digits: 000-0000
    ''' 10 digits: (000) 000-0000
    ''' 11 digits (with country code): 0-000-000-0000
    ''' </summary>
    ''' <param name="phoneNumberString">The phone number string to be formatted</param>
    ''' <returns>The formatted phone number string if phone number parameter is acceptable or the original phone number passed in if not formatted</returns>
    ''' <remarks>Phone numbers must not contain any other characters besides numeric characters and spaces to be formatted
    ''' and must not contain a country code other than US +1 preceding a 10 digit phone number. Spaces are removed before formatting.</remarks>
    Public Function FormatPhoneNumber(phoneNumberString As String) As String
        Dim formattedPhone As String = phoneNumberString

        ' Only spaces are stripped before the numeric test: "555 123 4567" becomes "(555)
        ' 123-4567" and "15551234567" becomes "1-555-123-4567". Input of another length is
        ' returned exactly as passed, spaces included. phoneNumberString must not be Nothing.
        Dim cleanPhone As String = phoneNumberString.Replace(" ", String.Empty)

        If (IsNumeric(cleanPhone)) Then
            'if phone is only numeric characters
            If (cleanPhone.Length = 7) Then
                'if phone is 7 digits
                formattedPhone = String.Format("{0}-{1}", cleanPhone.Substring(0, 3), cleanPhone.Substring(3, 4))
            ElseIf (cleanPhone.Length = 10) Then
                'if phone is 10 digits
                formattedPhone = String.Format("({0}) {1}-{2}", cleanPhone.Substring(0, 3), cleanPhone.Substring(3, 3), cleanPhone.Substring(6, 4))
            ElseIf (cleanPhone.Length = 11) Then
                'if phone has a +1 country code in front of 10 digits
                formattedPhone = String.Format("{0}-{1}-{2}-{3}", cleanPhone.Substring(0, 1), cleanPhone.Substring(1, 3), cleanPhone.Substring(4, 3), cleanPhone.Substring(7, 4))
            End If
        End If

        Return formattedPhone
    End Function

    ''' <summary>
    ''' Formats the given date/time as HH:MM:SS AM/PM or HH:MM AM/PM
    ''' </summary>
    ''' <param name="dateTime">The date/time</param>
    ''' <param name="useLongTimeFormat">Whether or not to return seconds in the time string (short/long time format)</param>
    Public Function FormatTime(dateTime As Date, useLongTimeFormat As Boolean) As String
        Dim formattedDateString As String

        'FORMAT THE TIME STRING
        If useLongTimeFormat Then
            'LONG TIME -- HH:MM:SS am/pm
            formattedDateString = dateTime.ToString("hh:mm:ss tt")
        Else
            'SHORT TIME -- HH:MM am/pm
            formattedDateString = dateTime.ToString("hh:mm tt")
        End If

        Return formattedDateString
    End Function

    ''' <summary>
    ''' Takes the incoming time string and formats it to the US Time format (h:mm[:ss] tt)
    ''' </summary>
    ''' <param name="timeStringToFormat">The time string to be formatted.</param>
    ''' <param name="useLongTimeFormat">Whether or not to return seconds in the time string (short/long time format)</param>
    ''' <returns>The formatted time string if the input time is valid and will return an empty string if the input time is invalid US format</returns>
    Public Function FormatTime(timeStringToFormat As String, useLongTimeFormat As Boolean) As String
        Dim formattedTime As String
        Dim hourString As String
        Dim minuteString As String
        Dim suffix As String

        hourString = String.Empty
        minuteString = String.Empty
        suffix = String.Empty

        If String.IsNullOrEmpty(timeStringToFormat) Then Return String.Empty

        'FORMAT THE TIME STRING
        If Not useLongTimeFormat Then
            'SHORT TIME -- hh:mm am/pm

            '--------------------------------------------------------------------------------HH:MM AM/PM
            If (timeStringToFormat.IndexOf(":", StringComparison.OrdinalIgnoreCase) > 0 AndAlso
                (timeStringToFormat.IndexOf("am", StringComparison.OrdinalIgnoreCase) > 0 OrElse timeStringToFormat.IndexOf("pm", StringComparison.OrdinalIgnoreCase) > 0)) And
                timeStringToFormat.Length >= 7 Then
                hourString = Microsoft.VisualBasic.Left(timeStringToFormat, timeStringToFormat.IndexOf(":", StringComparison.OrdinalIgnoreCase))
                minuteString = Microsoft.VisualBasic.Mid(timeStringToFormat, timeStringToFormat.IndexOf(":", StringComparison.OrdinalIgnoreCase) + 2, 2)
                suffix = Microsoft.VisualBasic.Right(timeStringToFormat, 2).ToUpper
            End If

            'H-MM AM/PM (i.e. 321)
            If timeStringToFormat.Length = 3 Then
                hourString = Microsoft.VisualBasic.Left(timeStringToFormat, 1)
                minuteString = Microsoft.VisualBasic.Right(timeStringToFormat, 2)
            End If

            '------------------------------------------------------------------------------------------------
            'HH-MM AM/PM (i.e. 1021)
            If timeStringToFormat.Length = 4 And timeStringToFormat.IndexOf(":", StringComparison.OrdinalIgnoreCase) < 0 Then
                hourString = Microsoft.VisualBasic.Left(timeStringToFormat, 2)
                minuteString = Microsoft.VisualBasic.Right(timeStringToFormat, 2)
            End If

            'H:MM AM/PM (i.e. 3:21)
            If timeStringToFormat.Length = 4 And timeStringToFormat.IndexOf(":", StringComparison.OrdinalIgnoreCase) = 1 Then
                hourString = Microsoft.VisualBasic.Left(timeStringToFormat, 1)
                minuteString = Microsoft.VisualBasic.Right(timeStringToFormat, 2)
            End If

            'HH:MM AM/PM (i.e. 12:06 or 03:14)
            If timeStringToFormat.Length = 5 And timeStringToFormat.IndexOf(":", StringComparison.OrdinalIgnoreCase) = 2 Then
                hourString = Microsoft.VisualBasic.Left(timeStringToFormat, 2)
                minuteString = Microsoft.VisualBasic.Right(timeStringToFormat, 2)
            End If

            'Valdate hours and remove leading zero
            If hourString.Length = 2 And Microsoft.VisualBasic.Left(hourString, 1) = "0" Then
                'The hrs need the leading 0 removed
                hourString = Microsoft.VisualBasic.Right(hourString, 1)
            End If

            'Multiple validations
            If Microsoft.VisualBasic.Val(hourString) >= 1 And Microsoft.VisualBasic.Val(hourString) <= 12 And Microsoft.VisualBasic.Val(minuteString) >= 0 And Microsoft.VisualBasic.Val(minuteString) <= 59 Then
                If suffix = String.Empty Then
                    If Microsoft.VisualBasic.Val(hourString) >= 6 And Microsoft.VisualBasic.Val(hourString) <= 11 Then
                        suffix = "AM" 'default is AM for morning
                    Else
                        suffix = "PM"
                    End If
                End If

                formattedTime = String.Format("{0}:{1} {2}", hourString, minuteString, suffix)
            Else
                formattedTime = String.Empty
            End If
        Else
            'LONG TIME -- hh:mm:ss am/pm
            Dim secondString As String = "00"

            'HH:MM:SS AM/pm or h:MM:ss am/pm
            If ((timeStringToFormat.LastIndexOf(":", StringComparison.OrdinalIgnoreCase) > 0 AndAlso
                (timeStringToFormat.IndexOf("am", StringComparison.OrdinalIgnoreCase) > 0 OrElse timeStringToFormat.IndexOf("pm", StringComparison.OrdinalIgnoreCase) > 0))) And
                timeStringToFormat.Length >= 10 Then
                ' This block needs 10 or more characters, and nothing in this function inserts
                ' ":00". So in long mode an am/pm entry must carry seconds: "3:21 PM" matches none
                ' of the shapes below and the result is empty.
                suffix = Microsoft.VisualBasic.Right(timeStringToFormat, 2).ToUpper
                timeStringToFormat = timeStringToFormat.Substring(0, timeStringToFormat.Length - 3)
                secondString = Microsoft.VisualBasic.Right(timeStringToFormat, timeStringToFormat.Length - (timeStringToFormat.LastIndexOf(":", StringComparison.OrdinalIgnoreCase) + 1))

                Dim checkFirstFive = timeStringToFormat.Substring(0, timeStringToFormat.Length - (secondString.Length + 1))
                hourString = Microsoft.VisualBasic.Left(checkFirstFive, checkFirstFive.IndexOf(":", StringComparison.OrdinalIgnoreCase))
                minuteString = Microsoft.VisualBasic.Mid(checkFirstFive, checkFirstFive.IndexOf(":", StringComparison.OrdinalIgnoreCase) + 2, 2)
            End If

            'H:MM:SS PM 
            If timeStringToFormat.Length = 5 Then
                hourString = Microsoft.VisualBasic.Left(timeStringToFormat, 1)
                minuteString = Microsoft.VisualBasic.Mid(timeStringToFormat, 2, 2)
                secondString = Microsoft.VisualBasic.Right(timeStringToFormat, 2)
            End If

            'HH:MM:SS PM 
            If timeStringToFormat.Length = 6 And timeStringToFormat.IndexOf(":", StringComparison.OrdinalIgnoreCase) < 0 Then
                hourString = Microsoft.VisualBasic.Left(timeStringToFormat, 2)
                minuteString = Microsoft.VisualBasic.Mid(timeStringToFormat, 3, 2)
                secondString = Microsoft.VisualBasic.Right(timeStringToFormat, 2)
            End If

            'H:M:S PM 
            If timeStringToFormat.Length = 7 And timeStringToFormat.LastIndexOf(":", StringComparison.OrdinalIgnoreCase) = 4 Then
                hourString = Microsoft.VisualBasic.Left(timeStringToFormat, 1)
                minuteString = Microsoft.VisualBasic.Mid(timeStringToFormat, 3, 2)
                secondString = Microsoft.VisualBasic.Right(timeStringToFormat, 2)
            End If

            If timeStringToFormat.Length = 8 And timeStringToFormat.LastIndexOf(":", StringComparison.OrdinalIgnoreCase) = 5 Then
                hourString = Microsoft.VisualBasic.Left(timeStringToFormat, 2)
                minuteString = Microsoft.VisualBasic.Mid(timeStringToFormat, 4, 2)
                secondString = Microsoft.VisualBasic.Right(timeStringToFormat, 2)
            End If

            'Valdate hours and remove leading zero
            If hourString.Length = 2 And Microsoft.VisualBasic.Left(hourString, 1) = "0" Then
                'The hrs need the leading 0 removed
                hourString = Microsoft.VisualBasic.Right(hourString, 1)
            End If

            'Multiple validations
            If Microsoft.VisualBasic.Val(hourString) >= 1 And Microsoft.VisualBasic.Val(hourString) <= 12 And Microsoft.VisualBasic.Val(minuteString) >= 0 And Microsoft.VisualBasic.Val(minuteString) <= 59 Then
                If suffix = "" Then
                    If Microsoft.VisualBasic.Val(hourString) >= 6 And Microsoft.VisualBasic.Val(hourString) <= 11 Then
                        suffix = "AM" 'default is AM for morning
                    Else
                        suffix = "PM"
                    End If
                End If

                formattedTime = String.Format("{0}:{1}:{2} {3}", hourString, minuteString, secondString, suffix)
            Else
                formattedTime = String.Empty
            End If
        End If

        'Verify time string is in valid TIME format
        If Not IsDate("1/1/2000 " & formattedTime) Then formattedTime = String.Empty

        Return formattedTime
    End Function

    ''' <summary>
    ''' Formats the given range string for iDoc export in the Prefix(Optional):Format[DDD (x.y]-Suffix(Optional) format
    ''' </summary>
    ''' <param name="rangeString">The string to be formatted (i.e. R68.4E to 068.4 for prefix = false, suffix = false).</param>
    ''' <param name="rangeLength">The length of the range for string padding.</param>
    ''' <param name="usePrefix">True to use ('R') prefix, false to not use prefix.</param>
    ''' <param name="useSuffix">True to use ('e' or 'w') suffix, false to not use suffix.</param>
    ''' <remarks>The incoming range value may include whitespace. The suffix is kept only if it is 'E' or 'W'.</remarks>
    Public Function FormatRangeForiDocExport(rangeString As String, rangeLength As Integer, usePrefix As Boolean, useSuffix As Boolean) As String
        Dim formattedRange As String = rangeString

        If Not String.IsNullOrWhiteSpace(formattedRange) Then
            Dim preTest, decimalString As String
            decimalString = String.Empty

            'REMOVE R PREFIX 
            If formattedRange.StartsWith("R", System.StringComparison.OrdinalIgnoreCase) = True Then
                ' Only one leading R is removed.
                formattedRange = formattedRange.Substring(1)
            End If

            'SAVE INCOMING SUFFIX
            preTest = formattedRange.Substring(formattedRange.Length - 1)

            'REMOVE ANY INCOMING SUFFIX
            If preTest.Equals("e", StringComparison.OrdinalIgnoreCase) OrElse preTest.Equals("w", StringComparison.OrdinalIgnoreCase) Then
                formattedRange = formattedRange.Substring(0, formattedRange.Length - 1)
            Else
                preTest = String.Empty
            End If

            'LOOK FOR DECIMAL
            Dim indexPoint As Integer = formattedRange.IndexOf(".", System.StringComparison.OrdinalIgnoreCase)
            If indexPoint > 0 Then
                decimalString = formattedRange.Substring(indexPoint + 1, formattedRange.Length - (indexPoint + 1))
                formattedRange = formattedRange.Substring(0, indexPoint)
            End If

            'VALIDATE RANGE STRING IS NUMERIC
            formattedRange = Val(formattedRange)
            decimalString = Val(decimalString)

            'ADD DECIMAL STRING BACK TO RANGE STRING IF APPLICABLE
            If CDbl(decimalString) > 0 Then
                formattedRange = String.Format("{0}.{1}", formattedRange, decimalString)
            End If

            'PAD RANGE STRING IF NECESSARY
            formattedRange = formattedRange.PadLeft(rangeLength, "0")

            'PREFIX ('R') REQUIRED
            If usePrefix Then formattedRange = String.Format("R{0}", formattedRange)

            'SUFFIX ('E','W') REQUIRED
            If useSuffix Then
                ' preTest holds the input's own E or W in its original case, or is empty, so
                ' useSuffix adds nothing when the input had no E or W. "R68.4E" with both flags
                ' set and length 5 gives "R068.4E".
                formattedRange = String.Format("{0}{1}", formattedRange, preTest)
            End If
        End If

        Return formattedRange
    End Function

    ''' <summary>
    ''' Formats the given section string for iDoc export preceded by leading zeroes (i.e. 1 = 01, 9 = 09, 28 = 28).
    ''' </summary>
    ''' <param name="sectionString">The section in the range of 1 to 36 as string.</param>
    ''' <remarks>The section value may include whitespace / leading zeroes.</remarks>
    Public Function FormatSectionForiDocExport(sectionString As String) As String
        Dim formattedSection As String = sectionString

        If Not String.IsNullOrWhiteSpace(formattedSection) Then
            If IsNumeric(sectionString) Then
                ' IsNumeric and CInt accept surrounding spaces and leading zeros, so " 09 "
                ' becomes 9 and then "09". CInt rounds a fractional entry, with halves going to
                ' even. Non-numeric text is returned unchanged, and numbers outside 1 to 36 become
                ' empty.
                Dim sectionAsInt As Integer = CInt(sectionString)

                If sectionAsInt < 1 OrElse sectionAsInt > 36 Then
                    formattedSection = String.Empty
                Else
                    formattedSection = sectionAsInt.ToString().PadLeft(2, "0")
                End If
            End If
        End If

        Return formattedSection
    End Function

    ''' <summary>
    ''' Formats the given township string for iDoc export in the Prefix(Optional):Format[DDD (x.y]-Suffix(Optional) format
    ''' </summary>
    ''' <param name="townshipString">The string to be formatted (i.e. T5.1N to 005.1 for prefix = false, suffix = false).</param>
    ''' <param name="townshipLength">The length of the township for string padding.</param>
    ''' <param name="usePrefix">True to use ('T') prefix, false to not use prefix.</param>
    ''' <param name="useSuffix">True to use ('N' or 'S') suffix, false to not use suffix.</param>
    ''' <remarks>The incoming township value may include whitespace, for example "T 54 . 00 N". The suffix is kept only if it is 'N' or 'S'.</remarks>
    Public Function FormatTownship(townshipString As String, townshipLength As Integer, usePrefix As Boolean, useSuffix As Boolean) As String
        Dim formattedTownship As String = townshipString

        If Not String.IsNullOrWhiteSpace(formattedTownship) Then
            Dim preTest, decimalString As String
            decimalString = String.Empty

            'REMOVE T PREFIX 
            If formattedTownship.StartsWith("T", System.StringComparison.OrdinalIgnoreCase) = True Then
                ' TrimStart removes every leading T or t, not just one.
                formattedTownship = formattedTownship.TrimStart("T"c, "t"c)
            End If

            'SAVE INCOMING SUFFIX
            preTest = formattedTownship.Substring(formattedTownship.Length - 1)

            'REMOVE ANY INCOMING SUFFIX
            If preTest.Equals("n", StringComparison.OrdinalIgnoreCase) OrElse preTest.Equals("s", StringComparison.OrdinalIgnoreCase) Then
                formattedTownship = formattedTownship.Substring(0, formattedTownship.Length - 1)
            Else
                preTest = String.Empty
            End If

            'LOOK FOR DECIMAL
            Dim indexPoint As Integer = formattedTownship.IndexOf(".", System.StringComparison.OrdinalIgnoreCase)
            If indexPoint > 0 Then
                decimalString = formattedTownship.Substring(indexPoint + 1, formattedTownship.Length - (indexPoint + 1))
                formattedTownship = formattedTownship.Substring(0, indexPoint)
            End If

            'VALIDATE TOWNSHIP STRING IS NUMERIC
            formattedTownship = Val(formattedTownship)
            decimalString = Val(decimalString)

            'ADD DECIMAL STRING BACK TO TOWNSHIP STRING IF APPLICABLE
            If CDbl(decimalString) > 0 Then
                formattedTownship = String.Format("{0}.{1}", formattedTownship, decimalString)
            End If

            'PAD TOWNSHIP STRING IF NECESSARY
            formattedTownship = formattedTownship.PadLeft(townshipLength, "0")

            'PREFIX ('T') REQUIRED
            If usePrefix Then formattedTownship = String.Format("T{0}", formattedTownship)

            'SUFFIX ('N','S') REQUIRED
            If useSuffix Then
                formattedTownship = String.Format("{0}{1}", formattedTownship, preTest)
            End If
        End If

        Return formattedTownship
    End Function

    ''' <summary>
    ''' Formats the given decrypted SSN string as follows: 000-00-0000
    ''' </summary>
    Function FormatSSN(decryptedSsn As String) As String
        Dim formattedSsn As String = decryptedSsn

        ' Only a nine-character string with no dash is split 3-2-4: "123456789" gives
        ' "123-45-6789". Anything else is returned as given. decryptedSsn must not be Nothing.
        If decryptedSsn.Length = 9 AndAlso Not decryptedSsn.Contains("-") Then
            formattedSsn = String.Format("{0}-{1}-{2}", decryptedSsn.Substring(0, 3), decryptedSsn.Substring(3, 2), decryptedSsn.Substring(5, 4))
        End If

        Return formattedSsn
    End Function

#End Region

End Module
End Namespace
