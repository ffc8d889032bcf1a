Namespace BrateNo
''' <summary>
''' The box a document or title number is typed in. The number also names the document's image
''' files, so HasInvalid tells whether it holds a character a file name cannot (\ / : ? " * &lt; &gt; |).
''' </summary>
Public Class DocumentNumberTextBox
    Inherits TextBox

    Private Shared ReadOnly InvalidCharacters As Char() = {"\"c, "/"c, ":"c, "?"c, """"c, "*"c, "<"c, ">"c, "|"c}

    Public ReadOnly Property HasInvalid As Boolean
        Get
            Return Me.Text.IndexOfAny(InvalidCharacters) >= 0
        End Get
    End Property
End Class
End Namespace
