Namespace BrateNo.Forms.ImportExportEmail
''' <summary>
''' A box for several email addresses separated by ";". While the last address is typed, the
''' first address of Values that starts with it is completed in place, the added part selected,
''' so typing on replaces it and ";" or Tab keeps it.
''' </summary>
Public Class MultiEmailAddressAutoComplete
    Inherits TextBox

    Private _values As BrateNo.Common.POCO.EmailAddress() = {}

    Public Property Values As BrateNo.Common.POCO.EmailAddress()
        Get
            Return _values
        End Get
        Set(value As BrateNo.Common.POCO.EmailAddress())
            _values = If(value, New BrateNo.Common.POCO.EmailAddress() {})
        End Set
    End Property

    Protected Overrides Sub OnKeyUp(e As KeyEventArgs)
        MyBase.OnKeyUp(e)
        ' Deleting and moving must not complete again what the user just took away.
        If e.KeyCode = Keys.Back OrElse e.KeyCode = Keys.Delete OrElse e.KeyCode = Keys.Left OrElse e.KeyCode = Keys.Right OrElse
            e.KeyCode = Keys.Home OrElse e.KeyCode = Keys.End OrElse e.KeyCode = Keys.ShiftKey OrElse e.KeyCode = Keys.ControlKey Then Exit Sub
        If Me.SelectionStart <> Me.TextLength OrElse Me.SelectionLength > 0 Then Exit Sub

        Dim start As Integer = Me.Text.LastIndexOf(";"c) + 1
        Dim typed As String = Me.Text.Substring(start).TrimStart()
        If typed = "" Then Exit Sub
        Dim match = _values.Where(Function(v) v IsNot Nothing AndAlso v.EmailAddress IsNot Nothing).Select(Function(v) v.EmailAddress).
            FirstOrDefault(Function(v) v.StartsWith(typed, StringComparison.OrdinalIgnoreCase) AndAlso v.Length > typed.Length)
        If match Is Nothing Then Exit Sub

        Dim typedLength As Integer = Me.TextLength
        Me.Text = Me.Text & match.Substring(typed.Length)
        Me.SelectionStart = typedLength
        Me.SelectionLength = Me.TextLength - typedLength
    End Sub
End Class
End Namespace
