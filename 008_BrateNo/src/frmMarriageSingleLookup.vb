' A form that edits one marriage-license lookup value through an embedded control. LoadValidation
' must be called before the form is shown: it wires the control's events and loads the validator.
' Pressing OK asks the control to save, and the result comes back as an event. Success closes the
' form with DialogResult.OK, while failure lists the critical messages in a warning dialog and
' leaves this form open.
Imports MarriageLicenseModule
Imports MarriageLicenseModule.Domain
Imports MarriageLicenseModule.Domain.TypeDefinition

Namespace BrateNo
Public Class frmMarriageSingleLookup
    Public Sub LoadValidation(ByVal validatorId As Integer, ByVal type As ValidationType)
        AddHandler MarriageSingleLookupValue1.InvalidEntryError, AddressOf Me.HandleInvalidEntryError
        AddHandler MarriageSingleLookupValue1.SuccessfulEntry, AddressOf Me.HandleValidEntry
        MarriageSingleLookupValue1.LoadValidator(validatorId, type)
    End Sub

    Private Sub btnOkay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOkay.Click
        ' Nothing is returned here; the outcome arrives through the handlers that LoadValidation
        ' attached.
        MarriageSingleLookupValue1.SaveValidator()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub HandleInvalidEntryError(ByVal sender As System.Object, ByVal e As MarriageLicenseModule.Domain.ValidationErrorEventArgs)
        If e IsNot Nothing Then
            Dim warningList = New frmWarnList
            For Each warning In e.Criticals
                warningList.AddWarning(warning, True, -1)
            Next
            warningList.ShowDialog(Me)
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
            ' explicitly.
            warningList.Dispose()
        End If
    End Sub

    Private Sub HandleValidEntry(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Setting DialogResult lets the caller that showed this form see OK once it closes.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
End Namespace
