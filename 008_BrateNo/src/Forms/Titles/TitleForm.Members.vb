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

    ''' <summary>The VIN and its inspection follow the form's lock state.</summary>
    Private Sub _VinEnable(ByVal state As FormControlStates)
        For Each c As Control In {VINText, VinInspectionCheckBox, VinInspectionTypeComboBox}
            c.Enabled = (state <> FormControlStates.Disabled)
        Next
        VINText.ReadOnly = (state = FormControlStates.[ReadOnly])
    End Sub

    ''' <summary>
    ''' The lien is no longer released: its document and its termination document are no longer
    ''' related, and the lien forgets the termination document and release date.
    ''' </summary>
    Private Sub _RemoveRelatingDocumentsTermAndRelease(ByVal lien As TitleLien)
        Using dc As New ServerDataDC
            dc.RelatedDocs.DeleteAllOnSubmit(From rd In dc.RelatedDocs
                                             Where (rd.DocID = lien.DocID AndAlso rd.RelatedDocID = lien.TermDocID) OrElse
                                                   (rd.DocID = lien.TermDocID AndAlso rd.RelatedDocID = lien.DocID))
            dc.SubmitChanges()
        End Using
        lien.TermDocID = Nothing
        lien.ReleaseDateTime = Nothing
        _repo.Titles.Save(_title)
    End Sub

End Class
End Namespace
