' Shows AllowProtectedVinChangeForm as a modal dialog with the VIN, title number, action and
' whether the user has the titles_verify_protected_vin right, and returns True only when the
' dialog closes with OK.
Imports BrateNo.Forms.Titles
Namespace BrateNo
Module TitlesModule

    Public Function AllowChangeToProtectedVin(ByVal vin As String, ByVal titleNumber As String, ByVal action As String) As Boolean
        Dim rtValue = False

        Dim protectTransferVinForm As New AllowProtectedVinChangeForm()
        protectTransferVinForm.HasPermissions = CurrentUser.HasRights("titles_verify_protected_vin")
        protectTransferVinForm.VIN = vin
        protectTransferVinForm.Action = action
        ' Adding "" turns a Nothing title number into an empty string.
        protectTransferVinForm.TitleNumber = titleNumber & ""
        If (protectTransferVinForm.ShowDialog() = DialogResult.OK) Then
            rtValue = True
        End If


        Return rtValue
    End Function

End Module
End Namespace
