Imports System.Text.RegularExpressions

Namespace BrateNo.LegalUtil

    ''' <summary>
    ''' Lot and section ranges typed as a start and an end: "1" to "5", "A" to "D", or the same
    ''' prefix with numbers ("12A1" to "12A4"). Each value of the range becomes its own lot.
    ''' </summary>
    Public Class Util

        Private Shared ReadOnly _prefixedNumber As New Regex("^(.*?)(\d+)$")

        Public Function RangeIsValid(rangeStart As String, rangeEnd As String) As Boolean
            Return _Expand(rangeStart, rangeEnd) IsNot Nothing
        End Function

        ''' <summary>The values from start to end, both included; throws when the range is not valid.</summary>
        Public Function GetLotRange(rangeStart As String, rangeEnd As String) As List(Of String)
            Dim lots = _Expand(rangeStart, rangeEnd)
            If lots Is Nothing Then Throw New ArgumentException($"'{rangeStart}' to '{rangeEnd}' is not a range.")
            Return lots
        End Function

        Private Shared Function _Expand(rangeStart As String, rangeEnd As String) As List(Of String)
            Dim first = If(rangeStart, String.Empty).Trim()
            Dim last = If(rangeEnd, String.Empty).Trim()
            If first.Length = 0 OrElse last.Length = 0 Then Return Nothing

            If first.Length = 1 AndAlso last.Length = 1 AndAlso Char.IsLetter(first(0)) AndAlso Char.IsLetter(last(0)) Then
                If Char.IsUpper(first(0)) <> Char.IsUpper(last(0)) OrElse last(0) < first(0) Then Return Nothing
                Return Enumerable.Range(AscW(first(0)), AscW(last(0)) - AscW(first(0)) + 1).Select(Function(c) ChrW(c).ToString()).ToList()
            End If

            Dim a = _prefixedNumber.Match(first)
            Dim b = _prefixedNumber.Match(last)
            If Not a.Success OrElse Not b.Success OrElse Not a.Groups(1).Value.Equals(b.Groups(1).Value, StringComparison.OrdinalIgnoreCase) Then Return Nothing
            Dim startNumber, endNumber As Integer
            If Not Integer.TryParse(a.Groups(2).Value, startNumber) OrElse Not Integer.TryParse(b.Groups(2).Value, endNumber) OrElse endNumber < startNumber Then Return Nothing
            Dim prefix = a.Groups(1).Value
            Return Enumerable.Range(startNumber, endNumber - startNumber + 1).Select(Function(n) prefix & n.ToString()).ToList()
        End Function

    End Class

End Namespace
