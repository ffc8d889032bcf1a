' Shows a dialog for choosing a crop proportion and landscape flag, returning the choice by
' writing into the caller's CropOptionArgs. On opening, it checks the radio button that matches
' the user's saved "user_default_crop_proportion" option. OK copies the selection into the
' arguments and saves it as the new default. Cancel closes the dialog and leaves the arguments
' untouched.
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Enums
Imports BrateNo.Services

Namespace BrateNo.Forms.Documents
Public Class CropOptionsDialogForm

    ''' <summary>
    ''' The caller's own instance, so the caller reads the changes made by OK after the dialog
    ''' closes.
    ''' </summary>
    Private ReadOnly _args As CropOptionArgs

    Public Sub New(ByVal cropArgs As CropOptionArgs)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _args = cropArgs

        Dim utilsrv As New UtilitiesService(SqlConnectionString)
        ' Names are compared against the CropOptions names, ignoring case; a blank or unmatched
        ' value leaves the designer's default button checked.
        Dim use_default As String = utilsrv.GetOption(New BrateNo.Common.Criteria.OptionCriteria("user_default_crop_proportion", CurrentUser.UserID))
        If Not String.IsNullOrWhiteSpace(use_default) Then
            If use_default.Equals(CropOptions.Original.ToString, StringComparison.OrdinalIgnoreCase) Then
                RadioButtonOriginal.Checked = True
            ElseIf use_default.Equals(CropOptions.Letter.ToString, StringComparison.OrdinalIgnoreCase) Then
                RadioButtonLetter.Checked = True
            ElseIf use_default.Equals(CropOptions.Legal.ToString, StringComparison.OrdinalIgnoreCase) Then
                RadioButtonLegal.Checked = True
            ElseIf use_default.Equals(CropOptions.FreeForm.ToString, StringComparison.OrdinalIgnoreCase) Then
                RadioButtonFreeForm.Checked = True
            End If
        End If

    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonCancel.Click
        ' The arguments keep whatever values the caller supplied.
        Close()
    End Sub

    Private Sub ButtonOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonOk.Click
        If RadioButtonOriginal.Checked Then
            _args.CropOption = CropOptions.Original
        ElseIf RadioButtonLetter.Checked Then
            _args.CropOption = CropOptions.Letter
        ElseIf RadioButtonLegal.Checked Then
            _args.CropOption = CropOptions.Legal
        ElseIf RadioButtonFreeForm.Checked Then
            _args.CropOption = CropOptions.FreeForm
        End If
        ' Saved even when the checkbox is disabled.
        _args.Landscape = CheckBoxLandscape.Checked

        Dim utilssrv As New UtilitiesService(SqlConnectionString)
        ' The enum name is stored, which is the form the constructor's comparison expects next
        ' time.
        utilssrv.SetOption(New OptionCriteria("user_default_crop_proportion", CurrentUser.UserID) With {.OptionValue = _args.CropOption.ToString})
        Close()
    End Sub

    Private Sub RadioButtonFreeForm_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadioButtonFreeForm.CheckedChanged
        ' Disables Landscape while Free form is selected.
        CheckBoxLandscape.Enabled = Not RadioButtonFreeForm.Checked
    End Sub

    Private Sub RadioButtonOriginal_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadioButtonOriginal.CheckedChanged
        CheckBoxLandscape.Enabled = Not RadioButtonOriginal.Checked
    End Sub
End Class
End Namespace
