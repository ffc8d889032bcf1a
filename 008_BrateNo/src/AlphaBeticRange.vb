Imports System.Text.RegularExpressions

Namespace BrateNo
''' <summary>
''' Lists single letters from start to end inclusive within one case of the alphabet. A multi-letter
''' value never equals one letter, so it gives an empty list.
''' </summary>
Public Class AlphabeticRange
    Implements IRangeType(Of String)

#Region "Steps"
    ' Step 1. set up locator flag to mark when the start char has been found
    ' step 2. on lookup over the alphabet if the char is = to start then set the locator and keep adding letters until the end letter is found.
    ' step 3. on each letter after start that aren't the end letter being looked for add that letter to the range. 
    ' step 4. once the char = the search value of the end letter exit function return the list.

#End Region

    Public Sub New(start As String, [end] As String)
        Range = FindRange(start, [end])
    End Sub

    Public Function FindRange(start As String, [end] As String) As List(Of String) Implements IRangeType(Of String).FindRange
        Dim sequenceList = New List(Of String)()
        Dim locator As Boolean = False
        ' Only an all-capital start walks A to Z. Any other start walks a to z, so an end in the
        ' other case is never found.
        Dim alpha As Char() = If(isCapitalCasing(start), AlphabetUC(), AlphabetLC())
        For Each chrtr As Char In alpha
            ' This check runs before the start check, so the start letter added below is not added
            ' a second time on the same pass.
            If locator Then
                If chrtr.ToString() <> [end] Then
                    sequenceList.Add(chrtr.ToString())
                Else
                    locator = False
                    sequenceList.Add(chrtr.ToString())
                    Return sequenceList
                End If
            End If

            If chrtr.ToString() = start Then
                locator = True
                sequenceList.Add(chrtr.ToString())

                ' A start equal to the end gives one item, e.g. "C" to "C" gives [C].
                If chrtr.ToString() = [end] Then
                    Exit For
                End If
            End If
        Next
        ' Reached when the start is not found, giving an empty list, or when the end does not come
        ' after the start: "D" to "B" gives D through Z.
        Return sequenceList
    End Function

    Private Function isCapitalCasing(ByVal value As String) As Boolean
        Dim matches As New Regex("^[A-Z]+$", RegexOptions.Multiline)
        For Each item As Match In matches.Matches(value)
            If item.Success Then
                Return True
            End If
        Next
        Return False
    End Function

#Region "Properties"

    Public Property Range As List(Of String) Implements IRangeType(Of String).Range

    Public Property Start As String

    Public Property [End] As String

#End Region

#Region "Functions"

    Private Shared Function AlphabetLC() As Char()
        Dim alphabet As [Char]() = New [Char](25) {}
        alphabet(0) = "a"c
        alphabet(1) = "b"c
        alphabet(2) = "c"c
        alphabet(3) = "d"c
        alphabet(4) = "e"c
        alphabet(5) = "f"c
        alphabet(6) = "g"c
        alphabet(7) = "h"c
        alphabet(8) = "i"c
        alphabet(9) = "j"c
        alphabet(10) = "k"c
        alphabet(11) = "l"c
        alphabet(12) = "m"c
        alphabet(13) = "n"c
        alphabet(14) = "o"c
        alphabet(15) = "p"c
        alphabet(16) = "q"c
        alphabet(17) = "r"c
        alphabet(18) = "s"c
        alphabet(19) = "t"c
        alphabet(20) = "u"c
        alphabet(21) = "v"c
        alphabet(22) = "w"c
        alphabet(23) = "x"c
        alphabet(24) = "y"c
        alphabet(25) = "z"c

        Return alphabet
    End Function

    Private Shared Function AlphabetUC() As Char()
        Dim alphabet As [Char]() = New [Char](25) {}
        alphabet(0) = "A"c
        alphabet(1) = "B"c
        alphabet(2) = "C"c
        alphabet(3) = "D"c
        alphabet(4) = "E"c
        alphabet(5) = "F"c
        alphabet(6) = "G"c
        alphabet(7) = "H"c
        alphabet(8) = "I"c
        alphabet(9) = "J"c
        alphabet(10) = "K"c
        alphabet(11) = "L"c
        alphabet(12) = "M"c
        alphabet(13) = "N"c
        alphabet(14) = "O"c
        alphabet(15) = "P"c
        alphabet(16) = "Q"c
        alphabet(17) = "R"c
        alphabet(18) = "S"c
        alphabet(19) = "T"c
        alphabet(20) = "U"c
        alphabet(21) = "V"c
        alphabet(22) = "W"c
        alphabet(23) = "X"c
        alphabet(24) = "Y"c
        alphabet(25) = "Z"c

        Return alphabet
    End Function

#End Region

End Class
End Namespace
