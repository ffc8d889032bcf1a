' Loads the titles option screen, first the document type lists and then every stored option, onto
' its controls. LoadLiensCombos queries instruments through ServerDataDC for the department chosen
' in TitlesLienDepartmentCombo and binds the result to both the lien and termination document type
' combos. LoadSavedValues reads each key through AppOptions.GetOption and turns the stored text
' into control state: flags become checkboxes, and ids become combo selections looked up in
' _departments and CashDrawers. A few requirement flags come instead from UtilitiesService, each
' with its own default.
Imports BrateNo.Common

Namespace BrateNo
Partial Public Class TitlesOptionControl
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Rebuilds both document type lists from the value selected in TitlesLienDepartmentCombo, so
    ''' that combo needs a real department selected for the lists to hold more than the blank entry.
    ''' </summary>
    Private Sub LoadLiensCombos()
        Dim deptId As Integer? = TitlesLienDepartmentCombo.SelectedValue
        Using db = New ServerDataDC
            ' Only instruments linked to the department through DeptInstruments are kept. For
            ' department 0 or -1 the Where is False, so the query returns no rows.
            Dim liensByDept = (From i In db.Instruments
                               Join di In db.DeptInstruments On i.InstrumentID Equals di.InstrumentID
                               Where If(deptId = 0 OrElse deptId = -1, False, di.DeptID = deptId)
                               Order By i.Name
                               Select i).ToList
            ' A blank entry with InstrumentID 0 heads the list, so 0 means no document type. With
            ' department -1 this entry is the whole list.
            liensByDept.Insert(0, New Instrument() With {.InstrumentID = 0, .Name = ""})

            TitleLienDocTypeCombo.DisplayMember = "Name"
            TitleLienDocTypeCombo.ValueMember = "InstrumentID"
            ' Each combo gets its own copy from ToList, so the two do not share one binding
            ' position and choosing in one does not move the other.
            TitleLienDocTypeCombo.DataSource = liensByDept.ToList

            ' load liens for termination doc type combo
            TerminationDocTypeComboBox.DisplayMember = "Name"
            TerminationDocTypeComboBox.ValueMember = "InstrumentID"
            TerminationDocTypeComboBox.DataSource = liensByDept.ToList
        End Using
    End Sub

    ''' <summary>
    ''' Flag options are stored as text. Most are checked only for exactly "yes", while those
    ''' compared with &lt;&gt; "no" are checked when the option is unset too, which gives them a
    ''' default of on.
    ''' </summary>
    Private Sub LoadSavedValues()
        TitlesAutoNumberFormatText.Text = AppOptions.GetOption(CSA.Titles.Options.Keys.AutoNumberFormat)
        TitlesNextAvailableNumberText.Text = AppOptions.GetOption(CSA.Titles.Options.Keys.NextAutoNumber)
        ' This box is not read from options; it starts cleared every time values are loaded.
        TitlesApplyNextNumberCheckBox.Checked = False
        TitleCopiesText.Text = AppOptions.GetOption(CSA.Titles.Options.Keys.TitlePrintCopies)

        ' optional selected department
        Dim ds = AppOptions.GetOption(CSA.Titles.Options.Keys.RecordedTitleDepartment)
        If (Not String.IsNullOrWhiteSpace(ds)) Then
            ' The option holds the department's id, as Save writes the combo's value; the first
            ' match is used.
            Dim depts = From d In _departments Where d.DeptID.ToString().Equals(ds)
            ' FirstOrDefault is Nothing when no department matches, so the saved department must
            ' be in _departments.
            TitlesTitleDepartmentCombo.Text = depts.FirstOrDefault.DeptName
        End If

        ' lien department
        Dim lienDs = AppOptions.GetOption(CSA.Titles.Options.Keys.RecordedLienDepartment)
        ' TitlesLienDepartmentCombo's selected department is the value LoadLiensCombos filters the
        ' lien document types by.
        If (Not String.IsNullOrWhiteSpace(lienDs)) Then
            Dim depts = From d In _departments Where d.DeptID.ToString().Equals(lienDs)
            TitlesLienDepartmentCombo.Text = depts.FirstOrDefault.DeptName
        End If

        ' assign the title doctype
        Dim docType As String = AppOptions.GetOption(CSA.Titles.Options.Keys.RecordedTitleDocType)
        If (Not String.IsNullOrWhiteSpace(docType)) Then
            ' The saved id must be numeric text, since CInt throws on anything else. For example,
            ' "12" selects the item whose value is 12.
            TitleDocTypeCombo.SelectedValue = CInt(docType)
        End If

        ' assign the lien doc type
        Dim lienDocType As String = AppOptions.GetOption(CSA.Titles.Options.Keys.RecordedLienDocType)
        If (Not String.IsNullOrWhiteSpace(lienDocType)) Then
            ' TitleLienDocTypeCombo holds only the lien department's instruments plus the blank 0
            ' entry, so the saved id is matched against that list.
            TitleLienDocTypeCombo.SelectedValue = CInt(lienDocType)
        End If

        Dim terDocType As String = AppOptions.GetOption(CSA.Titles.Options.Keys.TerminationDocType)
        If (Not String.IsNullOrWhiteSpace(terDocType)) Then
            TerminationDocTypeComboBox.SelectedValue = CInt(terDocType)
        End If

        ' Only the exact text "yes" checks the box; an unset option leaves it unchecked.
        CreateTermOnReleaseCheckBox.Checked = (AppOptions.GetOption(CSA.Titles.Options.Keys.CreateTerminationOnRelease) = "yes")

        TitleGrantorName.Text = AppOptions.GetOption(CSA.Titles.Options.Keys.RecordedGrantorName)

        ' cash drawer
        Dim drawerName = AppOptions.GetOption(CSA.Titles.Options.Keys.RecordedCashDrawer)
        If (Not String.IsNullOrWhiteSpace(drawerName)) Then
            ' The option holds the drawer's id, as Save writes the combo's value.
            Dim drawers = From d In CashDrawers Where d.CashDrawerID.ToString() = drawerName
            ' The saved drawer must be an entry of CashDrawers, because FirstOrDefault.Name is
            ' read without a check.
            TitlesCashDrawerCombo.Text = drawers.FirstOrDefault.Name
        End If

        ' export destination, file or ftp
        If AppOptions.GetOption(CSA.Titles.Options.Keys.ExportDestination) = "file" Then
            TitlesExportFileRadioButton.Checked = True
        Else
            ' Any value other than "file", an unset option included, selects FTP.
            TitlesExportFtpRadioButton.Checked = True
        End If

        ' export ftp info
        TitlesFTPServerText.Text = AppOptions.GetOption(CSA.Titles.Options.Keys.FTPServer)
        TitlesFTPDirectoryText.Text = AppOptions.GetOption(CSA.Titles.Options.Keys.FTPDirectory)
        TitlesFTPUsernameText.Text = AppOptions.GetOption(CSA.Titles.Options.Keys.FTPUsername)
        TitlesFTPPasswordText.Text = AppOptions.GetOption(CSA.Titles.Options.Keys.FTPPassword)

        ' attributes
        TitlesRecordSalesTaxCheckbox.Checked = (AppOptions.GetOption(CSA.Titles.Options.Keys.RecordSalesTaxAsFileNumber) = "yes")
        TitlesRecordSellerCheckbox.Checked = (AppOptions.GetOption(CSA.Titles.Options.Keys.RecordSellerAsGrantor) = "yes")
        Dim pages = AppOptions.GetOption(CSA.Titles.Options.Keys.DefaultPages)
        ' Val reads the leading number of the text, so "3" and "3 pages" both give 3. Empty or
        ' non-numeric text gives 0 and leaves the box as it was, and a Double such as 2.5 is shown
        ' as "2.5".
        If Val(pages) > 0 Then
            TitlesDefaultPagesText.Text = Val(pages)
        End If
        TitlesPriorStateComboBox.Text = AppOptions.GetOption(CSA.Titles.Options.Keys.UsedTitlePriorState)

        'liens
        TitlesLienLine1FormatText.Text = AppOptions.GetOption(CSA.Titles.Options.Keys.LienLine1Format)
        TitlesLienLine2FormatText.Text = AppOptions.GetOption(CSA.Titles.Options.Keys.LienLine2Format)
        TitlesLienLine3FormatText.Text = AppOptions.GetOption(CSA.Titles.Options.Keys.LienLine3Format)
        TitlesLienLine4FormatText.Text = AppOptions.GetOption(CSA.Titles.Options.Keys.LienLine4Format)
        TitlesAutoReleaseLiensCheckbox.Checked = (AppOptions.GetOption(CSA.Titles.Options.Keys.AutoReleaseLiens) = "yes")
        TitlesIndexPriorTitleCheckBox.Checked = (AppOptions.GetOption(CSA.Titles.Options.Keys.IndexPriorTitle) = "yes")

        ' default values
        TitlesSameAsOwnerCheckBox.Checked = (AppOptions.GetOption(CSA.Titles.Options.Keys.DefaultCheckSameAsOwner) = "yes")
        Dim returnSameAs As String = AppOptions.GetOption(CSA.Titles.Options.Keys.CopyReturnFrom)
        ' An empty option falls back to "Owner". Nothing does too, because VB compares Nothing as
        ' equal to "".
        TitlesReturnSameAsComboBox.Text = If(returnSameAs <> "", returnSameAs, "Owner")

        TitlesIndexLienDocumentCheckBox.Checked = (AppOptions.GetOption(CSA.Titles.Options.Keys.IndexLienDocument) = "yes")
        ' Because the test is <> "no", an unset option checks this box and only an explicit "no"
        ' clears it. The later <> "no" checks follow the same default-on rule.
        TitlesOwnerToSellerCheckBox.Checked = (AppOptions.GetOption(CSA.Titles.Options.Keys.TransferOwnerAsSeller) <> "no")

        TitlesCreateDocForDirectIndexCheckBox.Checked = (AppOptions.GetOption(CSA.Titles.Options.Keys.CreateDocumentWhenDirectIndexing) <> "no")
        TitlesPrintLabelsForOldTitlesCheckBox.Checked = (AppOptions.GetOption(CSA.Titles.Options.Keys.PrintLabelsForOldTitles) = "yes")
        TitlesPrintReceiptCheckBox.Checked = (AppOptions.GetOption(CSA.Titles.Options.Keys.DefaultPrintReceipt) <> "no")
        TitlesLienHolderAsDebtorCheckBox.Checked = (AppOptions.GetOption(CSA.Titles.Options.Keys.RecordLienHolderAsDebtor) = "yes")

        ' rules
        TitlesAllowFuturePurchaseCheckBox.Checked = (AppOptions.GetOption(CSA.Titles.Options.Keys.AllowFutureDates) = "yes")
        TitlesRequireBodyTypeCheckBox.Checked = (AppOptions.GetOption(CSA.Titles.Options.Keys.RequireBody) = "yes")
        TitlesRequireOdometerFlagCheckBox.Checked = (AppOptions.GetOption(CSA.Titles.Options.Keys.RequireOdometerFlag) <> "no")
        TitlesRequirePurchaseDateCheckBox.Checked = (AppOptions.GetOption(CSA.Titles.Options.Keys.RequirePurchaseDateTimeFrame) = "yes")
        TitlesRequireSellerNameCheckBox.Checked = (AppOptions.GetOption(CSA.Titles.Options.Keys.RequireSeller) = "yes")
        TitlesRequireIssueDateCheckBox.Checked = (AppOptions.GetOption(CSA.Titles.Options.Keys.RequireIssueDate) = "yes")
        TitlesRequireMakeCheckBox.Checked = (AppOptions.GetOption(CSA.Titles.Options.Keys.RequireMake) = "yes")
        TitlesRequirePriorTitleNumberCheckBox.Checked = (AppOptions.GetOption(CSA.Titles.Options.Keys.RequirePriorTitleNumber) = "yes")
        TitlesRequireUsedPriorStateCheckBox.Checked = (AppOptions.GetOption(CSA.Titles.Options.Keys.RequireUsedPriorState) <> "no")
        TitlesRequireVesselLengthCheckBox.Checked = (AppOptions.GetOption(CSA.Titles.Options.Keys.RequireVesselLength) = "yes")
        TitlesRequireVinCheckBox.Checked = (AppOptions.GetOption(CSA.Titles.Options.Keys.RequireVin) = "yes")

        ' warnings
        TitlesWarnOldPurchaseDateCheckBox.Checked = (AppOptions.GetOption(CSA.Titles.Options.Keys.WarnPurchaseDateIsOld) = "yes")
        ' The months box is editable only when the old-purchase-date warning is saved as "yes",
        ' matching the checkbox above it.
        TitlesWarnPurchaseDateMonthsTextBox.Enabled = (AppOptions.GetOption(CSA.Titles.Options.Keys.WarnPurchaseDateIsOld) = "yes")
        TitlesWarnPurchaseDateMonthsTextBox.Text = AppOptions.GetOption(CSA.Titles.Options.Keys.WarnPurchaseDateMonths)
        TitlesRequireVehicleYearCheckBox.Checked = (AppOptions.GetOption(CSA.Titles.Options.Keys.RequireVehicleYear) = "yes")
        TitlesRequireOdometerReadingCheckBox.Checked = (AppOptions.GetOption(CSA.Titles.Options.Keys.RequireOdometerReading) = "yes")
        TitlesWarnHINUnder12CheckBox.Checked = (AppOptions.GetOption(CSA.Titles.Options.Keys.WarnHINLessThan12Characters) = "yes")
        TitlesWarnTransferOdometerCheckBox.Checked = (AppOptions.GetOption(CSA.Titles.Options.Keys.WarnOdometerLessOnTransfer) = "yes")

        ' These requirement flags are read through UtilitiesService with SqlConnectionString and
        ' literal keys rather than through AppOptions, and each request carries its own
        ' DefaultBooleanValue.
        Dim uService = New Services.UtilitiesService(SqlConnectionString)
        CheckBoxRequireFactoryPrice.Checked = uService.GetBooleanOption(New Criteria.OptionCriteria With {.OptionKey = "titles_require_factory_price", .DefaultBooleanValue = False})
        CheckBoxRequireOwnerName.Checked = uService.GetBooleanOption(New Criteria.OptionCriteria With {.OptionKey = "titles_require_owner_name", .DefaultBooleanValue = False})
        CheckBoxRequireOwnerAddress.Checked = uService.GetBooleanOption(New Criteria.OptionCriteria With {.OptionKey = "titles_require_owner_address", .DefaultBooleanValue = False})
        ' Hull, vessel and propulsion pass a default of True, and the other four pass False.
        CheckBoxRequireHull.Checked = uService.GetBooleanOption(New Criteria.OptionCriteria With {.OptionKey = "titles_require_hull", .DefaultBooleanValue = True})
        CheckBoxRequireVessel.Checked = uService.GetBooleanOption(New Criteria.OptionCriteria With {.OptionKey = "titles_require_vessel", .DefaultBooleanValue = True})
        CheckBoxRequirePropulsion.Checked = uService.GetBooleanOption(New Criteria.OptionCriteria With {.OptionKey = "titles_require_propulsion", .DefaultBooleanValue = True})
        CheckBoxRequireFourDigitYear.Checked = uService.GetBooleanOption(New Criteria.OptionCriteria With {.OptionKey = "titles_require_four_digit_year", .DefaultBooleanValue = False})

        'fell back and set this default value for old titles purchase date, so I'm not breaking something else
        If TitlesWarnPurchaseDateMonthsTextBox.Text.Trim() = "" Then
            ' This runs after the months text was loaded, so "6" replaces only an unset or blank
            ' value. Trim makes whitespace-only text count as blank.
            TitlesWarnPurchaseDateMonthsTextBox.Text = "6"
        End If
    End Sub

End Class
End Namespace
