Namespace BrateNo
''' <summary>
''' The box a document or title number is typed in. The number also names the document's image
''' files, so HasInvalid tells whether a number typed in it (the box not read-only) holds a character a
''' file name cannot (\ / : ? " * &lt; &gt; |); the program's own "&lt; - auto - &gt;" is no typed number.
''' </summary>
Public Class DocumentNumberTextBox
    Inherits TextBox

    Private Shared ReadOnly InvalidCharacters As Char() = {"\"c, "/"c, ":"c, "?"c, """"c, "*"c, "<"c, ">"c, "|"c}

    Public ReadOnly Property HasInvalid As Boolean
        Get
            Return Not Me.ReadOnly AndAlso Me.Text.IndexOfAny(InvalidCharacters) >= 0
        End Get
    End Property
End Class
End Namespace
