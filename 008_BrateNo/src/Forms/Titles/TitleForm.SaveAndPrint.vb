' Validates, saves and prints a title from the title form. _SaveTitle copies form fields into
' _title and runs _IsValid. It then creates receipts or documents according to the title's object
' state, saves through _repo, and reconciles liens. For transfer, in-lieu-of and duplicate actions
' it cancels the previous title, and then offers printing. _IsValid merges option-driven
' TitleValidator checks with form-level checks into one warning dialog the user can accept. The
' print helpers share _title's DocID, ReceiptID and liens, and read printer names and copy counts
' from options.
Imports CSA.Titles
Imports CSA.Titles.Domain
Imports CSA.Titles.Validation
Imports BrateNoImpl
Imports DevExpress.XtraEditors
Imports Infragistics.Win.UltraWinToolbars
Imports BrateNo
Imports BrateNo.Forms
Imports BrateNo.Utilities
Imports BrateNo.Common
Imports AlbeTec.Controls
Imports BrateNo.Common.Core
Imports AlbeTec.Core.Data.Models
Imports BrateNo.Common.Criteria
Imports AlbeTec.Logic

Namespace BrateNo.Forms.Titles
Partial Public Class TitleForm
	Inherits BratenoFormTemplate


#Region "Validation"

	''' <summary>
	''' Returns True at once when nothing fails; otherwise the result is whether the user closes the
	''' warning list with OK. Most AppOptions flags turn on only for the exact string "yes".
	''' RequireOdometerFlag and RequireUsedPriorState are on unless the option is exactly "no".
	''' </summary>
	Private Function _IsValid() As Boolean

		Dim util As New Services.UtilitiesService(modMain.SqlConnectionString)
		Dim uisNew As Boolean = (_title.ObjectState = DomainObjectStates.Added)
		' The Terminated object state is what this form treats as a transfer.
		Dim uisTransfer As Boolean = (_title.ObjectState = DomainObjectStates.Terminated)
		Dim maxAge As String = AppOptions.GetOption(CSA.Titles.Options.Keys.WarnPurchaseDateMonths)
		Dim ov As ValidationError
		' RequireVin applies only to new titles. WarnPurchaseDateMonths uses the option text when
		' present, and 6 when the option is empty.
		Dim v As New TitleValidator(_title) With {
			.RequireBody = (AppOptions.GetOption(CSA.Titles.Options.Keys.RequireBody) = "yes"),
			.RequireBrandCode = True,
			.RequireOdometerFlag = (AppOptions.GetOption(CSA.Titles.Options.Keys.RequireOdometerFlag) <> "no"),
			.RequirePurchaseDateTimeFrame = (AppOptions.GetOption(CSA.Titles.Options.Keys.RequirePurchaseDateTimeFrame) = "yes"),
			.RequireSeller = (AppOptions.GetOption(CSA.Titles.Options.Keys.RequireSeller) = "yes"),
			.RequireUsedPriorState = (AppOptions.GetOption(CSA.Titles.Options.Keys.RequireUsedPriorState) <> "no"),
			.RequireVesselLength = (AppOptions.GetOption(CSA.Titles.Options.Keys.RequireVesselLength) = "yes"),
			.RequireVin = (AppOptions.GetOption(CSA.Titles.Options.Keys.RequireVin) = "yes" And _title.ObjectState = DomainObjectStates.Added),
			.WarnPurchaseDateIsOld = (AppOptions.GetOption(CSA.Titles.Options.Keys.WarnPurchaseDateIsOld) = "yes"),
			.WarnPurchaseDateMonths = If(maxAge <> "", maxAge, 6),
			.RequireVehicleYear = (AppOptions.GetOption(CSA.Titles.Options.Keys.RequireVehicleYear) = "yes"),
			.RequireOdometerReading = (AppOptions.GetOption(CSA.Titles.Options.Keys.RequireOdometerReading) = "yes"),
			.WarnHINLessThan12Characters = (AppOptions.GetOption(CSA.Titles.Options.Keys.WarnHINLessThan12Characters) = "yes"),
			.AllowFuturePurchaseDates = (AppOptions.GetOption(CSA.Titles.Options.Keys.AllowFutureDates) = "yes"),
			.WarnOdometerLessOnTransfer = (AppOptions.GetOption(CSA.Titles.Options.Keys.WarnOdometerLessOnTransfer) = "yes"),
			.RequireIssueDate = (AppOptions.GetOption(CSA.Titles.Options.Keys.RequireIssueDate) = "yes"),
			.RequireMake = (AppOptions.GetOption(CSA.Titles.Options.Keys.RequireMake) = "yes"),
			.RequirePriorTitleNumber = (AppOptions.GetOption(CSA.Titles.Options.Keys.RequirePriorTitleNumber) = "yes"),
			.WarnIfVinActive = True
			}

		' These flags come from UtilitiesService boolean options looked up by key, not from
		' AppOptions strings.
		v.RequireOwnerName = util.GetBooleanOption(New OptionCriteria() With {.OptionKey = "titles_require_owner_name"})
		v.RequireOnwerAddress = util.GetBooleanOption(New OptionCriteria() With {.OptionKey = "titles_require_owner_address"})
		v.RequireFactoryPrice = util.GetBooleanOption(New OptionCriteria() With {.OptionKey = "titles_require_factory_price"})
		v.RequireVessel = util.GetBooleanOption(New OptionCriteria() With {.OptionKey = "titles_require_vessel"})
		v.RequireHull = util.GetBooleanOption(New OptionCriteria() With {.OptionKey = "titles_require_hull"})
		v.RequirePropulsion = util.GetBooleanOption(New OptionCriteria() With {.OptionKey = "titles_require_propulsion"})
		v.RequireFourDigitYear = util.GetBooleanOption(New OptionCriteria() With {.OptionKey = "titles_require_four_digit_year"})

		' Pending edits in bound controls are committed to _title and its liens before any check
		' reads them.
		TitleBinding.EndEdit()
		TitleBinding.ResetCurrentItem()
		LiensBinding.EndEdit()

		Dim repeatFlag As Boolean = LienRepeater.ContainsFocus
		If repeatFlag Then IssueDatePicker.Focus()

		Dim details As New List(Of ValidationError)

		' Val yields 0 for blank or non-numeric text, so a new title with an empty pages box fails
		' here.
		If uisNew AndAlso Val(PagesText.Text) <= 0 Then details.Add(New ValidationError("Please enter number of pages for the title document.", True))
		If TitleNumberTextBox.HasInvalid Then details.Add(New ValidationError("The Title number contains an invalid character (\ /: ? "" * < > |), please remove before saving.", True))


		Dim longLines As Boolean = False

		' A lien without a page count gets 0 silently, except on a new title whose lien is not
		' released. Example: on a new title, an unreleased lien gives uisNew=True and
		' uisTransfer=False, so the condition is False and an error is added.
		For Each ln As TitleLien In _title.TitleLiens
			If Not ln.Pages.HasValue Then
				Dim n = ln.Released = True

				If (Not uisNew Or uisTransfer) Or n Then
					ln.Pages = 0
				Else
					details.Add(New ValidationError("Please enter number of pages for the lien document.", True))
				End If
			End If

			' longLines makes the long-line error appear at most once, however many liens fail
			' _LienLinesValid.
			If Not longLines AndAlso Not _LienLinesValid(ln) Then
				details.Add(New ValidationError("One or more lien lines are longer than 46 characters.", True))
				longLines = True
			End If
		Next

		Dim tsvc As New Services.TitlesService(modMain.SqlConnectionString)
		Dim nextTitleNumber As String = tsvc.GetNextTitleNumber(True)

		' Only new and transferred titles are blocked when the upcoming title number already
		' exists.
		If (uisNew Or uisTransfer) AndAlso tsvc.DoesTitleNumberExist(nextTitleNumber, 0) Then
			details.Add(New ValidationError("Next available Title number has already been used.", True))
		End If

		' Or does not short-circuit, so v.Validate() always runs and fills v.Errors even when
		' details already has entries.
		If Not v.Validate() Or details.Count > 0 Then
			Dim wl As New frmWarnList
			For Each ov In v.Errors.Union(details)
				wl.AddWarning(ov.Message, ov.IsCritical, -1)
			Next
			Return (wl.ShowDialog() = Windows.Forms.DialogResult.OK)
		End If

		Return True
	End Function

#End Region

#Region "Save Title"

	''' <summary>
	''' Returns True only when validation passes and every receipt step succeeds. The form fields
	''' are set into _title before validation and reloaded afterwards whether or not the save
	''' happened. The Finally restores the cursor on every exit.
	''' </summary>
	Private Function _SaveTitle() As Boolean

		Try
			' A protected VIN that the user may not change stops the save before any field is
			' copied.
			If _title.RecheckVinProtected() Then
				If Not TitlesModule.AllowChangeToProtectedVin(_title.VIN, _title.Number, "Save") Then
					Beep()
					Return False
				End If
			End If

			' The function name serves as the result variable and becomes True only at the end of
			' a successful save.
			_SaveTitle = False

			Dim uisNew As Boolean = (_title.ObjectState = DomainObjectStates.Added)
			Dim uisTransfer As Boolean = (_title.ObjectState = DomainObjectStates.Terminated)
			' Stays True for new and other titles, so _UpdateDoc runs for them; for transfers it
			' follows the option and is turned off only by "no".
			Dim isDirectRecord As Boolean = True

			Me._SetReturnTo()
			Me._SetSeller()
			Me._SetTitleFields()

			If _IsValid() Then

				Me.Cursor = Cursors.WaitCursor
				Me._LockForm()

				_CheckIn(True)

				' Receipt or document creation depends on state. New titles get a receipt.
				' Transfers get documents without a receipt. Others get termination receipts and
				' then a lien-only receipt. Any failed receipt unlocks the form and returns before
				' the repository save.
				If uisNew Then
					_title.IssuedBy = CurrentUser.UserID
					If Not _CreateReceipt() Then
						Me._UnlockForm()
						Return False
					End If
				ElseIf uisTransfer Then
					isDirectRecord = AppOptions.GetOption(CSA.Titles.Options.Keys.CreateDocumentWhenDirectIndexing) <> "no"

					If isDirectRecord Then
						_CreateDocumentsWithoutReceipt()
					End If

					_title.IssuedBy = CurrentUser.UserID
				Else
					If Not _CreateTerminationReceipts() Then
						Me._UnlockForm()
						Return False
					End If

					If Not _CreateLienOnlyReceipt() Then
						Me._UnlockForm()
						Return False
					End If
				End If

				_repo.Titles.Save(_title)
				' The save numbers a new title: the Title Number box reads the number again, as its
				' binding does not follow the title's change.
				TitleNumberTextBox.DataBindings("Text").ReadValue()

				' Each saved lien takes its CopiedLien flag from the TitleLiens entry with the
				' same Number and Sequence, when one exists.
				For Each cfu As TitleLien In _title.Liens
					Dim prevLien = _title.TitleLiens.Where(Function(pl) (pl.Number = cfu.Number) And (pl.Sequence = cfu.Sequence)).FirstOrDefault

					If prevLien IsNot Nothing Then cfu.CopiedLien = prevLien.CopiedLien

					' An unreleased lien that still has a termination document loses its release.
					' TermDocID is read into x before the removal runs, and that saved id is what
					' opens if the user answers Yes.
					If cfu.HasTermDoc AndAlso Not cfu.Released.GetValueOrDefault() Then
						Dim x As Integer = cfu.TermDocID
						Me._RemoveRelatingDocumentsTermAndRelease(cfu)
						If MessageBox.Show("The Release for " & If(cfu.LienDocNum <> "", "Lien #" & cfu.LienDocNum, "this lien") & " has been removed.  You will still need to delete the attached termination document.  Would you like to view it now?", _
								"Release Removed", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
							FormOpenAndClose.OpenDocument(x)
						End If
					End If
					' Records the current release state in the Original fields after the save.
					cfu.OriginalReleased = cfu.Released.GetValueOrDefault()
					cfu.OriginalReleaseDate = cfu.ReleaseDateTime
				Next

				If isDirectRecord Then Me._UpdateDoc()

				' The previous title is cancelled with a comment naming the new title number,
				' which the earlier save has set.
				Select Case _action
					Case TitleActionTypes.Transfer
						_previousTitle.Cancelled = True
						_previousTitle.CancelledDateTime = Now
						_previousTitle.CancelledDescription = "TITLE TRANSFERRED"
						_previousTitle.GUIComments = String.Format("Title transferred to Title # {0}", _title.Number)
					Case TitleActionTypes.InLieuOf
						_previousTitle.Cancelled = True
						_previousTitle.CancelledDateTime = Now
						_previousTitle.CancelledDescription = "IN LIEU OF TITLE CREATED"
						_previousTitle.GUIComments = String.Format("Title in lieu of to Title # {0}", _title.Number)
					Case TitleActionTypes.Duplicate
						_previousTitle.Cancelled = True
						_previousTitle.CancelledDateTime = Now
						_previousTitle.CancelledDescription = "TITLE DUPLICATED"
						_previousTitle.GUIComments = String.Format("Title duplicated to Title # {0}", _title.Number)
				End Select

				' Every action except Edit saves the previous title, including actions not handled
				' by the Select above.
				If _action <> TitleActionTypes.Edit Then
					_previousTitle.TitleAction = LogActionTypes.Update
					_repo.Titles.Save(_previousTitle)
				End If

				Me.Cursor = Cursors.Default

				' Printing happens before CopiedLien is cleared below. _PrintItems therefore still
				' skips labels for copied liens unless they are marked RecreateDocument.
				If uisNew Then
					Me._PrintItems()
				End If

				If uisTransfer Then
					Me._PrintOldTitleItems()
					' After a transfer is saved, its number can no longer be edited.
					TitleNumberTextBox.ReadOnly = True
				End If

				_SaveTitle = True
				_isDirty = False

				Me._SetFormTitle()
				SaveTool.Caption = "Save"

				For Each ln As TitleLien In _title.TitleLiens
					ln.CopiedLien = False
				Next

				_HideCreateNewLienCheckBox()
			End If

			' Each link is enabled only when its id is present and greater than 0.
			ViewReceiptLink.Enabled = If(_title.ReceiptID Is Nothing, False, (_title.ReceiptID > 0))
			ViewDocumentLink.Enabled = If(_title.DocID Is Nothing, False, (_title.DocID > 0))

			_LoadReturnTo()
			_LoadSeller()
			_LoadTitleFields()

			AddLienButton.Text = "Add Existing Lien "
			CreateNewLienButton.Visible = True

			If _SaveTitle Then Me._SetPrintTooltips(True)
			_titleOpened = Now

			Return _SaveTitle
		Finally
			Me.Cursor = Cursors.Default
		End Try

	End Function


#End Region

#Region "Print Logic"

	''' <summary>
	''' messageShown is passed by reference through each _PrintDocLabels call, so state set while
	''' printing one document's labels carries to the next.
	''' </summary>
	Private Sub _PrintLimitedLabels(ByVal receiptId As Integer, ByRef lienDocIds As List(Of Integer))
		Dim pd As New TitleLiensPrintForm
		Dim messageShown As Boolean = False

		If pd.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
			If pd.PrintLabels Then
				For Each docId As Integer In lienDocIds
					Me._PrintDocLabels(docId, messageShown)
				Next
			End If

			If pd.PrintReceipt Then modMain.PrintReceipt(receiptId)
		End If
	End Sub

	''' <summary>
	''' Print takes precedence over preview when both are chosen. Labels need a title DocID above 0.
	''' Receipt and application printing need a ReceiptID above 0.
	''' </summary>
	Private Sub _PrintItems()
		Dim pd As New TitlePrintForm
		Dim messageShown As Boolean = False

		If pd.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
			If pd.PrintTitle Then
				Me._PrintTitle(Me._GetPrinterName(CSA.Titles.Options.Keys.TitlePrinter), Me._GetTitlePrintCopies())
			ElseIf pd.PreviewTitle Then
				Me._PreviewTitle()
			End If

			If pd.PrintLabels Then
				If _title.DocID > 0 Then
					Me._PrintDocLabels(_title.DocID, messageShown)

					For Each ln As TitleLien In _title.Liens
						If Not ln.CopiedLien Or ln.RecreateDocument Then Me._PrintDocLabels(ln.DocID, messageShown)
					Next
				End If
			End If

			If pd.PrintReceipt Then
				If _title.ReceiptID > 0 Then modMain.PrintReceipt(_title.ReceiptID)
			End If

			If pd.PrintApplication Then
				If _title.ReceiptID > 0 Then Me._PrintApplication(False, Me._GetPrinterName(CSA.Titles.Options.Keys.ApplicationPrinter))
			End If
		End If
	End Sub

	Private Sub _PrintOldTitleItems()
		' A missing DocID makes hasDocId Nothing, which If treats as False. When the option is not
		' exactly "yes", print is False whatever the DocID.
		Dim hasDocId As Boolean? = _title.DocID > 0
		Dim print As Boolean? = If(AppOptions.GetOption(CSA.Titles.Options.Keys.PrintLabelsForOldTitles) <> "yes", False, hasDocId)

		If print Then Me._PrintDocLabels(_title.DocID, False)
	End Sub

	''' <summary>
	''' Reads a per-workstation option; a blank setting returns String.Empty instead of parsing a
	''' PrinterDefinition.
	''' </summary>
	Private Function _GetPrinterName(ByVal printerKey As String) As String
		Dim defaultPrinter As String = String.Empty
		Dim titlePrinterSetting As String = AppOptions.GetOptionByWorkstation(printerKey)

		If Not String.IsNullOrWhiteSpace(titlePrinterSetting) Then
			Dim printerDef As New PrinterDefinition()
			printerDef.SetValue(titlePrinterSetting)
			defaultPrinter = printerDef.PrinterName
		End If

		Return defaultPrinter
	End Function

	Private Function _GetTitlePrintCopies() As Integer
		' Blank or non-numeric options give 0 through Val and are raised to 1; "3" yields 3
		' copies.
		Dim defaultCopies As Integer = Val(AppOptions.GetOption(CSA.Titles.Options.Keys.TitlePrintCopies))

		If defaultCopies < 1 Then defaultCopies = 1

		Return defaultCopies
	End Function

	''' <summary>
	''' One LabelDefinition is reused. Each printable label for the document is opened into it and
	''' printed, and non-printable labels are skipped.
	''' </summary>
	Private Sub _PrintDocLabels(ByVal documentId As Integer, ByRef messageShown As Boolean)
		Dim printerSettings As New LabelDefinition

		For Each label As LabelContract In LabelController.GetForCurrentReceipt(documentId)
			If label.IsPrintable Then
				printerSettings.Open(label)
				printerSettings.PrintDocLabels(documentId, messageShown, False, False, Nothing)
			End If
		Next
	End Sub

#End Region

End Class
End Namespace
