Imports CSA.Titles.Domain

' The title form's own members that its other files call and none of them holds.
Namespace BrateNo.Forms.Titles
Partial Public Class TitleForm
    Inherits BratenoFormTemplate

    ''' <summary>Marks the title new or used; the toggle shows it through its binding to IsNew.</summary>
    Private Sub _SetNewness(ByVal newness As NewUsedTypes)
        _title.IsNew = (newness = NewUsedTypes.[New])
        NewUsedToggle.EditValue = _title.IsNew
    End Sub

    Private Sub _ToggleNewness()
        If _title Is Nothing OrElse Not NewUsedToggle.Enabled Then Exit Sub
        _SetNewness(If(_title.IsNew.GetValueOrDefault(), NewUsedTypes.Used, NewUsedTypes.[New]))
    End Sub

    ''' <summary>A lien's lines are printed on the title, 46 characters each at most.</summary>
    Private Function _LienLinesValid(ByVal lien As TitleLien) As Boolean
        Return {lien.Line1, lien.Line2, lien.Line3, lien.Line4}.All(Function(l) (l & "").Length <= 46)
    End Function

End Class
End Namespace
