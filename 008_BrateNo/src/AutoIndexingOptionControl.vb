' Moves the auto-indexing settings between stored option strings and this control's text box,
' check boxes and radio buttons. LoadOptions fills the controls from the stored values and Save
' writes them back, so a folder picked with the browse button is kept only after Save runs.
Namespace BrateNo
Public Class AutoIndexingOptionControl
    Public Sub LoadOptions()
        LoadSavedValues()
    End Sub
    Private Sub LoadSavedValues()
        txtAutoIndexImagePath.Text = AppOptions.GetOption("AutoIndexPath")
        ' Any value other than "upper" unchecks upper case, and preserve case is then selected
        ' from it.
        If AppOptions.GetOption("ai_text_case") = "upper" Then
            radAIUpperCase.Checked = True
        Else
            radAIUpperCase.Checked = False
        End If
        AutoIndexLegalDescriptionCheckBox.Checked = If(AppOptions.GetOption("AutoIndex_LegalDescription") = "yes", True, False)
        ' Only an exact "no" unchecks this box, so a missing value shows as checked.
        AutoValidateCheckBox.Checked = If(AppOptions.GetOption("automatic_move_to_validation") = "no", False, True)
        radAIPreserveCase.Checked = Not radAIUpperCase.Checked
    End Sub
    Public Sub Save()
        AppOptions.SetOption("AutoIndexPath", txtAutoIndexImagePath.Text, Nothing, Nothing)
        AppOptions.SetOption("AutoIndex_LegalDescription", If(AutoIndexLegalDescriptionCheckBox.Checked = True, "yes", "no"), Nothing, Nothing)
        AppOptions.SetOption("automatic_move_to_validation", If(AutoValidateCheckBox.Checked = True, "yes", "no"), Nothing, Nothing)
        ' If neither button is checked, the stored case value is left unchanged.
        If radAIUpperCase.Checked = True Then
            AppOptions.SetOption("ai_text_case", "upper", Nothing, Nothing)
        ElseIf radAIPreserveCase.Checked = True Then
            AppOptions.SetOption("ai_text_case", "preserve", Nothing, Nothing)
        End If
    End Sub
    Private Sub btnAIPathBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAIPathBrowse.Click
        Dim fb As New FolderBrowserDialog
        fb.Description = "Select the folder to export multi-page TIFFs to"
        fb.SelectedPath = txtAutoIndexImagePath.Text
        ' The text box changes only when the dialog closes with OK.
        If fb.ShowDialog(Me) = DialogResult.OK Then
            txtAutoIndexImagePath.Text = fb.SelectedPath
        End If
    End Sub
End Class
End Namespace
