Imports System.Text.RegularExpressions

Namespace BrateNo.Common.Core
Public Module XmlHelpers

    ''' <summary>
    ''' Removes characters outside the XML Char production. Null, empty or whitespace-only input
    ''' returns String.Empty rather than the input. If the regex throws, the text is returned
    ''' unchanged.
    ''' </summary>
    Public Function CleanInvalidXmlChars(text As String) As String
        Dim re As String = "[^\x09\x0A\x0D\x20-\uFFFD]|[\uD800-\uDBFF](?![\uDC00-\uDFFF])|(?<![\uD800-\uDBFF])[\uDC00-\uDFFF]"
        Dim returnText As String = String.Empty

        ' from xml spec valid chars: 
        ' #x9 | #xA | #xD | [#x20-#xD7FF] | [#xE000-#xFFFD] | [#x10000-#x10FFFF]     
        ' any Unicode character, excluding the surrogate blocks, FFFE, and FFFF. 
        If Not String.IsNullOrWhiteSpace(text) Then
            Try
                returnText = Regex.Replace(text, re, "")
            Catch ex As Exception
                returnText = text
            End Try
        End If

        Return returnText
    End Function

End Module
End Namespace
