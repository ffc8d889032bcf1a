' Turns a start and end bound into the full list of search strings. The constructor parses each
' bound into a queue of typed parts, following the pattern the PatternRevealer found, and builds a
' NumericRange or AlphabeticRange from each matching pair of start and end parts. It then
' concatenates every combination into SearchValues, with the leftmost part varying slowest. The
' order in which ParseRangeItem enqueues parts must match the dequeue order and casts in the
' constructor branch for the same pattern, and findRegExForLocation supplies the regex that pulls
' each part out of the text.
Imports System.Text.RegularExpressions

Namespace BrateNo
Public Class PatternFactory

    ''' <summary>
    ''' Only the start pattern chooses the branch, but the end bound is parsed with the end pattern.
    ''' When the revealer has set that to None because the two bounds differ in shape, parsing a
    ''' non-empty end throws InvalidOperationException before any values are built.
    ''' </summary>
    Public Sub New(revealer As PatternRevealer, start As String, [end] As String)

        SearchValues = New List(Of String)()

        ' An empty start yields an empty queue; a branch that then runs fails on its first
        ' Dequeue, while a None start pattern runs no branch and leaves SearchValues empty.
        Dim startResults As Queue(Of Object) = ParseRangeItem(revealer.StartRangePattern, start)

        ' An empty end is replaced by the start, so each part ranges from a value to itself; it is
        ' still parsed with EndRangePattern, which must equal the start's pattern for this to
        ' succeed.
        If String.IsNullOrEmpty([end]) Then
            [end] = start
        End If

        Dim endResults As Queue(Of Object) = ParseRangeItem(revealer.EndRangePattern, [end])

        ' Parts are dequeued in the order ParseRangeItem enqueued them, number then letters, and a
        ' cast to the wrong RangeItem type throws InvalidCastException. If the numeric range
        ' yields 1 and 2, bounds "1A" to "2B" give 1A, 1B, 2A, 2B.
        If revealer.StartRangePattern = PatternType.NumberLetter Then
            Dim startNum As RangeItem(Of Integer) = CType(startResults.Dequeue(), RangeItem(Of Integer))
            Dim endNum As RangeItem(Of Integer) = CType(endResults.Dequeue(), RangeItem(Of Integer))
            Dim digits As IRangeType(Of Integer) = New NumericRange(startNum.Value, endNum.Value)
            Dim startAlpha As RangeItem(Of String) = CType(startResults.Dequeue(), RangeItem(Of String))
            Dim endAlpha As RangeItem(Of String) = CType(endResults.Dequeue(), RangeItem(Of String))
            Dim letters As IRangeType(Of String) = New AlphabeticRange(startAlpha.Value, endAlpha.Value)

            For Each digit As Integer In digits.Range
                For Each letter As String In letters.Range
                    SearchValues.Add(String.Concat(digit.ToString(), letter))
                Next
            Next
        End If

        ' The queue holds left number, middle letters, right number in that order, and the
        ' innermost loop makes the right-hand number vary fastest.
        If revealer.StartRangePattern = PatternType.NumberLetterNumber Then
            Dim startNum As RangeItem(Of Integer) = CType(startResults.Dequeue(), RangeItem(Of Integer))
            Dim endNum As RangeItem(Of Integer) = CType(endResults.Dequeue(), RangeItem(Of Integer))
            Dim digits As IRangeType(Of Integer) = New NumericRange(startNum.Value, endNum.Value)
            Dim startAlpha As RangeItem(Of String) = CType(startResults.Dequeue(), RangeItem(Of String))
            Dim endAlpha As RangeItem(Of String) = CType(endResults.Dequeue(), RangeItem(Of String))
            Dim letters As IRangeType(Of String) = New AlphabeticRange(startAlpha.Value, endAlpha.Value)
            Dim startNum2 As RangeItem(Of Integer) = CType(startResults.Dequeue(), RangeItem(Of Integer))
            Dim endNum2 As RangeItem(Of Integer) = CType(endResults.Dequeue(), RangeItem(Of Integer))
            Dim digits2 As IRangeType(Of Integer) = New NumericRange(startNum2.Value, endNum2.Value)
            Dim [sub] As New List(Of String)()
            ' Each integer of the range becomes text as it is assigned to the String loop
            ' variable.
            For Each digit As String In digits.Range
                For Each letter As String In letters.Range
                    For Each digit2 As Integer In digits2.Range
                        SearchValues.Add(String.Concat(digit.ToString(), letter, digit2.ToString()))
                    Next
                Next
            Next
        End If

        ' Letters lead here: with letters A to C, and a numeric range that yields 1 and 2, the
        ' values run A1, A2, B1, B2, C1, C2.
        If revealer.StartRangePattern = PatternType.LetterNumber Then
            Dim startAlpha As RangeItem(Of String) = CType(startResults.Dequeue(), RangeItem(Of String))
            Dim endAlpha As RangeItem(Of String) = CType(endResults.Dequeue(), RangeItem(Of String))
            Dim letters As IRangeType(Of String) = New AlphabeticRange(startAlpha.Value, endAlpha.Value)
            Dim startNum As RangeItem(Of Integer) = CType(startResults.Dequeue(), RangeItem(Of Integer))
            Dim endNum As RangeItem(Of Integer) = CType(endResults.Dequeue(), RangeItem(Of Integer))
            Dim digits As IRangeType(Of Integer) = New NumericRange(startNum.Value, endNum.Value)
            Dim [sub] As New List(Of String)()
            For Each letter As String In letters.Range
                For Each digit As Integer In digits.Range
                    SearchValues.Add(String.Concat(letter, digit.ToString()))
                Next
            Next
        End If

        ' Each part ranges on its own: "A1A" to "B2B" gives 2 x 2 x 2 = 8 values, in the order
        ' A1A, A1B, A2A and so on.
        If revealer.StartRangePattern = PatternType.LetterNumberLetter Then
            Dim startAlpha As RangeItem(Of String) = CType(startResults.Dequeue(), RangeItem(Of String))
            Dim endAlpha As RangeItem(Of String) = CType(endResults.Dequeue(), RangeItem(Of String))
            Dim letters As IRangeType(Of String) = New AlphabeticRange(startAlpha.Value, endAlpha.Value)
            Dim startNum As RangeItem(Of Integer) = CType(startResults.Dequeue(), RangeItem(Of Integer))
            Dim endNum As RangeItem(Of Integer) = CType(endResults.Dequeue(), RangeItem(Of Integer))
            Dim digits As IRangeType(Of Integer) = New NumericRange(startNum.Value, endNum.Value)
            Dim startAlpha2 As RangeItem(Of String) = CType(startResults.Dequeue(), RangeItem(Of String))
            Dim endAlpha2 As RangeItem(Of String) = CType(endResults.Dequeue(), RangeItem(Of String))
            Dim letters2 As IRangeType(Of String) = New AlphabeticRange(startAlpha2.Value, endAlpha2.Value)
            For Each letter As String In letters.Range
                For Each digit As Integer In digits.Range
                    For Each letter2 As String In letters2.Range
                        SearchValues.Add(String.Concat(letter, digit.ToString(), letter2))
                    Next
                Next
            Next
        End If

        ' Numbers are written back with Integer.ToString, so leading zeros in the bounds are lost:
        ' "007" parses to 7 and yields "7".
        If revealer.StartRangePattern = PatternType.Number Then
            Dim startRange As RangeItem(Of Integer) = CType(startResults.Dequeue(), RangeItem(Of Integer))
            Dim endRange As RangeItem(Of Integer) = CType(endResults.Dequeue(), RangeItem(Of Integer))
            Dim numbers As IRangeType(Of Integer) = New NumericRange(startRange.Value, endRange.Value)
            Dim [sub] As New List(Of String)()
            For Each value As Integer In numbers.Range
                SearchValues.Add(value.ToString())
            Next
        End If

        ' AlphabeticRange compares the bound against single characters, so a bound of two or more
        ' letters such as "AB" matches no alphabet entry and adds nothing.
        If revealer.StartRangePattern = PatternType.Letter Then
            Dim startRange As RangeItem(Of String) = CType(startResults.Dequeue(), RangeItem(Of String))
            Dim endRange As RangeItem(Of String) = CType(endResults.Dequeue(), RangeItem(Of String))
            Dim letters As IRangeType(Of String) = New AlphabeticRange(startRange.Value, endRange.Value)
            Dim [sub] As New List(Of String)()
            For Each value As String In letters.Range
                SearchValues.Add(value.ToString())
            Next
        End If
    End Sub

#Region "Properties"

    ''' <summary>
    ''' Filled only by the constructor; stays empty when no branch matches the start pattern.
    ''' </summary>
    Public Property SearchValues As List(Of String)

#End Region

    ''' <summary>
    ''' Splits one bound into its typed parts, left to right, each found by its own location regex.
    ''' Null or empty text returns an empty queue without checking the pattern, while a pattern with
    ''' no case here, such as None, throws.
    ''' </summary>
    Private Function ParseRangeItem(pattern As PatternType, value As String) As Queue(Of Object)
        Dim returnValue As Queue(Of Object) = New Queue(Of Object)()
        If Not String.IsNullOrEmpty(value) Then
            Select Case pattern
                Case PatternType.NumberLetterNumber
                    returnValue.Enqueue(New RangeItem(Of Integer)() With {.Value = FindNumericValue(CharacterLocation.LeftNumber, value)})
                    returnValue.Enqueue(New RangeItem(Of String)() With {.Value = FindAlphabeticValue(CharacterLocation.MiddleLetter, value)})
                    returnValue.Enqueue(New RangeItem(Of Integer)() With {.Value = FindNumericValue(CharacterLocation.RightNumber, value)})
                    Exit Select
                Case PatternType.NumberLetter
                    returnValue.Enqueue(New RangeItem(Of Integer)() With {.Value = FindNumericValue(CharacterLocation.LeftNumber, value)})
                    returnValue.Enqueue(New RangeItem(Of String)() With {.Value = FindAlphabeticValue(CharacterLocation.RightLetter, value)})
                    Exit Select
                Case PatternType.LetterNumberLetter
                    returnValue.Enqueue(New RangeItem(Of String)() With {.Value = FindAlphabeticValue(CharacterLocation.LeftLetter, value)})
                    returnValue.Enqueue(New RangeItem(Of Integer)() With {.Value = FindNumericValue(CharacterLocation.MiddleNumber, value)})
                    returnValue.Enqueue(New RangeItem(Of String)() With {.Value = FindAlphabeticValue(CharacterLocation.RightLetter, value)})
                    Exit Select
                Case PatternType.LetterNumber
                    returnValue.Enqueue(New RangeItem(Of String)() With {.Value = FindAlphabeticValue(CharacterLocation.LeftLetter, value)})
                    returnValue.Enqueue(New RangeItem(Of Integer)() With {.Value = FindNumericValue(CharacterLocation.RightNumber, value)})
                    Exit Select
                Case PatternType.Number
                    returnValue.Enqueue(New RangeItem(Of Integer)() With {.Value = FindNumericValue(CharacterLocation.LeftNumber, value)})
                    Exit Select
                Case PatternType.Letter
                    returnValue.Enqueue(New RangeItem(Of String)() With {.Value = FindAlphabeticValue(CharacterLocation.LeftLetter, value)})
                    Exit Select
                Case Else
                    Throw New InvalidOperationException("The search parameters entered do not have the correct pattern.")
            End Select
        End If
        Return returnValue
    End Function

    ''' <summary>
    ''' Joins the text of every match, then parses it. A location regex that matches only an empty
    ''' string, as "^[0-9]*" does on "A1", leaves empty text and Integer.Parse throws
    ''' FormatException; more digits than Int32 holds throw OverflowException.
    ''' </summary>
    Private Function FindNumericValue(ByVal location As CharacterLocation, ByVal value As String) As Integer
        Dim matches As Regex = New Regex(findRegExForLocation(location), RegexOptions.Multiline)
        Dim returnValue As String = String.Empty
        For Each item As Match In matches.Matches(value)
            If item.Success Then returnValue += item.Value
        Next

        Return Integer.Parse(returnValue)
    End Function

    ''' <summary>
    ''' Works like FindNumericValue but returns the joined text unparsed, so an empty match gives an
    ''' empty string rather than an exception.
    ''' </summary>
    Private Function FindAlphabeticValue(ByVal location As CharacterLocation, ByVal value As String)
        Dim matches As Regex = New Regex(findRegExForLocation(location), RegexOptions.Multiline)
        Dim returnValue As String = String.Empty
        For Each item As Match In matches.Matches(value)
            If item.Success Then returnValue += item.Value
        Next

        Return returnValue
    End Function

    ''' <summary>
    ''' Maps a part's position to the regex that isolates it: left regexes anchor with ^, right ones
    ''' with $, and middle ones rely on the neighbouring parts being of the other kind.
    ''' </summary>
    Private Function findRegExForLocation(ByVal location As CharacterLocation) As String
        Dim returnValue As String = String.Empty

        Select Case location
            Case CharacterLocation.LeftNumber
                returnValue = "^[0-9]*"
                Exit Select
            Case CharacterLocation.MiddleNumber
                ' On "A12B" the leading letter cannot match, so the first match is "12".
                returnValue = "[^A-Za-z]+[0-9]*"
                Exit Select
            Case CharacterLocation.RightNumber
                returnValue = "[0-9]+$"
                Exit Select
            Case CharacterLocation.LeftLetter
                returnValue = "^[A-Za-z]*"
                Exit Select
            Case CharacterLocation.MiddleLetter
                ' On "1AB2" the leading digit is skipped and the match is "AB".
                returnValue = "[^0-9][A-Za-z]*"
                Exit Select
            Case CharacterLocation.RightLetter
                returnValue = "[A-Za-z]+$"
                Exit Select
            Case Else
                Throw New InvalidOperationException("The character location: " & location.ToString() & " is not defined.")
        End Select

        Return returnValue
    End Function
End Class
End Namespace
