' Holds the bound-shape regexes as string constants. The first six repeat the PatternRevealer
' table, and the WithSpecial variants anchor at the start and also accept one non-word character
' between parts, as in "12-A" or "A-5".
Imports System.Text.RegularExpressions

Namespace BrateNo
Public Class Patterns
    Inherits Dictionary(Of PatternType, String)

#Region "RegEx Patterns"

    Public Const NumberLetterNumber As String = "[0-9]+[A-Za-z]+[0-9]+"
    Public Const NumberLetter As String = "[0-9]+[A-Za-z]+$"
    Public Const Number As String = "^[0-9]*$"
    Public Const LetterNumberLetter As String = "[A-Za-z]+[0-9]+[A-Za-z]+"
    Public Const LetterNumber As String = "[A-Za-z]+[0-9]+$"
    Public Const Letter As String = "^[A-Za-z]*$"
    Public Const NumberLetterNumberWithSpecial As String = "^[0-9]+[A-Za-z]+[0-9]+|^[0-9]+[\W][A-Za-z]+[\W][0-9]+"
    Public Const NumberLetterWithSpecial As String = "^[0-9]+[A-Za-z]+$|^[0-9]+[\W][A-Za-z]+$"
    Public Const LetterNumberLetterWithSpecial As String = "^[A-Za-z]+[0-9]+[A-Za-z]+|^[A-Za-z]+[\W][0-9]+[\W][A-Za-z]+"
    Public Const LetterNumberWithSpecial As String = "^[A-Za-z]+[0-9]+$|^[A-Za-z]+[\W][0-9]+$"


#End Region

End Class
End Namespace
