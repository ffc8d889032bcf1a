' Adds an Integer extension that appends an English ordinal suffix, used by the Torrens date
' properties to write days such as 22nd.
Namespace BrateNo.ReportDesigner 
Module Extensions

	<System.Runtime.CompilerServices.Extension()> _
	Public Function Suffixed(ByVal value As Integer) As String
		Dim ret As String = ""
		If value > 0 Then
			Select Case True
				' Checked first so 11, 12, 13 and numbers like 111 or 212 get th instead of st, nd
				' or rd.
				Case value Mod 100 = 11 Or value Mod 100 = 12 Or value Mod 100 = 13
					ret = value.ToString & "th"
				Case value Mod 10 = 1
					ret = value.ToString & "st"
				Case value Mod 10 = 2
					ret = value.ToString & "nd"
				Case value Mod 10 = 3
					ret = value.ToString & "rd"
				Case Else
					ret = value.ToString & "th"
			End Select
		Else
			' Zero and negative values get no suffix, only their plain number text.
			ret = value
		End If
		Return ret
		End Function
End Module

End Namespace
