' A combo box that rewrites its text through FormatHelpers.FormatTime when it loses focus, passing
' the long-format flag. It always reports that focus rectangles should be shown.
Imports BrateNo.Common.Core
Imports System.Windows.Forms

Namespace BrateNo.Controls.Core
	Public Class BrateNoReadOnlyComboBox
		Inherits ComboBox

		Public Property UseLongTimeFormat As Boolean

		Private Sub BrateNoTimeTextBox_Leave(sender As Object, e As System.EventArgs) Handles Me.Leave
			Me.Text = FormatHelpers.FormatTime(Me.Text, Me.UseLongTimeFormat)
		End Sub

		Protected Overrides ReadOnly Property ShowFocusCues As Boolean
			Get
				Return True
			End Get
		End Property
	End Class
End Namespace
