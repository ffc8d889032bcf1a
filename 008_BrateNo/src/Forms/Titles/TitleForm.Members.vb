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


    ''' <summary>
    ''' Adds a lien. On a stored title (the form then offers Create New Lien) the lien added is one
    ''' recorded before: the user's last lien is copied with its document, made again only when its
    ''' Create New is ticked. Otherwise a new lien, whose document the title's receipt makes.
    ''' </summary>
    Private Sub AddLienButton_Click(sender As Object, e As EventArgs) Handles AddLienButton.Click
        If CreateNewLienButton.Visible Then
            _CopyPreviousLiens()
        Else
            _AddNewLien()
        End If
    End Sub

    ''' <summary>A new lien on the stored title; its document is made and receipted when the title is saved.</summary>
    Private Sub CreateNewLienButton_Click(sender As Object, e As EventArgs) Handles CreateNewLienButton.Click
        _AddNewLien()
    End Sub

    Private Sub _AddNewLien()
        If _title Is Nothing Then Exit Sub
        Dim lien As New TitleLien With {.Released = False, .CreatedBy = CurrentUser.UserID, .Sequence = _title.TitleLiens.Count}
        _title.TitleLiens.Add(lien)
        LiensBinding.Position = _title.TitleLiens.IndexOf(lien)
        LienRepeater.Refresh()
    End Sub

    ''' <summary>The title through the office's title layout, in the preview window.</summary>
    Private Sub _PreviewTitle()
        Dim report = _TitleReport(BrateNo.ReportDesigner.ReportTypeEnum.Title, "Title")
        If report IsNot Nothing Then report.Preview()
    End Sub

    ''' <summary>The title through the office's title layout on the printer named (the default when empty).</summary>
    Private Sub _PrintTitle(ByVal printer As String, ByVal copies As Integer)
        Dim report = _TitleReport(BrateNo.ReportDesigner.ReportTypeEnum.Title, "Title")
        If report IsNot Nothing Then report.Print(printer, copies)
    End Sub

    ''' <summary>The title's application through the office's application layout: previewed, or printed once.</summary>
    Private Sub _PrintApplication(ByVal preview As Boolean, ByVal printer As String)
        Dim report = _TitleReport(BrateNo.ReportDesigner.ReportTypeEnum.TitleApplication, "Title Application")
        If report Is Nothing Then Exit Sub
        If preview Then
            report.Preview()
        Else
            report.Print(printer, 1)
        End If
    End Sub

    ''' <summary>
    ''' The office's layout of the type (its first report definition) over this title and its liens;
    ''' Nothing, once the user is told, when the office has none.
    ''' </summary>
    Private Function _TitleReport(ByVal type As BrateNo.ReportDesigner.ReportTypeEnum, ByVal name As String) As Classes.ReportDesigner.ReportDefinition
        Dim definitionId As Integer
        Using db As New ServerDataDC
            definitionId = (From d In db.ReportDefinitions Where d.ReportType = CInt(type) Order By d.ReportDefinitionID Select d.ReportDefinitionID).FirstOrDefault()
        End Using
        If definitionId = 0 Then
            MessageBox.Show("The " & name.ToLower() & " could not be printed.  There is no " & name.ToLower() & " report definition.", "Missing Report Definition", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        End If
        If _title.ID <> 0 AndAlso Not _title.TitleLiens.IsLoaded Then _title.TitleLiens.Load()
        Dim report As New Classes.ReportDesigner.ReportDefinition
        report.Open(definitionId, type)
        report.Name = name & " " & _title.Number
        report.DataKey = _title.ID
        report.DataSource = New List(Of Object) From {_title}
        Return report
    End Function

    ''' <summary>
    ''' Fills the vessel, hull, propulsion and engine lists: by name when the alpha button shows "A",
    ''' else by code with the code shown; keepSelection keeps the values chosen.
    ''' </summary>
    Private Sub _LoadWatercraftLookups(ByVal keepSelection As Boolean)
        Dim alpha As Boolean = (WatercraftAlphaButtonEdit.EditValue & "") = "A"
        Dim lists = _repo.Watercraft
        For Each pair In {Tuple.Create(VesselCombo, lists.Vessels), Tuple.Create(HullCombo, lists.Hulls), Tuple.Create(PropulsionCombo, lists.Propulsions), Tuple.Create(EngineCombo, lists.Engines)}
            Dim combo As ComboBox = pair.Item1
            Dim kept As Object = If(keepSelection, combo.SelectedValue, Nothing)
            Dim values = If(alpha, pair.Item2.OrderBy(Function(v) v.Name), pair.Item2.OrderBy(Function(v) v.Code)).ToList()
            values.Insert(0, New WatercraftLookup With {.Code = Nothing, .Name = ""})
            combo.DataSource = Nothing
            combo.DisplayMember = If(alpha, "Name", "CodeNameCombo")
            combo.ValueMember = "Code"
            combo.DataSource = values
            combo.SelectedIndex = -1
            If kept IsNot Nothing Then combo.SelectedValue = kept
        Next
    End Sub
    ''' <summary>
    ''' The links' documents and receipt, the issuing user and the status are only shown: their
    ''' bindings never write back (a link left blank has no number to give its title or lien).
    ''' </summary>
    Private Sub _BindShownValuesOneWay()
        For Each shown As Control In {ViewReceiptLink, ViewDocumentLink, IssuedByTextBox, StatusLabel, ViewLienDocumentLinkLabel, ViewTermDocumentLinkLabel}
            For Each binding As Binding In shown.DataBindings
                binding.DataSourceUpdateMode = DataSourceUpdateMode.Never
            Next
        Next
    End Sub
    ''' <summary>Adds Cancel Title... to the window's Title menu.</summary>
    Private Sub TitleForm_AddCancelTitle(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim cancelItem As New DevExpress.XtraBars.BarButtonItem(BarManager1, "Cancel Title...") With {.Name = "CancelTitleBarButton"}
        TitleMenu.AddItem(cancelItem)
        AddHandler cancelItem.ItemClick, AddressOf CancelTitleBarButton_ItemClick
    End Sub

    ''' <summary>
    ''' Cancels the stored title, while it is not being edited, as of the date, time and reason asked;
    ''' for users who may edit titles.
    ''' </summary>
    Private Sub CancelTitleBarButton_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        If Not CurrentUser.HasRights("tl_edit") Then
            InsRightsMessage()
            Return
        End If
        If _title Is Nothing OrElse _title.ID <= 0 OrElse _title.Cancelled.GetValueOrDefault() OrElse Not UnlockTool.Enabled Then
            Beep()
            Return
        End If
        Using dialog As New TitleCancelForm With {.FormTitle = "Cancel Title"}
            If dialog.ShowDialog(Me) <> DialogResult.OK Then Return
            _title.Cancelled = True
            _title.CancelledDateTime = dialog.SelectedCancelDateTime
            _title.CancelledDescription = dialog.CancelReasonText.Text
        End Using
        _title.TitleAction = LogActionTypes.Update
        _repo.Titles.Save(_title)
        _LoadTitle(_title.ID)
    End Sub
End Class
End Namespace
