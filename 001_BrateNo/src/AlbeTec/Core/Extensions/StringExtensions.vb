' Extension methods for common string chores: blank checks, case-insensitive containment and
' replacement, fixed-length truncating and padding, swapping characters that Windows rejects in
' file names, and URL encoding with uppercase hex escapes.
Namespace BrateNo.Common.Core.Extensions

Public Module StringExtensions

	<System.Runtime.CompilerServices.Extension()> _
	Public Function HasValue(str As String) As Boolean
		Return Not String.IsNullOrWhiteSpace(str) AndAlso Not str Is Nothing
	End Function

	<System.Runtime.CompilerServices.Extension()> _
	Public Function [Like](str As String, other As String) As Boolean
		Return str.ToUpper().Contains(other.ToUpper())
	End Function

	<System.Runtime.CompilerServices.Extension()> _
	Public Function Truncate(value As String, maxLength As Integer) As String
		' Nothing and empty input come back unchanged, and longer text is cut to its first
		' maxLength characters.
		If String.IsNullOrEmpty(value) Then Return value
		Return If(value.Length <= maxLength, value, value.Substring(0, maxLength))
	End Function

	<System.Runtime.CompilerServices.Extension()>
	Public Function PadOrTruncateToLength(value As String,
											   length As Integer, paddingChar As Char) As String
		' Blank or whitespace-only input yields an empty string, not a padded one. Otherwise the
		' result is exactly length characters, e.g. ("abc", 5, "0"c) gives "abc00" and ("abcdef",
		' 4, "0"c) gives "abcd".
		If String.IsNullOrWhiteSpace(value) Then Return String.Empty

		value = If(value.Length <=
					   length, value, value.Substring(0, length))

		value = value.PadRight(length, paddingChar)
		Return value
	End Function

	<System.Runtime.CompilerServices.Extension()>
	Public Function ReplaceCaseInsensitive(str As String, oldValue As String, newValue As String) As String
		Dim lastMatchIndex As Integer = 0, result As String = str
		Dim comparison As StringComparison = StringComparison.InvariantCultureIgnoreCase

		If oldValue Is Nothing Then
			oldValue = String.Empty
		End If
		If newValue Is Nothing Then
			newValue = String.Empty
		End If
		' An empty oldValue leaves the text unchanged and keeps the loop from running forever.
		Dim matchIndex As Integer = If(oldValue.Length = 0, -1, result.IndexOf(oldValue, comparison))

		While matchIndex > -1
			result = result.Remove(matchIndex, oldValue.Length)
			result = result.Insert(matchIndex, newValue)
			lastMatchIndex = matchIndex + newValue.Length
			' The search resumes after the inserted text, so a newValue that contains oldValue is
			' not matched again. For example, "aXbx" with "x" replaced by "yx" becomes "ayxbyx":
			' the second search starts at 3 and the third at 6.
			matchIndex = result.IndexOf(oldValue, lastMatchIndex, comparison)
		End While

		Return result

	End Function

	<System.Runtime.CompilerServices.Extension()>
	Public Function ReplaceInvalidWindowsCharacters(sourceString As String, replacementCharacter As String) As String
		Dim normalCharString As String

		' Each of these nine characters becomes replacementCharacter, e.g. "a/b:c" with "_" gives
		' "a_b_c".
		normalCharString = sourceString.Replace("/", replacementCharacter) _
			.Replace("\", replacementCharacter) _
			.Replace(":", replacementCharacter) _
			.Replace("*", replacementCharacter) _
			.Replace("""", replacementCharacter) _
			.Replace("?", replacementCharacter) _
			.Replace(">", replacementCharacter) _
			.Replace("<", replacementCharacter) _
			.Replace("|", replacementCharacter)

		Return normalCharString
	End Function

#Region " UppercaseURLEncode "

	''' <summary>
	''' URL encodes a string, but uppercases the hexadecimal characters
	''' </summary>
	''' <param name="sourceString">String to encode</param>
	''' <returns>Encoded string with upper case characters in the hexadecimal area specified by RFC 2396</returns>
	''' <remarks>Uses System.Web.HttpUtility.UrlEncode</remarks>
	<System.Runtime.CompilerServices.Extension()>
	Public Function UppercaseURLEncode(sourceString As String) As String
		' we just want to match "%xx"
		Dim workArray() As Char = System.Web.HttpUtility.UrlEncode(sourceString).ToCharArray()
		' UrlEncode writes hex escapes in lowercase, e.g. "a/b" becomes "a%2fb", which this loop
		' turns into "a%2Fb".
		For ii As Integer = 0 To workArray.Length - 2
			If workArray(ii).ToString.Equals("%", StringComparison.OrdinalIgnoreCase) Then
				workArray(ii + 1) = Char.ToUpper(workArray(ii + 1))
				workArray(ii + 2) = Char.ToUpper(workArray(ii + 2))
			End If
		Next
		Return New String(workArray)
	End Function

#End Region
End Module
End Namespace
