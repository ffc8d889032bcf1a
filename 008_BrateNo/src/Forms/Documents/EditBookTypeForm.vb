' Edits a BookType object in place and saves it through DocumentService. The constructor first
' copies the incoming object into a snapshot, then fills the instrument list and the fields. OK
' writes the controls back into the caller's object and saves. Cancel copies the snapshot back.
' Instruments tied to another book type are shown gray and their IDs kept in a list. Checking one
' of them asks whether to reassign it. The auto-book checkbox controls which numbering fields can
' be edited.
Imports BrateNo.Services
Imports BrateNo.Forms.MiscellaneousDialogs
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Core
Imports BrateNo.Common.POCO
Namespace BrateNo.Forms.Documents
Public Class EditBookTypeForm

    ReadOnly _bookLabel As String
    ''' <summary>
    ''' The caller's object. It is changed directly, so edits are visible to the caller even before
    ''' a save succeeds.
    ''' </summary>
    ReadOnly _bookType As Common.POCO.BookType
    ''' <summary>
    ''' Snapshot taken before any edits. Cancel copies it back into _bookType.
    ''' </summary>
    ReadOnly _originalBookType As Common.POCO.BookType
    ReadOnly _pageLabel As String
    ReadOnly _nonDocumentInstruments As List(Of AssociatedInstrument)
    ''' <summary>
    ''' IDs of instruments bound to a different book type. It is filled once in _LoadInstruments and
    ''' never shrinks, so a reassigned instrument still counts as "other" for the check handlers.
    ''' </summary>
    ReadOnly _otherAssignedInstruments As List(Of Integer)

    Public Sub New(isNew As Boolean, bookType As Common.POCO.BookType)
        InitializeComponent()
        _bookLabel = modMain.BookLabel
        _pageLabel = modMain.PageLabel
        _bookType = bookType
        _originalBookType = New Common.POCO.BookType()

        ' Must exist before _LoadInstruments adds to it.
        _otherAssignedInstruments = New List(Of Integer)()

        ' The snapshot is taken before the controls are loaded, so it holds exactly what the
        ' caller passed in.
        _CopyBookType(_bookType, _originalBookType)

        Dim instrumentService As New InstrumentService(modMain.SqlConnectionString)
        _nonDocumentInstruments = instrumentService.GetBookTypeAssociatedInstrumentsList()


        If isNew Then
            Text = String.Format("Add {0} Type", _bookLabel)
        Else
            Text = String.Format("Edit {0} Type", _bookLabel)
        End If


        _LoadInstruments()
        _LoadFields()

    End Sub


#Region "Private Methods"

    ''' <summary>
    ''' Copies every scalar field and rebuilds AssociatedInstruments with new InstrumentLite
    ''' objects, so the two objects never share list items. The target's list must already exist,
    ''' because it is cleared rather than replaced.
    ''' </summary>
    Private Sub _CopyBookType(source As Common.POCO.BookType, target As Common.POCO.BookType)
        target.AutoRoll = source.AutoRoll
        target.AllowOverage = source.AllowOverage
        target.AutoBook = source.AutoBook
        target.BookTypeID = source.BookTypeID
        target.CurrentBookName = source.CurrentBookName
        target.IncrementType = source.IncrementType
        target.TypeName = source.TypeName
        target.MaxAvailablePages = source.MaxAvailablePages
        target.NextAvailablePage = source.NextAvailablePage
        target.CurrentVolCertName = source.CurrentVolCertName

        target.AssociatedInstruments.Clear()
        For Each instrument As InstrumentLite In source.AssociatedInstruments
            target.AssociatedInstruments.Add(New InstrumentLite With {.InstrumentId = instrument.InstrumentId, .InstrumentName = instrument.InstrumentName})
        Next
    End Sub


    Private Sub _LoadFields()
        CheckBoxAutoRoll.Checked = _bookType.AutoRoll
        CheckBoxAllowOverage.Checked = _bookType.AllowOverage
        TextBoxTypeName.Text = _bookType.TypeName
        ' Setting this text raises TextChanged. If the name is not numeric, that unchecks
        ' AutoRoll, which in turn clears AllowOverage, even though both were just loaded as
        ' checked.
        TextBoxCurrentBook.Text = _bookType.CurrentBookName
        ' An unset nullable value shows as an empty box.
        TextBoxNextAvailablePage.Text = If(_bookType.NextAvailablePage.HasValue, _bookType.NextAvailablePage.Value, String.Empty)
        TextBoxMaxPages.Text = If(_bookType.MaxAvailablePages.HasValue, _bookType.MaxAvailablePages.Value, String.Empty)
        TextBoxCurrentVolCert.Text = _bookType.CurrentVolCertName
        CheckboxAutoBook.Checked = _bookType.AutoBook
        ' Any other IncrementType value leaves both radio buttons as the designer set them.
        If _bookType.IncrementType = Common.Enums.IncrementTypes.PerImage Then
            RadioButtonPageForEachDocumentPage.Checked = True
        ElseIf _bookType.IncrementType = Common.Enums.IncrementTypes.PerDocument Then
            RadioButtonPagePerDocument.Checked = True
        End If

        InstrumentBookTypeNameLabel.Text = String.Format("{0} Type Name: {1}", _bookLabel, _bookType.TypeName)

        _UpdateAutoBookFieldsEnabledState()
    End Sub


    Private Sub _LoadInstruments()

        For Each instrument As AssociatedInstrument In _nonDocumentInstruments
            Dim listViewInstrument As New ListViewItem
            listViewInstrument.Text = instrument.InstrumentName
            listViewInstrument.Tag = instrument.InstrumentID

            ' Example with BookTypeID 5: an instrument with AssociatedObjectId 3 is grayed and
            ' recorded, one with 5 is checked, and one with 0 or Nothing stays plain and
            ' unchecked. For a new book type with ID 0, nothing is pre-checked.
            If instrument.AssociatedObjectId.HasValue AndAlso instrument.AssociatedObjectId.Value <> _bookType.BookTypeID AndAlso instrument.AssociatedObjectId <> 0 Then
                listViewInstrument.ForeColor = Color.Gray
                _otherAssignedInstruments.Add(instrument.InstrumentID)

            ElseIf instrument.AssociatedObjectId.HasValue AndAlso instrument.AssociatedObjectId.Value = _bookType.BookTypeID AndAlso _bookType.BookTypeID <> 0 Then
                listViewInstrument.Checked = True
            End If

            ListViewInstruments.Items.Add(listViewInstrument)
        Next

    End Sub


    ''' <summary>
    ''' Runs from Load, after the constructor has filled the fields. It swaps the configured book,
    ''' page and vol-cert terms into the captions.
    ''' </summary>
    Private Sub _ReplaceLabels()
        BookTypeNameLabel.Text = String.Format("{0} Type Name", _bookLabel)
        AutoBookGroupBox.Text = String.Format("Auto-{0} Options", _bookLabel)
        CheckboxAutoBook.Text = String.Format("Enable Auto-{0}", _bookLabel)

        If modMain.ShowVolCert Then
            CurrentVolCertLabel.Visible = True
            TextBoxCurrentVolCert.Visible = True
            CurrentVolCertLabel.Text = String.Format("Current {0}:", modMain.VolCertLabel)
        Else
            CurrentVolCertLabel.Visible = False
            TextBoxCurrentVolCert.Visible = False
        End If

        CurrentBookLabel.Text = String.Format("Current {0}:", _bookLabel)
        NextPageLabel.Text = String.Format("Next Available {0}:", _pageLabel)
        ' Plural rule: "Page" ends in e and becomes "Pages". "Box" does not and becomes "Boxes".
        ' The check is on lower case, so "PAGE" also takes "s".
        MaxPageLabel.Text = String.Format("Maximum {0}{1} Allowed:", _pageLabel, If(_pageLabel.ToLower().EndsWith("e"), "s", "es"))

        AutoPageGroupBox.Text = String.Format("Auto-{0} Incrementing", _pageLabel)
        RadioButtonPagePerDocument.Text = String.Format("1 {0} per document", _pageLabel.ToLower())
        RadioButtonPageForEachDocumentPage.Text = String.Format("1 {0} for each document page", _pageLabel.ToLower())

        InstrumentBookTypeNameLabel.Text = String.Format("{0} Type Name: {1}", _bookLabel, _bookType.TypeName)
    End Sub


    ''' <summary>
    ''' Each numbering field is editable only with auto-book on. AutoRoll also needs a numeric
    ''' current book, for example "12" but not "A12". AllowOverage also needs AutoRoll checked. This
    ''' only enables or disables and never unchecks.
    ''' </summary>
    Private Sub _UpdateAutoBookFieldsEnabledState()
        TextBoxCurrentBook.Enabled = CheckboxAutoBook.Checked
        TextBoxNextAvailablePage.Enabled = CheckboxAutoBook.Checked
        TextBoxMaxPages.Enabled = CheckboxAutoBook.Checked
        TextBoxCurrentVolCert.Enabled = CheckboxAutoBook.Checked
        CheckBoxAutoRoll.Enabled = CheckboxAutoBook.Checked AndAlso IsNumeric(TextBoxCurrentBook.Text)
        CheckBoxAllowOverage.Enabled = CheckboxAutoBook.Checked AndAlso CheckBoxAutoRoll.Checked
    End Sub


    ''' <summary>
    ''' The three nullable fields are reset first, so a blank or non-numeric box leaves them
    ''' Nothing. For example, "abc" in the next page box saves as Nothing. Values are read even from
    ''' disabled boxes.
    ''' </summary>
    Private Sub _UpdateBookTypeFromForm()
        _bookType.NextAvailablePage = Nothing
        _bookType.MaxAvailablePages = Nothing
        _bookType.CurrentBookName = Nothing
        _bookType.AutoRoll = CheckBoxAutoRoll.Checked
        _bookType.AllowOverage = CheckBoxAllowOverage.Checked
        _bookType.AutoBook = CheckboxAutoBook.Checked

        ' Anything other than "per document" maps to PerImage.
        _bookType.IncrementType = If(Not RadioButtonPagePerDocument.Checked, Common.Enums.IncrementTypes.PerImage, Common.Enums.IncrementTypes.PerDocument)

        _bookType.TypeName = modMain.SQLSafe(TextBoxTypeName.Text, False)
        _bookType.CurrentVolCertName = modMain.SQLSafe(TextBoxCurrentVolCert.Text, False)
        _bookType.CurrentBookName = TextBoxCurrentBook.Text

        If IsNumeric(TextBoxNextAvailablePage.Text) Then
            ' IsNumeric accepts decimals. An entry of 3.6 passes and the conversion rounds it to
            ' 4.
            _bookType.NextAvailablePage = CType(TextBoxNextAvailablePage.Text, Integer)
        End If

        If IsNumeric(TextBoxMaxPages.Text) Then
            _bookType.MaxAvailablePages = CType(TextBoxMaxPages.Text, Integer)
        End If

        ' The list is rebuilt only from checked items. Each item's Tag holds the InstrumentID set
        ' in _LoadInstruments.
        _bookType.AssociatedInstruments.Clear()
        For Each checkedItem As ListViewItem In ListViewInstruments.CheckedItems
            _bookType.AssociatedInstruments.Add(New InstrumentLite With {.InstrumentId = CType(checkedItem.Tag, Integer), .InstrumentName = checkedItem.Text})
        Next

    End Sub


    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        ' Also undoes changes written into the caller's object by an earlier OK click that left
        ' the dialog open.
        _CopyBookType(_originalBookType, _bookType)
    End Sub


    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click

        _UpdateBookTypeFromForm()
        Dim documentService As New DocumentService(modMain.SqlConnectionString)

        ' The first save is called with True. If it returns no validation items, result stays OK
        ' and the dialog closes without a second call.
        Dim validationItems As List(Of ValidationItem) = documentService.SaveBookType(_bookType, True).ValidationResults

        Dim result As DialogResult = DialogResult.OK

        If validationItems.Any() Then
            Using validationResultsForm As New DisplayValidationResultsForm(validationItems)
                result = validationResultsForm.ShowDialog(Me)
            End Using
            ' The second save, with False, runs only if the user accepts the validation results
            ' dialog with OK.
            If result = DialogResult.OK Then documentService.SaveBookType(_bookType, False)
        End If

        ' Saved, the dialog closes with OK; declined warnings keep it open for corrections.
        If result = DialogResult.OK Then DialogResult = Windows.Forms.DialogResult.OK

    End Sub


    Private Sub CheckboxAutoBook_CheckedChanged(sender As Object, e As EventArgs) Handles CheckboxAutoBook.CheckedChanged
        _UpdateAutoBookFieldsEnabledState()
    End Sub


    Private Sub CheckBoxAutoRoll_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxAutoRoll.CheckedChanged
        If CheckBoxAutoRoll.Checked Then
            CheckBoxAllowOverage.Enabled = True
        Else
            ' AllowOverage is unchecked before being disabled, so a hidden true value cannot
            ' survive.
            CheckBoxAllowOverage.Checked = False
            CheckBoxAllowOverage.Enabled = False
        End If
    End Sub


    Private Sub EditBookTypesForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Focusing the name box raises its Enter handler, which selects the existing text.
        Me.ActiveControl = TextBoxTypeName
        _ReplaceLabels()
    End Sub

    ''' <summary>
    ''' Skips instruments owned by other book types, so check-all never raises the reassignment
    ''' prompt.
    ''' </summary>
    Private Sub LinkCheckAll_Click(sender As Object, e As EventArgs) Handles LinkCheckAll.Click
        For Each item As ListViewItem In ListViewInstruments.Items
            If Not _otherAssignedInstruments.Contains(item.Tag) Then
                item.Checked = True
            End If
        Next
    End Sub


    ''' <summary>
    ''' Unchecking a reassigned instrument raises ItemCheck, which turns it gray again.
    ''' </summary>
    Private Sub LinkUncheckAll_Click(sender As Object, e As EventArgs) Handles LinkUncheckAll.Click
        For Each item As ListViewItem In ListViewInstruments.CheckedItems
            item.Checked = False
        Next
    End Sub


    ''' <summary>
    ''' ItemCheck fires before the state changes, so overwriting e.NewValue can veto the change. The
    ''' prompt defaults to No, so pressing Enter keeps the other assignment.
    ''' </summary>
    Private Sub ListViewInstruments_ItemCheck(sender As Object, e As ItemCheckEventArgs) Handles ListViewInstruments.ItemCheck

        If e.CurrentValue = CheckState.Unchecked AndAlso e.NewValue = CheckState.Checked Then
            Dim instrumentId As Integer = ListViewInstruments.Items(e.Index).Tag
            If _otherAssignedInstruments.Any(Function(otherId) otherId = instrumentId) Then
                Dim result As Boolean = MessageBox.Show("This instrument is assigned to another Book Type.  Would you like to re-assign it to this one?",
                                                "Override Selection",
                                                MessageBoxButtons.YesNo,
                                                MessageBoxIcon.Question,
                                                MessageBoxDefaultButton.Button2) = DialogResult.Yes


                If result Then
                    e.NewValue = CheckState.Checked
                    ' Black marks the instrument as now claimed here. Its ID stays in
                    ' _otherAssignedInstruments.
                    ListViewInstruments.Items(e.Index).ForeColor = Color.Black
                Else
                    e.NewValue = CheckState.Unchecked
                End If

            End If
        ElseIf e.CurrentValue = CheckState.Checked AndAlso e.NewValue = CheckState.Unchecked Then
            ' Because reassigned IDs stay in _otherAssignedInstruments, unchecking one restores
            ' its gray "owned elsewhere" look.
            Dim tag = ListViewInstruments.Items(e.Index).Tag
            Dim result As Boolean = _otherAssignedInstruments.Contains(tag)
            If result Then
                ListViewInstruments.Items(e.Index).ForeColor = Color.Gray
            End If
        End If

    End Sub

    Private Sub TextBoxCurrentBook_Enter(sender As Object, e As EventArgs) Handles TextBoxCurrentBook.Enter
        ' BeginInvoke queues SelectAll to run after focus handling finishes, so the click or tab
        ' that moved focus does not reset the selection. The other Enter handlers below follow the
        ' same pattern.
        BeginInvoke(New System.Action(Sub() CType(sender, Windows.Forms.TextBox).SelectAll()))
    End Sub


    Private Sub TextBoxCurrentVolCert_Enter(sender As Object, e As EventArgs) Handles TextBoxCurrentVolCert.Enter
        BeginInvoke(New System.Action(Sub() CType(sender, Windows.Forms.TextBox).SelectAll()))
    End Sub


    Private Sub TextBoxMaxPages_Enter(sender As Object, e As EventArgs) Handles TextBoxMaxPages.Enter
        BeginInvoke(New System.Action(Sub() CType(sender, Windows.Forms.TextBox).SelectAll()))
    End Sub


    Private Sub TextBoxNextAvailablePage_Enter(sender As Object, e As EventArgs) Handles TextBoxNextAvailablePage.Enter
        BeginInvoke(New System.Action(Sub() CType(sender, Windows.Forms.TextBox).SelectAll()))
    End Sub


    Private Sub TextBoxTypeName_Enter(sender As Object, e As EventArgs) Handles TextBoxTypeName.Enter
        BeginInvoke(New System.Action(Sub() CType(sender, Windows.Forms.TextBox).SelectAll()))
    End Sub

    ''' <summary>
    ''' Same numeric rule as _UpdateAutoBookFieldsEnabledState, except that it also unchecks
    ''' AutoRoll. That uncheck, through CheckBoxAutoRoll_CheckedChanged, also clears AllowOverage.
    ''' Example: "12" enables AutoRoll, while "12A" unchecks and disables it.
    ''' </summary>
    Private Sub TextBoxCurrentBook_TextChanged(sender As Object, e As EventArgs) Handles TextBoxCurrentBook.TextChanged
        If IsNumeric(TextBoxCurrentBook.Text) Then
            CheckBoxAutoRoll.Enabled = True
        Else
            CheckBoxAutoRoll.Checked = False
            CheckBoxAutoRoll.Enabled = False
        End If
    End Sub

#End Region

End Class
End Namespace
