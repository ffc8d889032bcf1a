' Drives the lien rows of the title form and keeps the return-to address in step with the owner
' fields. Each repeater item is laid out in DrawItem from the entry of _title.TitleLiens at the
' same ItemIndex: visibility, the lien holder list, the document expiration lookup, which fields
' may be edited, and positions measured from the right edge. Resize repeats that positioning by
' stepping CurrentItemIndex through every item and then restoring it. The checkbox and key
' handlers act on LienRepeater.CurrentItemIndex, so they change whichever lien is current at that
' moment. When the copy checkbox is on and "Owner" is chosen, the owner fields are written to both
' the owner and return-to properties of _title and then shown in the return-to controls.
Imports CSA.Titles.Domain
Imports CSA.Titles.ValueObjects
Imports DevExpress.XtraEditors
Imports PureComponents.EntrySet
Imports BrateNo.Common
Imports DevExpress.XtraGrid.Views.Grid
Imports Keys = System.Windows.Forms.Keys

Namespace BrateNo.Forms.Titles
Partial Public Class TitleForm
    Inherits BratenoFormTemplate

    ''' <summary>
    ''' Runs once for each repeater item as it is drawn, and reads its lien by the item's ItemIndex,
    ''' so _title.TitleLiens must line up one to one with the repeater items.
    ''' </summary>
    Private Sub LienRepeater_DrawItem(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.PowerPacks.DataRepeaterItemEventArgs) Handles LienRepeater.DrawItem

        LienRepeater.Enabled = True

        Dim lienDocId As Integer? = _title.TitleLiens(e.DataRepeaterItem.ItemIndex).DocID

        Dim hastermdoc As Boolean = _title.TitleLiens(e.DataRepeaterItem.ItemIndex).HasTermDoc()
        Dim copiedlien As Boolean = _title.TitleLiens(e.DataRepeaterItem.ItemIndex).CopiedLien()
        Dim createdonoldtitle As Boolean = _title.TitleLiens(e.DataRepeaterItem.ItemIndex).CreatedOnOldTitle()
        Dim lienId As Int32? = _title.TitleLiens(e.DataRepeaterItem.ItemIndex).ID

        ' The document link starts out shown only for a nonzero DocID, but its Tag check further
        ' down sets the final visibility.
        e.DataRepeaterItem.Controls(ViewLienDocumentLinkLabel.Name).Visible = lienDocId IsNot Nothing AndAlso lienDocId <> 0

        ' A lien with no ID yet shows no release checkbox and no release date.
        e.DataRepeaterItem.Controls(ReleasedCheckBox.Name).Visible = Val(lienId) <> 0
        e.DataRepeaterItem.Controls(LienReleasedDateText.Name).Visible = Val(lienId) <> 0

        ' The holder list is filled only for an item whose Tag is still empty and is then tagged
        ' "Populated", so drawing the same item again does not add its parties a second time.
        If CType(e.DataRepeaterItem.Controls(LienHolderComboBox.Name), System.Windows.Forms.ComboBox).Tag = "" Then
            Dim PartiesDCList As List(Of PartyLookup) = Parties.ToList
            Dim ComboBoxRef As System.Windows.Forms.ComboBox = CType(e.DataRepeaterItem.Controls(LienHolderComboBox.Name), System.Windows.Forms.ComboBox)
            With ComboBoxRef
                ' The blank first entry has an empty code and name, so the holder can be left
                ' empty.
                .Items.Add(New ComboBoxItem With {.Text = "", .Value = New PartyLookup With {.PartyCode = "", .PartyName = ""}})
                For Each p As PartyLookup In PartiesDCList
                    .Items.Add(New ComboBoxItem With {.Text = p.PartyName, .Value = p})
                Next
            End With
            CType(e.DataRepeaterItem.Controls(LienHolderComboBox.Name), System.Windows.Forms.ComboBox).Tag = "Populated"
        End If

        e.DataRepeaterItem.Controls(ExpirationDateLabel.Name).Visible = lienDocId IsNot Nothing AndAlso lienDocId <> 0

        ' Each draw of an item with a document opens its own ServerDataDC and reads that
        ' document's ExpirationDate.
        If lienDocId IsNot Nothing AndAlso lienDocId.Value <> 0 Then
            Using dc As New ServerDataDC
                Dim ExpDate As Date? = (From d In dc.Documents
                    Where d.DocID = lienDocId
                    Select d.ExpirationDate).FirstOrDefault
                ' FirstOrDefault gives Nothing when no document row matches or the date is empty,
                ' and then the label is hidden instead of showing a date.
                If Not ExpDate.HasValue Then e.DataRepeaterItem.Controls(ExpirationDateLabel.Name).Visible = False Else e.DataRepeaterItem.Controls(ExpirationDateLabel.Name).Text = "Expires: " & CType(ExpDate, Date).ToShortDateString
            End Using
        End If


        ' The item and both document links are enabled first, so the locking below can never
        ' disable the links.
        e.DataRepeaterItem.Enabled = True
        e.DataRepeaterItem.Controls(ViewLienDocumentLinkLabel.Name).Enabled = True
        e.DataRepeaterItem.Controls(ViewTermDocumentLinkLabel.Name).Enabled = True



        ' While UnlockTool is enabled, every editable field of the lien is locked.
        If UnlockTool.Enabled = True Then
            e.DataRepeaterItem.Controls(LoanAmount.Name).Enabled = False
            e.DataRepeaterItem.Controls(LienPagesTextBox.Name).Enabled = False
            e.DataRepeaterItem.Controls(LienHolderComboBox.Name).Enabled = False
            e.DataRepeaterItem.Controls(NumberOfTitlesTextBox.Name).Enabled = False
            e.DataRepeaterItem.Controls(LienLine1.Name).Enabled = False
            e.DataRepeaterItem.Controls(LienLine2.Name).Enabled = False
            e.DataRepeaterItem.Controls(LienLine3.Name).Enabled = False
            e.DataRepeaterItem.Controls(LienLine4.Name).Enabled = False
            e.DataRepeaterItem.Controls(ReleasedCheckBox.Name).Enabled = False
            e.DataRepeaterItem.Controls(LienReleasedDateText.Name).Enabled = False
            e.DataRepeaterItem.Controls(LienNotesTextBox.Name).Enabled = False
        ElseIf (_title.ObjectState = DomainObjectStates.ReadOnly Or _title.ObjectState = DomainObjectStates.NewReadOnly Or copiedlien = True) And createdonoldtitle = False Then
            e.DataRepeaterItem.Controls(LoanAmount.Name).Enabled = False
            e.DataRepeaterItem.Controls(LienPagesTextBox.Name).Enabled = False
            e.DataRepeaterItem.Controls(LienHolderComboBox.Name).Enabled = False
            e.DataRepeaterItem.Controls(NumberOfTitlesTextBox.Name).Enabled = False
            e.DataRepeaterItem.Controls(LienLine1.Name).Enabled = True
            e.DataRepeaterItem.Controls(LienLine2.Name).Enabled = True
            e.DataRepeaterItem.Controls(LienLine3.Name).Enabled = True
            e.DataRepeaterItem.Controls(LienLine4.Name).Enabled = True
            e.DataRepeaterItem.Controls(ReleasedCheckBox.Name).Enabled = True
            e.DataRepeaterItem.Controls(LienReleasedDateText.Name).Enabled = True
            e.DataRepeaterItem.Controls(LienNotesTextBox.Name).Enabled = True
        Else
            e.DataRepeaterItem.Controls(LoanAmount.Name).Enabled = True
            e.DataRepeaterItem.Controls(LienPagesTextBox.Name).Enabled = True
            e.DataRepeaterItem.Controls(LienHolderComboBox.Name).Enabled = True
            e.DataRepeaterItem.Controls(NumberOfTitlesTextBox.Name).Enabled = True
            e.DataRepeaterItem.Controls(LienLine1.Name).Enabled = True
            e.DataRepeaterItem.Controls(LienLine2.Name).Enabled = True
            e.DataRepeaterItem.Controls(LienLine3.Name).Enabled = True
            e.DataRepeaterItem.Controls(LienLine4.Name).Enabled = True
            e.DataRepeaterItem.Controls(ReleasedCheckBox.Name).Enabled = True
            e.DataRepeaterItem.Controls(LienReleasedDateText.Name).Enabled = True
            e.DataRepeaterItem.Controls(LienNotesTextBox.Name).Enabled = True
        End If

        ' The link's Tag carries the document ID that the click handler opens, so an empty Tag
        ' hides the link and the recreate label whatever DocID said above.
        If e.DataRepeaterItem.Controls(ViewLienDocumentLinkLabel.Name).Tag Is Nothing OrElse e.DataRepeaterItem.Controls(ViewLienDocumentLinkLabel.Name).Tag.ToString() = "" Then
            e.DataRepeaterItem.Controls(ViewLienDocumentLinkLabel.Name).Visible = False
            e.DataRepeaterItem.Controls(RecreateLienLabel.Name).Visible = False
        Else
            e.DataRepeaterItem.Controls(ViewLienDocumentLinkLabel.Name).Visible = True
            ' The recreate label is only turned on here, never off, so it shows only while the
            ' item's create-new checkbox is checked.
            If CType(e.DataRepeaterItem.Controls(CreateNewLienCheckBox.Name), System.Windows.Forms.CheckBox).Checked = True Then e.DataRepeaterItem.Controls(RecreateLienLabel.Name).Visible = True
        End If

        ' Right-hand controls sit 156 pixels in from the repeater's right edge; at a width of 900
        ' they go to x 744, and the notes box, fixed at x 444, gets 744 - 444 - 20 = 280 pixels of
        ' width.
        Dim repeaterwidth As Integer = LienRepeater.Width - 156

        e.DataRepeaterItem.Controls(ReleasedCheckBox.Name).Left = repeaterwidth
        e.DataRepeaterItem.Controls(LienReleasedDateText.Name).Left = repeaterwidth - 1
        e.DataRepeaterItem.Controls(LienNotesTextBox.Name).Left = 444
        e.DataRepeaterItem.Controls(LienNotesTextBox.Name).Width = repeaterwidth - e.DataRepeaterItem.Controls(LienNotesTextBox.Name).Left - 20
        e.DataRepeaterItem.Controls(LienCommentLabel.Name).Left = 444
        e.DataRepeaterItem.Controls(ViewLienDocumentLinkLabel.Name).Left = repeaterwidth
        e.DataRepeaterItem.Controls(ViewTermDocumentLinkLabel.Name).Left = repeaterwidth


        e.DataRepeaterItem.Controls(CreateNewLienCheckBox.Name).Left = repeaterwidth
        e.DataRepeaterItem.Controls(RecreateLienLabel.Name).Left = repeaterwidth
        e.DataRepeaterItem.Controls(ExpirationDateLabel.Name).Left = repeaterwidth

    End Sub

    ''' <summary>
    ''' Only CurrentItem can be reached from here, so each index is made current in turn so that
    ''' every item's controls can be repositioned.
    ''' </summary>
    Private Sub LienRepeater_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles LienRepeater.Resize

        Dim iOldIndex As Integer = LienRepeater.CurrentItemIndex

        For iIndex As Integer = 0 To LienRepeater.ItemCount - 1

            LienRepeater.CurrentItemIndex = iIndex
            ' Uses the same 156-pixel offset as DrawItem, so an item is placed the same way
            ' whether it was just drawn or resized.
            Dim repeaterwidth As Integer = LienRepeater.Width - 156
            If LienRepeater.CurrentItem IsNot Nothing Then
                LienRepeater.CurrentItem.Controls(ReleasedCheckBox.Name).Left = repeaterwidth
                LienRepeater.CurrentItem.Controls(LienReleasedDateText.Name).Left = repeaterwidth - 1
                LienRepeater.CurrentItem.Controls(LienNotesTextBox.Name).Width = repeaterwidth - LienRepeater.CurrentItem.Controls(LienNotesTextBox.Name).Left - 20
                LienRepeater.CurrentItem.Controls(ViewLienDocumentLinkLabel.Name).Left = repeaterwidth
                LienRepeater.CurrentItem.Controls(CreateNewLienCheckBox.Name).Left = repeaterwidth
                LienRepeater.CurrentItem.Controls(RecreateLienLabel.Name).Left = repeaterwidth
                LienRepeater.CurrentItem.Controls(ViewTermDocumentLinkLabel.Name).Left = repeaterwidth
            End If
        Next

        ' An index of -1 means no item was current before the loop, so none is restored.
        If iOldIndex <> -1 Then
            LienRepeater.CurrentItemIndex = iOldIndex
        End If

    End Sub

    ''' <summary>
    ''' One handler serves the repeater and every lien field, so the shortcuts work wherever focus
    ''' sits inside a lien row.
    ''' </summary>
    Private Sub CopyLienTextBox_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles LienRepeater.KeyDown, LienNotesTextBox.KeyDown, LienLine3.KeyDown, LienLine2.KeyDown, LienLine1.KeyDown, LienHolderComboBox.KeyDown, LoanAmount.KeyDown, LienPagesTextBox.KeyDown, LienLine4.KeyDown, NumberOfTitlesTextBox.KeyDown

        ' Ctrl with the main-keyboard plus or the keypad plus copies the earlier liens, but not
        ' while UnlockTool is enabled; any exception from the copy gives only a beep.
        If (e.Control And e.KeyCode = Keys.Oemplus) Or (e.Control And e.KeyCode = Keys.Add) Then

            Try
                If UnlockTool.Enabled = False Then
                    _CopyPreviousLiens()
                Else
                    Beep()
                End If
            Catch ex As Exception
                Beep()
            End Try


        ElseIf e.Control And e.KeyCode = Keys.Enter AndAlso TypeOf sender Is System.Windows.Forms.ComboBox Then

            Dim MatchFound As Boolean = False

            For Each itm In CType(sender, System.Windows.Forms.ComboBox).Items
                ' The match is on PartyCode and ignores case, so typing "abc" finds a party whose
                ' code is "ABC"; empty text matches the blank first entry, whose code is also
                ' empty.
                If CType(CType(itm, ComboBoxItem).Value, PartyLookup).PartyCode IsNot Nothing AndAlso CType(CType(itm, ComboBoxItem).Value, PartyLookup).PartyCode.ToLower = CType(sender, System.Windows.Forms.ComboBox).Text.ToLower Then
                    CType(sender, System.Windows.Forms.ComboBox).Text = CType(CType(itm, ComboBoxItem).Value, PartyLookup).PartyName
                    MatchFound = True
                    Exit For
                End If
            Next

            ' A beep is the only response when no code matches, and the typed text stays as it is.
            If MatchFound = False Then Beep()

        End If

    End Sub

    Private Sub ViewLienDocumentLinkLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewLienDocumentLinkLabel.Click

        ' The Tag must hold an integer document ID, as DrawItem expects when it shows the link
        ' only for a nonempty Tag.
        FormOpenAndClose.OpenDocument(CType(CType(sender, System.Windows.Forms.LinkLabel).Tag, Integer), EnumsAndStructs.DocOpenSource.Grid, Nothing, False)

    End Sub

    Private Sub CreateNewLienCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateNewLienCheckBox.CheckedChanged
        If CType(sender, System.Windows.Forms.CheckBox).Checked = True Then
            ' This acts on CurrentItemIndex, so it runs only when the checkbox's own item is the
            ' current one.
            If LienRepeater.CurrentItem IsNot Nothing AndAlso LienRepeater.CurrentItem.Controls(CreateNewLienCheckBox.Name) Is sender Then
            ' Marks the current lien for a new document and shows the recreate label right away,
            ' without waiting for a redraw.
            _title.TitleLiens(LienRepeater.CurrentItemIndex).RecreateDocument = True
            LienRepeater.CurrentItem.Controls(RecreateLienLabel.Name).Visible = True

            ' load options & check if there is any spefied format
            Dim line1format As String = AppOptions.GetOption(CSA.Titles.Options.Keys.LienLine1Format)
            ' Each of the four line formats comes from the application options.
            Dim line2format As String = AppOptions.GetOption(CSA.Titles.Options.Keys.LienLine2Format)
            Dim line3format As String = AppOptions.GetOption(CSA.Titles.Options.Keys.LienLine3Format)
            Dim line4format As String = AppOptions.GetOption(CSA.Titles.Options.Keys.LienLine4Format)

            ' An empty option keeps the line the lien already has; any other value replaces it
            ' with the option text.
            _title.TitleLiens(LienRepeater.CurrentItemIndex).Line1 = If(line1format = "", _title.TitleLiens(LienRepeater.CurrentItemIndex).Line1, line1format)
            _title.TitleLiens(LienRepeater.CurrentItemIndex).Line2 = If(line2format = "", _title.TitleLiens(LienRepeater.CurrentItemIndex).Line2, line2format)
            _title.TitleLiens(LienRepeater.CurrentItemIndex).Line3 = If(line3format = "", _title.TitleLiens(LienRepeater.CurrentItemIndex).Line3, line3format)
            _title.TitleLiens(LienRepeater.CurrentItemIndex).Line4 = If(line4format = "", _title.TitleLiens(LienRepeater.CurrentItemIndex).Line4, line4format)
            End If
        Else
            ' Unchecking clears the recreate flag, hides the label, and calls
            ' _CopyPreviousLienLines for the current lien.
            If LienRepeater.CurrentItem IsNot Nothing Then
                _title.TitleLiens(LienRepeater.CurrentItemIndex).RecreateDocument = False
                LienRepeater.CurrentItem.Controls(RecreateLienLabel.Name).Visible = False
                _CopyPreviousLienLines()
            End If
        End If
    End Sub

    Private Sub NumberOfTitlesTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumberOfTitlesTextBox.KeyPress
        ' Only digits, Backspace and the Delete character get through when typed. All other
        ' keystrokes are swallowed.
        e.Handled = Not (Char.IsDigit(e.KeyChar) Or
                         e.KeyChar = Convert.ToChar(Keys.Back) Or
                         e.KeyChar = ChrW(127))
    End Sub

    ''' <summary>
    ''' Does nothing unless the copy checkbox is on and "Owner" is the chosen source, so typing in
    ''' the owner fields alone never touches the return-to data.
    ''' </summary>
    Private Sub OwnerInfo_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
            OwnerTextBox.Leave,
            OwnerAddress1TextBox.Leave,
            OwnerAddress2TextBox.Leave,
            OwnerCityTextBox.Leave,
            OwnerStateTextBox.Leave,
            OwnerZipCodeTextBox.Leave

        If _title Is Nothing Then Exit Sub


        If CopyToReturnCheckBox.Checked = True And ReturnSameAsComboBox.Text = "Owner" Then

            ' Layout is suspended while several return-to controls change and is resumed once at
            ' the end.
            Me.SuspendLayout()

            Dim owner As String = OwnerTextBox.Text
            Dim address1 As String = OwnerAddress1TextBox.Text
            Dim address2 As String = OwnerAddress2TextBox.Text
            Dim city As String = OwnerCityTextBox.Text

            Dim state As String = OwnerStateTextBox.Text
            Dim zip As String = OwnerZipCodeTextBox.Text
            _title.OwnerName = owner
            _title.OwnerAddress1 = address1
            _title.OwnerAddress2 = address2
            _title.OwnerCity = city
            _title.OwnerState = state
            _title.OwnerZip = zip

            _title.ReturnToName = owner
            ' LongReturn gets the owner name as well, because the return-to combo is set from
            ' LongReturn and not from ReturnToName.
            _title.LongReturn = owner
            _title.ReturnToAddress1 = address1
            _title.ReturnToAddress2 = address2
            _title.ReturnToCity = city
            _title.ReturnToState = state
            _title.ReturnToZip = zip

            _SetComboValue(ReturnToComboBox, _title.LongReturn, False, True)
            ReturnToAddress1TextBox.Text = _title.ReturnToAddress1
            ReturnToAddress2TextBox.Text = _title.ReturnToAddress2
            ReturnToAddress3TextBox.Text = _title.ReturnToAddress3
            ReturnToCityTextBox.Text = _title.ReturnToCity
            ReturnToStateTextBox.Text = _title.ReturnToState
            ReturnToZipCodeTextBox.Text = _title.ReturnToZip

            Me.ResumeLayout()

        End If
    End Sub

    Private Sub CopyToReturnCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToReturnCheckBox.CheckedChanged

        ' While copying is on, the return-to fields are disabled, so they can only be filled from
        ' the chosen source.
        ReturnToComboBox.Enabled = Not (CopyToReturnCheckBox.Checked)
        ReturnToAddress1TextBox.Enabled = Not (CopyToReturnCheckBox.Checked)
        ReturnToAddress2TextBox.Enabled = Not (CopyToReturnCheckBox.Checked)
        ReturnToAddress3TextBox.Enabled = Not (CopyToReturnCheckBox.Checked)
        ReturnToCityTextBox.Enabled = Not (CopyToReturnCheckBox.Checked)
        ReturnToStateTextBox.Enabled = Not (CopyToReturnCheckBox.Checked)
        ReturnToZipCodeTextBox.Enabled = Not (CopyToReturnCheckBox.Checked)

        If CopyToReturnCheckBox.Checked = True Then

            ' Turning copying on fills the return-to fields at once from the chosen source,
            ' without waiting for a Leave event.
            If ReturnSameAsComboBox.Text = "Owner" Then
                OwnerInfo_Leave(sender, e)
            ElseIf ReturnSameAsComboBox.Text = "First lien holder" Then

                If LienRepeater.ItemCount > 0 Then
                    ' The first lien is made current before the holder leave handler runs, and
                    ' this is skipped when there are no liens.
                    LienRepeater.CurrentItemIndex = 0
                    LienHolderComboBox_Leave(sender, e)
                End If
            End If

        Else

            Me.SuspendLayout()

            _title.ReturnToName = ""
            _title.LongReturn = ""
            _title.ReturnToAddress1 = ""
            _title.ReturnToAddress2 = ""
            _title.ReturnToAddress3 = ""
            _title.ReturnToCity = ""
            _title.ReturnToState = ""
            _title.ReturnToZip = ""

            _SetComboValue(ReturnToComboBox, "", False, False)
            ReturnToAddress1TextBox.Text = ""
            ReturnToAddress2TextBox.Text = ""
            ReturnToAddress3TextBox.Text = ""
            ReturnToCityTextBox.Text = ""
            ReturnToStateTextBox.Text = ""
            ReturnToZipCodeTextBox.Text = ""

            Me.ResumeLayout()


        End If

    End Sub

End Class
End Namespace
