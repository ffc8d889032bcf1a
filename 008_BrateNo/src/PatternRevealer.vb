' Classifies the start and end bounds of a search by the shape of their text, runs of digits and
' letters in a fixed order, and exposes each as a PatternType. The shared regex table is filled on
' first construction and reused by later instances. Each bound is classified on its own, and the
' end is reset to None when its shape differs from the start's.
Imports System.Text.RegularExpressions

Namespace BrateNo
Public Class PatternRevealer
    Private Shared _regExPatterns As Dictionary(Of PatternType, String)

    Public Sub New(startValue As String, endValue As String)

        If _regExPatterns Is Nothing Then
            _regExPatterns = New Dictionary(Of PatternType, String)
            _regExPatterns.Add(PatternType.NumberLetterNumber, "[0-9]+[A-Za-z]+[0-9]+")
            _regExPatterns.Add(PatternType.LetterNumberLetter, "[A-Za-z]+[0-9]+[A-Za-z]+")
            _regExPatterns.Add(PatternType.NumberLetter, "[0-9]+[A-Za-z]+$")
            _regExPatterns.Add(PatternType.LetterNumber, "[A-Za-z]+[0-9]+$")
            _regExPatterns.Add(PatternType.Number, "^[0-9]*$")
            _regExPatterns.Add(PatternType.Letter, "^[A-Za-z]*$")
        End If

        findPattern(startValue, endValue)
    End Sub

    Private Sub findPattern(start As String, [end] As String)
        Dim pattern As PatternType = PatternType.None

        StartRangePattern = findPattern(start)
        EndRangePattern = findPattern([end])

        If EndRangePattern <> StartRangePattern Then
            EndRangePattern = PatternType.None
        End If
    End Sub

    ''' <summary>
    ''' Returns the first table entry, in enumeration order, whose regex finds non-empty text, so
    ''' empty text gives None. The three-part regexes are unanchored, so order settles overlaps:
    ''' "1A2" also contains "A2", which LetterNumber would accept.
    ''' </summary>
    Private Function findPattern(value As String) As PatternType
        For Each element In _regExPatterns
            Dim regex As New Regex(element.Value, RegexOptions.Multiline)
            For Each m As Match In regex.Matches(value)
                If m.Success AndAlso Not String.IsNullOrEmpty(m.Value) Then
                    Return element.Key
                End If
            Next
        Next
        Return PatternType.None
    End Function

    Public Property StartRangePattern As PatternType
    Public Property EndRangePattern As PatternType
End Class
End Namespace
