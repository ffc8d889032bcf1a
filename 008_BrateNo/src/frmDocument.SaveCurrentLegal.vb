' Checks the legal-description fields on the document form, then either appends new rows to the
' legals list view or rewrites the selected row. It returns False as soon as the user cancels a
' warning dialog. The lot and section end boxes expand into lists, so one save can produce a row
' for every lot-section pair. Most warnings are collected into one frmWarnList that is shown once,
' and the township/range/section checks show their own dialogs afterwards. In edit mode, a
' subdivision alias found by auto indexing may be stored through a ServerDataDC context, which
' also updates the matching legals and marks their prompts handled.
#Region "Imports"

Imports System.Linq
Imports System.Text.RegularExpressions
Imports System.Collections.Generic
Imports BrateNo.TRSAssist
Imports DotImageViewer
Imports System.Math
imports BrateNoControlLibrary


#End Region

Namespace BrateNo
Partial Public Class frmDocument
    Inherits BratenoFormTemplate
#Region "Methods"

#Region "Legals Methods"

    ''' <summary>
    ''' Returns True when the save completes. On any cancel it returns False before the reset at the
    ''' end, so bLegalAddMode and bLegalEditMode stay set and the user can keep editing. The caller
    ''' is expected to have set one of those flags first.
    ''' </summary>
    Private Function _SaveCurrentLegal() As Boolean

        Dim sForm As String

        Dim lvwItem As ListViewItem
        Dim selLegal As New EnumsAndStructs.LegalInfo
        Dim tmpLegal As EnumsAndStructs.LegalInfo
        Dim ucLegal As New BrateNo.LegalUtil.Util
        Dim sectionRange As String
        Dim sBlock As String
        Dim WarnWindow As New frmWarnList
        Dim bWarnings As Boolean = False
        Dim bCheckDup As Boolean = True
        ' This form field is cleared on every save and set again only by the township/range length
        ' checks below, so it reflects this attempt alone.
        bTwpOrRgeInvalid = False
        ' The duplicate check stays on for any option value other than exactly "no".
        If AppOptions.GetOption("warn_duplegal") = "no" Then
            bCheckDup = False
        End If

        Dim lotlist As New List(Of String)
        ' The lot range is expanded only when the end box is filled and RangeIsValid accepts the
        ' pair. Otherwise the list holds exactly one entry, which is an empty string when the lot
        ' box is blank.
        If txtLotEnd.Text <> "" AndAlso ucLegal.RangeIsValid(txtLot.Text, txtLotEnd.Text) Then
            lotlist = ucLegal.GetLotRange(txtLot.Text, txtLotEnd.Text)
        Else
            If txtLot.Text <> "" Then
                lotlist.Add(txtLot.Text)
            Else
                lotlist.Add("")
            End If
        End If

        Dim SectionList As New List(Of String)

        ' In STR mode the first entry box, txtTwp, holds the section (see the field rotation
        ' below), so the start of the section range is read from it.
        sectionRange = txtSec.Text
        If bUseSTR Then
            sectionRange = txtTwp.Text
        End If

        ' Sections expand the same way as lots and also go through GetLotRange. A blank start
        ' yields a single empty entry.
        If SectionEndTextBox.Text <> "" AndAlso ucLegal.RangeIsValid(sectionRange, SectionEndTextBox.Text) Then
            SectionList = ucLegal.GetLotRange(sectionRange, SectionEndTextBox.Text)
        Else
            If sectionRange <> "" Then
                SectionList.Add(sectionRange)
            Else
                SectionList.Add("")
            End If
        End If

        sBlock = String.Empty
        ' A block is kept only when it is made of letters, digits and hyphens; any other text
        ' leaves the block blank. A numeric block is passed through Val, so "007" is stored as
        ' "7".
        If Regex.IsMatch(txtBlock.Text, "^[a-zA-Z0-9-]*$") Then
            sBlock = txtBlock.Text
        End If
        If Not String.IsNullOrEmpty(sBlock) Then
            If IsNumeric(sBlock) Then
                sBlock = Val(sBlock & "")
            End If
        End If

        If cboCity.SelectedItem IsNot Nothing Then
            ' CityID is produced by Val on the selected value's text.
            selLegal.CityID = Val(cboCity.SelectedValue.ToString)
            selLegal.City = cboCity.Text
        End If
        If cboSubdiv.SelectedItem IsNot Nothing Then
            selLegal.SubdivisionID = Val(cboSubdiv.SelectedValue.ToString)
            selLegal.Subdivision = cboSubdiv.Text
            ' The subdivision info button follows the combo selection even when the save is later
            ' cancelled.
            btnSubdivisionInfo.Enabled = True
        Else
            btnSubdivisionInfo.Enabled = False
        End If

        Dim patProv As New BrateNo.LegalUtil.PatternProvider(BrateNo.LegalUtil.ResolutionModes.Numeric)

        selLegal.Block = sBlock
        selLegal.Lot = lotlist(0)
        selLegal.Legal = txtLegal.Text
        ' LegalCompare holds the Int64 form of the pattern that the Numeric-mode PatternProvider
        ' derives from the free-text legal.
        Dim pattern As LegalUtil.Pattern = patProv.GetPattern(txtLegal.Text)
        selLegal.LegalCompare = pattern.ToInt64()
        selLegal.Custom1 = txtCustom1.Text
        selLegal.Custom2 = txtCustom2.Text
        selLegal.Custom3 = txtCustom3.Text
        selLegal.Notes = txtLegalNotes.Text
        ' The page is the form's current image number, iCurrentImage.
        selLegal.Page = iCurrentImage
        ' Metes mode keeps abstract and survey and blanks TRS. Otherwise abstract and survey are
        ' blanked. In STR mode the boxes are rotated: txtTwp goes to Sec, txtRge to Twp and txtSec
        ' to Rge.
        If bMetesMode Then
            selLegal.Twp = ""
            selLegal.Rge = ""
            selLegal.Sec = ""
            selLegal.Abstract = AbstractNumberTextBox.Text
            selLegal.Survey = SurveyNameComboBox.Text
        Else
            selLegal.Abstract = ""
            selLegal.Survey = ""
            If bUseSTR Then
                selLegal.Sec = txtTwp.Text
                selLegal.Twp = txtRge.Text
                selLegal.Rge = txtSec.Text
            Else
                selLegal.Twp = txtTwp.Text
                selLegal.Rge = txtRge.Text
                selLegal.Sec = txtSec.Text
            End If
        End If

        ' This concatenation only tests whether every relevant field is empty. If so, a warning
        ' asks for legal information before saving.
        sForm = selLegal.City & selLegal.Subdivision & selLegal.Block & selLegal.Lot & If(Not bMetesMode, selLegal.Twp & selLegal.Rge & selLegal.Sec, selLegal.Abstract & selLegal.Survey) & selLegal.Legal & selLegal.Custom1 & selLegal.Custom2 & selLegal.Custom3 & selLegal.Notes
        If sForm = "" Then
            WarnWindow.AddWarning("Please enter legal information before saving.", True, -1)
            bWarnings = True
        End If
        If cboCity.Text <> "" Then
            ' This warning is raised only when the option reads exactly "yes", and it needs a city
            ' with a blank subdivision.
            If AppOptions.GetOption("warn_citynosubdivision") = "yes" Then
                If cboSubdiv.Text = "" Then
                    bWarnings = True
                    WarnWindow.AddWarning("City with no subdivision is entered.", False, -1)
                End If
            End If
        End If
        ' This test reads the raw text boxes rather than selLegal, so the STR rotation has no
        ' effect on it.
        If cboCity.Text = "" And cboSubdiv.Text = "" And bMetesMode = False And txtTwp.Text = "" And txtRge.Text = "" And txtSec.Text = "" Then
            If AppOptions.GetOption("warn_nocitytrs") = "yes" Then
                bWarnings = True
                WarnWindow.AddWarning("No city/subdivision or township, range, section entered.", False, -1)
            End If
        End If
        '*************************************************************
        '************************** MODE ADD,EDIT
        '*************************************************************
        If (bLegalAddMode Or bLegalEditMode) And bCheckDup Then
            ' Each lot in the range is tested with LegalExists, and the loop stops at the first
            ' match. selLegal.Lot is left at the last lot tested; the add loop and the edit branch
            ' set it again.
            For Each lotname As String In lotlist
                selLegal.Lot = lotname
                If LegalExists(selLegal) Then
                    WarnWindow.AddWarning("Legal already exists.", True, -1)
                    bWarnings = True
                    Exit For
                End If
            Next
        End If
        ' The subdivision block/lot checks run only when VerifyLotBlock is set and a subdivision
        ' is chosen. Each lot is tested until its warning has fired.
        If (bLegalAddMode Or bLegalEditMode) And VerifyLotBlock Then
            If selLegal.Subdivision <> "" Then
                Dim notInSubdivisionWarned As Boolean = False
                Dim inactiveLotWarned As Boolean = False
                ' notInSubdivisionWarned and inactiveLotWarned make sure each warning is added at most
                ' once, however many lots the range holds.
                For Each lotname As String In lotlist
                    If Not notInSubdivisionWarned Then
                        If Not SubBlockLotExists(selLegal.SubdivisionID, selLegal.Block, lotname) Then
                            WarnWindow.AddWarning("Block/Lot not part of this Subdivision", False, -1)
                            bWarnings = True
                            notInSubdivisionWarned = True
                        End If
                    End If
                    If Not inactiveLotWarned Then
                        If Not _SubBlockLotActive(selLegal.SubdivisionID, selLegal.Block, lotname) Then
                            WarnWindow.AddWarning("Block/Lot is inactive for this Subdivision", False, -1)
                            bWarnings = True
                            inactiveLotWarned = True
                        End If
                    End If
                Next
            End If
        End If
        ' The township and range are cut at their last dot before StripChars and then measured.
        ' For example, Twp "104.5" becomes "104" before stripping.
        Dim tmpTwp As String = selLegal.Twp
        Dim tmpRge As String = selLegal.Rge
        If tmpTwp.Contains(".") Then
            tmpTwp = tmpTwp.Substring(0, tmpTwp.LastIndexOf("."))
        End If
        tmpTwp = modMain.StripChars(tmpTwp)

        If tmpRge.Contains(".") Then
            tmpRge = tmpRge.Substring(0, tmpRge.LastIndexOf("."))
        End If
        tmpRge = modMain.StripChars(tmpRge)

        Dim sTwp As String = modMain.StripChars(selLegal.Twp)
        Dim sRge As String = modMain.StripChars(selLegal.Rge)
        If sTwp.Contains(".") Then
            sTwp = sTwp.Substring(0, sTwp.LastIndexOf("."))
        End If
        If sRge.Contains(".") Then
            sRge = sRge.Substring(0, sRge.LastIndexOf("."))
        End If
        ' Township and range are checked separately, so both warnings can appear. Each warning
        ' also sets bTwpOrRgeInvalid.
        If tmpTwp.Length > Val(AppOptions.GetOption("max_twp_digits") & "") Or tmpRge.Length > Val(AppOptions.GetOption("max_rge_digits") & "") Then
            If tmpTwp.Length > Val(AppOptions.GetOption("max_twp_digits") & "") Then
                WarnWindow.AddWarning("Length of Township " & selLegal.Twp.ToString & " is greater than the maximum allowed.", True, -1)
                bWarnings = True
                bTwpOrRgeInvalid = True
            End If
            If tmpRge.Length > Val(AppOptions.GetOption("max_rge_digits") & "") Then
                WarnWindow.AddWarning("Length of Range " & selLegal.Rge.ToString & " is greater than the maximum allowed.", True, -1)
                bWarnings = True
                bTwpOrRgeInvalid = True
            End If
        End If
        'warning dialog
        If bWarnings Then
            ' One dialog lists every warning gathered so far. Cancel aborts with the list
            ' unchanged; any other result continues.
            If WarnWindow.ShowDialog(Me) = Windows.Forms.DialogResult.Cancel Then
                Return False
            End If
        End If
        ' A partly filled township/range/section reuses the same WarnWindow, so any earlier
        ' warnings are listed again with this one. In metes mode all three fields are blank, and
        ' both this branch and the lookup branch are skipped.
        If selLegal.Twp & selLegal.Rge & selLegal.Sec <> "" And (selLegal.Twp = "" Or selLegal.Rge = "" Or selLegal.Sec = "") Then
            WarnWindow.AddWarning("Township/Range/Section not complete.", False, -1)
            If WarnWindow.ShowDialog(Me) = Windows.Forms.DialogResult.Cancel Then
                Return False
            End If
        Else
            If selLegal.Twp & selLegal.Rge & selLegal.Sec <> "" Then
                ' Every section in the range is checked against the lookup with TRSExists.
                ' selLegal.Sec is overwritten on each pass, so in edit mode UpdateLegal receives
                ' the last section checked.
                For Each sectionitem As String In SectionList
                    selLegal.Sec = sectionitem
                    If TRSExists(selLegal.Twp, selLegal.Rge, selLegal.Sec) = False Then
                        ' When bCanAddTRS is set, the user is offered to add the missing
                        ' combination, and answering No simply continues. Without it, a fresh
                        ' frmWarnList is shown for each missing combination, and Cancel aborts the
                        ' save.
                        If bCanAddTRS Then
                            If MessageBox.Show("TRS combination (Twp: " & selLegal.Twp & ", Rge: " & selLegal.Rge & ", Sec: " & selLegal.Sec & ") does not exists.  Would you like to add it to the lookup table?", "TRS not found",
                                MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                                AddTRSToLookup(selLegal.Twp, selLegal.Rge, selLegal.Sec)
                            End If
                        Else
                            WarnWindow = New frmWarnList
                            WarnWindow.AddWarning("TRS combination (Twp: " & selLegal.Twp & ", Rge: " & selLegal.Rge & ", Sec: " & selLegal.Sec & ") does not exist.", False, -1)
                            If WarnWindow.ShowDialog(Me) = Windows.Forms.DialogResult.Cancel Then
                                Return False
                            End If
                        End If
                    End If

                Next
            End If
        End If

        '*************************************************************
        '************************** MODE ADD
        '*************************************************************

        If bLegalAddMode Then
            ' Sort numbers continue after the rows already in the list and rise by one for each
            ' lot-section pair. For example, with 3 rows present, lots 1–2 and sections 5–6 get
            ' sorts 4, 5, 6 and 7 for (1,5), (1,6), (2,5) and (2,6).
            Dim SortNum As Long
            SortNum = lvwLegals.Items.Count + 1
            For Each LotItem As String In lotlist
                selLegal.Lot = LotItem
                ' A LegalID of -1 marks each new row. lvwItem ends as the last row added, and it
                ' is reselected at the end.
                selLegal.LegalID = -1
                For Each SectionItem As String In SectionList
                    selLegal.Sort = SortNum
                    selLegal.Sec = FormatSection(SectionItem)
                    lvwItem = AddLegalToList(selLegal)
                    SortNum = SortNum + 1
                Next
            Next
            ' The legal count display is refreshed once, after every row is added.
            UpdateLegalCount()

            '*************************************************************
            '************************** MODE EDIT
            '*************************************************************

        ElseIf bLegalEditMode Then
            ' Edit keeps only the first lot of a range; the other lots are not saved.
            If lotlist.Count > 0 Then
                selLegal.Lot = lotlist(0)
            End If
            ' A row must be selected here. Its Tag supplies the Sort and LegalID, so the edited
            ' row keeps its position and identity.
            lvwItem = lvwLegals.SelectedItems(0)
            tmpLegal = CType(lvwItem.Tag, EnumsAndStructs.LegalInfo)

            selLegal.Sort = tmpLegal.Sort 'get the sort number from the current legal that we're editing
            selLegal.LegalID = tmpLegal.LegalID 'get the legalid from the current legal that we're editing

            'update the exiting row.
            UpdateLegal(selLegal, lvwItem, True)

            'add the alias if one was written
            If SubdivisionAliasPictureBox.Visible AndAlso cboSubdiv.SelectedItem IsNot Nothing AndAlso cboSubdiv.Text.Trim <> "" Then
                ' Alias handling runs only while the alias picture box is visible, and its Tag
                ' holds the text found by auto indexing. Every database change in this block is
                ' committed by the single SubmitChanges at the end of the Using.
                Using dc As New ServerDataDC
                    Dim strAlias As String = SubdivisionAliasPictureBox.Tag
                    ' A selected value of -1 stands for a subdivision still being created, and
                    ' this variable then becomes 0.
                    Dim subdivisionid As Integer = If(cboSubdiv.SelectedValue <> -1, cboSubdiv.SelectedValue, 0)
                    Dim subdivision As String = cboSubdiv.Text
                    Dim cityid = CInt(cboCity.SelectedValue)
                    Dim cityname = cboCity.Text
                    Dim legalid As Integer = CType(lvwLegals.SelectedItems(0).Tag, EnumsAndStructs.LegalInfo).LegalID
                    Dim legalsUpdated As New List(Of Integer)()
                    ' Alias text longer than 100 characters is refused. In that case a message is
                    ' shown and the prompt is only marked handled.
                    If SubdivisionAliasPictureBox.Tag.ToString().Length <= 100 Then
                        Dim dr As Windows.Forms.DialogResult = MessageBox.Show(String.Format("Would you like to add: {0}" & Environment.NewLine & " as an alias for: {1}?",
                                                                                             SubdivisionAliasPictureBox.Tag, cboSubdiv.Text),
                                                                               "Create Alias?", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                        If dr = Windows.Forms.DialogResult.Yes Then
                            ' A new SubdivisionAlias row links the found text to the chosen
                            ' subdivision.
                            Dim [alias] = New SubdivisionAlias()
                            [alias].AliasText = strAlias
                            [alias].SubdivisionID = CInt(cboSubdiv.SelectedValue)
                            dc.SubdivisionAlias.InsertOnSubmit([alias])

                            ' This query finds unhandled prompts of type 1, from this document
                            ' onward (DocID >= lDocID), whose found value equals the alias text.
                            ' Each prompt is joined to the legal it filled.
                            Dim temp = From p In dc.AutoIndexPrompts
                                       Join l In dc.Legals On p.AutoIndexFieldEntry.ItemID Equals l.LegalID
                                       Where p.DocID >= lDocID And
                                             Not p.Handled.Value And
                                             p.ValueFound = strAlias And
                                             p.PromptTypeID = 1 And
                                             Not p.Handled.Value
                                       Select p, l
                            Dim legals = temp.ToList()
                            ' Each matched prompt is marked handled, and its legal receives the
                            ' chosen subdivision and city in the database.
                            For Each [set] In legals
                                If [set].p IsNot Nothing Then [set].p.Handled = True
                                If [set].l IsNot Nothing Then
                                    Dim currentLegalId As Integer = [set].l.LegalID
                                    [set].l.SubdivisionID = subdivisionid
                                    [set].l.CityID = cityid
                                    ' For each in-memory _autoIndexing entry, this takes the first
                                    ' prompt tied to this legal, or Nothing when there is none.
                                    ' Those prompts are then removed from every entry's collection
                                    ' so the session stops offering them. A missing ItemID counts
                                    ' as 0.
                                    Dim autoindexPrompts As List(Of AutoIndexPrompt) = (From aio In _autoIndexing Select aio.AutoIndexFieldEntry.AutoIndexPrompts.FirstOrDefault(Function(entryPrompt) entryPrompt.AutoIndexFieldEntry.ItemID.GetValueOrDefault() = currentLegalId)).ToList()
                                    For Each aio In _autoIndexing
                                        For Each ap In autoindexPrompts
                                            If aio.AutoIndexFieldEntry.AutoIndexPrompts.Contains(ap) Then
                                                aio.AutoIndexFieldEntry.AutoIndexPrompts.Remove(ap)
                                            End If
                                        Next
                                    Next

                                    'Update the listview if we are not creating a new subdivision
                                    'if the subdivision is -1 we are creating a new subdivision
                                    If cboSubdiv.SelectedValue >= 0 Then
                                        ' Legal ids are collected for the list view only when an
                                        ' existing subdivision is chosen.
                                        legalsUpdated.Add(currentLegalId)
                                    End If
                                End If
                            Next

                            If legalsUpdated.Count > 0 Then
                                ' BeginUpdate and EndUpdate batch the repaint while the loop edits
                                ' the rows.
                                lvwLegals.BeginUpdate()
                                For Each itemModify As ListViewItem In lvwLegals.Items
                                    Dim tempLegal As EnumsAndStructs.LegalInfo
                                    tempLegal = CType(itemModify.Tag, EnumsAndStructs.LegalInfo)
                                    If legalsUpdated.Contains(tempLegal.LegalID) Then
                                        ' Only rows whose subdivision is still 0 are changed, and
                                        ' rows that already have a subdivision are left alone.
                                        ' Sub-item 0 shows the city and sub-item 1 the
                                        ' subdivision.
                                        If tempLegal.SubdivisionID = 0 AndAlso legalsUpdated.Contains(tempLegal.LegalID) Then
                                            tempLegal.SubdivisionID = subdivisionid
                                            tempLegal.Subdivision = subdivision
                                            itemModify.SubItems.Item(1).Text = subdivision

                                            tempLegal.CityID = cityid
                                            tempLegal.City = cityname
                                            itemModify.SubItems.Item(0).Text = cityname

                                            ' The alias indicator is hidden once any row has taken
                                            ' the alias.
                                            SubdivisionAliasPictureBox.Visible = False
                                            ' The edited legal is written back to Tag so that the
                                            ' stored data matches the row's new text.
                                            itemModify.Tag = tempLegal
                                        End If
                                    End If
                                Next
                                lvwLegals.EndUpdate()
                            End If
                        Else
                            ' When the alias is declined, the prompt for the edited legal is
                            ' marked handled and dropped from the in-memory lists, so it is not
                            ' offered again. No alias row is stored.
                            Dim foundPrompt As AutoIndexPrompt = (From p In dc.AutoIndexPrompts
                                                                  Where p.AutoIndexFieldEntry.ItemID = legalid
                                                                  Select p).FirstOrDefault()
                            foundPrompt.Handled = True
                            Dim autoindexPrompts As List(Of AutoIndexPrompt) = (From aio In _autoIndexing Select aio.AutoIndexFieldEntry.AutoIndexPrompts.FirstOrDefault(Function(entryPrompt) entryPrompt.AutoIndexFieldEntry.ItemID.GetValueOrDefault() = legalid)).ToList()
                            For Each aio In _autoIndexing
                                For Each ap In autoindexPrompts
                                    If aio.AutoIndexFieldEntry.AutoIndexPrompts.Contains(ap) Then
                                        aio.AutoIndexFieldEntry.AutoIndexPrompts.Remove(ap)
                                    End If
                                Next
                            Next
                        End If
                    Else
                        'The name is too long and not valid for use as an alias.
                        Dim dr As Windows.Forms.DialogResult = MessageBox.Show(String.Format("The auto indexing engine found the value: {0}" & Environment.NewLine & " which is too long and invalid for use as an alias.",
                                                                                             SubdivisionAliasPictureBox.Tag, cboSubdiv.Text),
                                                                               "Invalid Alias", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        ' After the too-long message, the prompt is cleared the same way as when
                        ' the alias is declined.
                        Dim foundPrompt As AutoIndexPrompt = (From p In dc.AutoIndexPrompts
                                                              Where p.AutoIndexFieldEntry.ItemID = legalid
                                                              Select p).FirstOrDefault()
                        foundPrompt.Handled = True
                        Dim autoindexPrompts As List(Of AutoIndexPrompt) = (From aio In _autoIndexing Select aio.AutoIndexFieldEntry.AutoIndexPrompts.FirstOrDefault(Function(entryPrompt) entryPrompt.AutoIndexFieldEntry.ItemID.GetValueOrDefault() = legalid)).ToList()
                        For Each aio In _autoIndexing
                            For Each ap In autoindexPrompts
                                If aio.AutoIndexFieldEntry.AutoIndexPrompts.Contains(ap) Then
                                    aio.AutoIndexFieldEntry.AutoIndexPrompts.Remove(ap)
                                End If
                            Next
                        Next
                    End If

                    ' This one call commits the alias insert, the prompt Handled flags and the
                    ' legal updates together.
                    dc.SubmitChanges()
                End Using
            End If
        End If

        ' The row just added or edited is reselected. lvwItem stays Nothing when neither mode was
        ' active.
        If lvwLegals.Items.Count > 0 And lvwItem IsNot Nothing Then
            lvwLegals.SelectedItems.Clear()
            lvwItem.Selected = True
        End If
        ' All three entry modes are cleared, including legalInsertMode, before the edit status and
        ' the display are refreshed from the selected legal.
        bLegalAddMode = False
        bLegalEditMode = False
        legalInsertMode = False
        UpdateLegalEditStatus()
        DisplaySelectedLegal(True)
        Return True
    End Function

#End Region

#End Region

End Class
End Namespace
