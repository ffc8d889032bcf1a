' Stores the titles settings entered on this options control and keeps the control's fields
' consistent while they are edited. Save copies each field into a stored option. Most values go
' through AppOptions.SetOption, with check boxes written as "yes" or "no" strings. A last group
' goes through a UtilitiesService opened on modMain.SqlConnectionString and takes Boolean values.
' The event handlers normalize the FTP directory, test the FTP settings as currently typed, and
' restrict keystrokes. They also enable or disable dependent controls and reload combos when a
' department changes, which shapes what Save later writes.
Imports CSA.Titles
Imports BrateNo.Common.Criteria
Imports BrateNoExternalFactory
Imports System.ComponentModel

Namespace BrateNo
Partial Public Class TitlesOptionControl
    Inherits System.Windows.Forms.UserControl


    ''' <summary>
    ''' Writes every option on the control in one pass and never reads stored values back, so each
    ''' call overwrites the saved settings with whatever the controls hold now.
    ''' </summary>
    Public Sub Save()

        AppOptions.SetOption(CSA.Titles.Options.Keys.AutoNumberFormat, TitlesAutoNumberFormatText.Text)
        ' The next auto number is written only when the apply check box is ticked. The TextChanged
        ' handler below ticks it whenever the number text changes, so an untouched field leaves
        ' the stored counter alone.
        If TitlesApplyNextNumberCheckBox.Checked Then _
                   AppOptions.SetOption(CSA.Titles.Options.Keys.NextAutoNumber, TitlesNextAvailableNumberText.Text)

        'general tab
        AppOptions.SetOption(CSA.Titles.Options.Keys.TitlePrintCopies, Val(TitleCopiesText.Text))
        ' The combos store their bound SelectedValue, not the visible text. The prior state and
        ' return-from combos further down store Text instead.
        AppOptions.SetOption(CSA.Titles.Options.Keys.RecordedTitleDocType, TitleDocTypeCombo.SelectedValue)
        AppOptions.SetOption(CSA.Titles.Options.Keys.RecordedLienDocType, TitleLienDocTypeCombo.SelectedValue)
        AppOptions.SetOption(CSA.Titles.Options.Keys.TerminationDocType, TerminationDocTypeComboBox.SelectedValue)
        ' This is always "no" when no termination document type is chosen, because the combo
        ' handler at the end of the file unchecks the box in that case.
        AppOptions.SetOption(CSA.Titles.Options.Keys.CreateTerminationOnRelease, If(CreateTermOnReleaseCheckBox.Checked, "yes", "no"))
        AppOptions.SetOption(CSA.Titles.Options.Keys.RecordedGrantorName, TitleGrantorName.Text)
        AppOptions.SetOption(CSA.Titles.Options.Keys.RecordedCashDrawer, TitlesCashDrawerCombo.SelectedValue)
        AppOptions.SetOption(CSA.Titles.Options.Keys.RecordedTitleDepartment, TitlesTitleDepartmentCombo.SelectedValue)
        AppOptions.SetOption(CSA.Titles.Options.Keys.RecordedLienDepartment, TitlesLienDepartmentCombo.SelectedValue)

        'auditor tab
        AppOptions.SetOption(CSA.Titles.Options.Keys.FTPServer, TitlesFTPServerText.Text)
        AppOptions.SetOption(CSA.Titles.Options.Keys.FTPDirectory, TitlesFTPDirectoryText.Text)
        AppOptions.SetOption(CSA.Titles.Options.Keys.FTPUsername, TitlesFTPUsernameText.Text)
        AppOptions.SetOption(CSA.Titles.Options.Keys.FTPPassword, TitlesFTPPasswordText.Text)
        ' Any state other than the FTP radio button being checked, including neither button
        ' checked, is saved as "file".
        AppOptions.SetOption(CSA.Titles.Options.Keys.ExportDestination, If(TitlesExportFtpRadioButton.Checked, "ftp", "file"))

        'record on side
        AppOptions.SetOption(CSA.Titles.Options.Keys.RecordSalesTaxAsFileNumber,
                             IIf(TitlesRecordSalesTaxCheckbox.Checked, "yes", "no"))
        AppOptions.SetOption(CSA.Titles.Options.Keys.RecordSellerAsGrantor,
                             IIf(TitlesRecordSellerCheckbox.Checked, "yes", "no"))
        ' Val returns a Double that is converted back to a String. Input "12" becomes "12", while
        ' blank or non-numeric text becomes "0". That "0" is then stored as an empty string, so no
        ' default page count is kept.
        Dim defaultPages As String = Val(TitlesDefaultPagesText.Text)
        If defaultPages = "0" Then defaultPages = String.Empty
        AppOptions.SetOption(CSA.Titles.Options.Keys.DefaultPages, defaultPages)

        AppOptions.SetOption(CSA.Titles.Options.Keys.UsedTitlePriorState, TitlesPriorStateComboBox.Text)
        AppOptions.SetOption(CSA.Titles.Options.Keys.LienLine1Format, TitlesLienLine1FormatText.Text)
        AppOptions.SetOption(CSA.Titles.Options.Keys.LienLine2Format, TitlesLienLine2FormatText.Text)
        AppOptions.SetOption(CSA.Titles.Options.Keys.LienLine3Format, TitlesLienLine3FormatText.Text)
        AppOptions.SetOption(CSA.Titles.Options.Keys.LienLine4Format, TitlesLienLine4FormatText.Text)
        AppOptions.SetOption(CSA.Titles.Options.Keys.AutoReleaseLiens, If(TitlesAutoReleaseLiensCheckbox.Checked, "yes", "no"))
        AppOptions.SetOption(CSA.Titles.Options.Keys.IndexPriorTitle, If(TitlesIndexPriorTitleCheckBox.Checked, "yes", "no"))
        AppOptions.SetOption(CSA.Titles.Options.Keys.DefaultCheckSameAsOwner,
                             If(TitlesSameAsOwnerCheckBox.Checked, "yes", "no"))
        AppOptions.SetOption(CSA.Titles.Options.Keys.CopyReturnFrom, TitlesReturnSameAsComboBox.Text)

        AppOptions.SetOption(CSA.Titles.Options.Keys.TransferOwnerAsSeller, If(TitlesOwnerToSellerCheckBox.Checked, "yes", "no"))
        AppOptions.SetOption(CSA.Titles.Options.Keys.CreateDocumentWhenDirectIndexing,
                             If(TitlesCreateDocForDirectIndexCheckBox.Checked, "yes", "no"))
        AppOptions.SetOption(CSA.Titles.Options.Keys.IndexLienDocument, If(TitlesIndexLienDocumentCheckBox.Checked, "yes", "no"))

        AppOptions.SetOption(CSA.Titles.Options.Keys.RecordLienHolderAsDebtor,
                             If(TitlesLienHolderAsDebtorCheckBox.Checked, "yes", "no"))
        AppOptions.SetOption(CSA.Titles.Options.Keys.PrintLabelsForOldTitles,
                             If(TitlesPrintLabelsForOldTitlesCheckBox.Checked, "yes", "no"))

        AppOptions.SetOption(CSA.Titles.Options.Keys.DefaultPrintReceipt, If(TitlesPrintReceiptCheckBox.Checked, "yes", "no"))
        AppOptions.SetOption(CSA.Titles.Options.Keys.AllowFutureDates, If(TitlesAllowFuturePurchaseCheckBox.Checked, "yes", "no"))

        AppOptions.SetOption(CSA.Titles.Options.Keys.RequireBody, If(TitlesRequireBodyTypeCheckBox.Checked, "yes", "no"))
        AppOptions.SetOption(CSA.Titles.Options.Keys.RequireOdometerFlag,
                             If(TitlesRequireOdometerFlagCheckBox.Checked, "yes", "no"))
        AppOptions.SetOption(CSA.Titles.Options.Keys.RequirePurchaseDateTimeFrame,
                             If(TitlesRequirePurchaseDateCheckBox.Checked, "yes", "no"))
        AppOptions.SetOption(CSA.Titles.Options.Keys.RequireSeller, If(TitlesRequireSellerNameCheckBox.Checked, "yes", "no"))
        AppOptions.SetOption(CSA.Titles.Options.Keys.RequireUsedPriorState,
                             If(TitlesRequireUsedPriorStateCheckBox.Checked, "yes", "no"))

        AppOptions.SetOption(CSA.Titles.Options.Keys.RequireIssueDate, If(TitlesRequireIssueDateCheckBox.Checked, "yes", "no"))
        AppOptions.SetOption(CSA.Titles.Options.Keys.RequireMake, If(TitlesRequireMakeCheckBox.Checked, "yes", "no"))
        AppOptions.SetOption(CSA.Titles.Options.Keys.RequirePriorTitleNumber,
                             If(TitlesRequirePriorTitleNumberCheckBox.Checked, "yes", "no"))
        AppOptions.SetOption(CSA.Titles.Options.Keys.RequireVesselLength,
                             If(TitlesRequireVesselLengthCheckBox.Checked, "yes", "no"))
        AppOptions.SetOption(CSA.Titles.Options.Keys.RequireVin, If(TitlesRequireVinCheckBox.Checked, "yes", "no"))

        AppOptions.SetOption(CSA.Titles.Options.Keys.WarnPurchaseDateIsOld,
                             If(TitlesWarnOldPurchaseDateCheckBox.Checked, "yes", "no"))
        ' Blank or whitespace-only input is saved as "6". Any other text is saved exactly as
        ' typed, without trimming.
        AppOptions.SetOption(CSA.Titles.Options.Keys.WarnPurchaseDateMonths,
                             If(TitlesWarnPurchaseDateMonthsTextBox.Text.Trim = "", "6", TitlesWarnPurchaseDateMonthsTextBox.Text))
        AppOptions.SetOption(CSA.Titles.Options.Keys.RequireVehicleYear,
                             If(TitlesRequireVehicleYearCheckBox.Checked, "yes", "no"))
        AppOptions.SetOption(CSA.Titles.Options.Keys.RequireOdometerReading,
                             If(TitlesRequireOdometerReadingCheckBox.Checked, "yes", "no"))

        AppOptions.SetOption(CSA.Titles.Options.Keys.WarnHINLessThan12Characters,
                             If(TitlesWarnHINUnder12CheckBox.Checked, "yes", "no"))
        AppOptions.SetOption(CSA.Titles.Options.Keys.WarnOdometerLessOnTransfer,
                             If(TitlesWarnTransferOdometerCheckBox.Checked, "yes", "no"))

        ' These seven options use string keys through the utilities service rather than the
        ' Options.Keys constants, and they pass the check box's Boolean directly instead of
        ' "yes"/"no".
        Dim util As New Services.UtilitiesService(modMain.SqlConnectionString)

        util.SetOption(New OptionCriteria() With {.OptionKey = "titles_require_factory_price", .OptionValue = CheckBoxRequireFactoryPrice.Checked})
        util.SetOption(New OptionCriteria() With {.OptionKey = "titles_require_owner_name", .OptionValue = CheckBoxRequireOwnerName.Checked})
        util.SetOption(New OptionCriteria() With {.OptionKey = "titles_require_owner_address", .OptionValue = CheckBoxRequireOwnerAddress.Checked})
        util.SetOption(New OptionCriteria() With {.OptionKey = "titles_require_hull", .OptionValue = CheckBoxRequireHull.Checked})
        util.SetOption(New OptionCriteria() With {.OptionKey = "titles_require_vessel", .OptionValue = CheckBoxRequireVessel.Checked})
        util.SetOption(New OptionCriteria() With {.OptionKey = "titles_require_propulsion", .OptionValue = CheckBoxRequirePropulsion.Checked})
        util.SetOption(New OptionCriteria() With {.OptionKey = "titles_require_four_digit_year", .OptionValue = CheckBoxRequireFourDigitYear.Checked})

    End Sub

    ''' <summary>
    ''' Runs when focus leaves the directory box. It turns backslashes into forward slashes and
    ''' makes sure the path has a leading and a trailing slash. For example, "exports\daily" becomes
    ''' "/exports/daily/". Blank input is left unchanged, so Save stores an empty directory.
    ''' </summary>
    Private Sub TitlesFTPDirectoryText_Validating(sender As Object, e As CancelEventArgs) Handles TitlesFTPDirectoryText.Validating
        Dim dir = TitlesFTPDirectoryText.Text
        If Not String.IsNullOrWhiteSpace(dir) Then
            dir = dir.Replace("\", "/")
            If Not dir.StartsWith("/") Then dir = "/" & dir
            If Not dir.EndsWith("/") Then dir = dir & "/"
            TitlesFTPDirectoryText.Text = dir
        End If
    End Sub

    Private Sub TitlesExportFTPTest_Click(sender As Object, e As EventArgs) Handles TitlesExportFTPTest.Click
        ' The test reads the values currently on screen, so unsaved edits can be checked before
        ' Save is called.
        Dim server = TitlesFTPServerText.Text, directory = TitlesFTPDirectoryText.Text, username = TitlesFTPUsernameText.Text, password = TitlesFTPPasswordText.Text

        Cursor = Cursors.WaitCursor
        Try
            Dim conn As New FTPClientProxy.FTPConnection()
            conn.Open(server, username, password)
            ' The inner Finally closes the connection even when changing directory fails. That
            ' exception still reaches the outer Catch, so a bad directory is reported as a
            ' connection error.
            Try
                If Not String.IsNullOrWhiteSpace(directory) Then
                    conn.SetCurrentDirectory(directory)
                End If
            Finally
                conn.Close()
            End Try

            ' Success is reported only after open, the optional directory change and close all
            ' complete without throwing.
            MessageBox.Show("Connection successful.", "Test Connection", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("Error connecting to server: " & Environment.NewLine & ex.Message, "Test Connection", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' This runs after both the success and the error message box, because every exception is
        ' caught above. The wait cursor therefore stays visible while either message is shown.
        Cursor = Cursors.Default
    End Sub

    Private Sub TitlesWarnOldPurchaseDateCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles TitlesWarnOldPurchaseDateCheckBox.CheckedChanged
        ' The months box is editable only while the old-purchase-date warning is on. Save still
        ' writes the months value either way.
        TitlesWarnPurchaseDateMonthsTextBox.Enabled = TitlesWarnOldPurchaseDateCheckBox.Checked
    End Sub

    Private Sub TitlesWarnPurchaseDateMonthsTextBox_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TitlesWarnPurchaseDateMonthsTextBox.KeyPress
        ' Every other key is marked handled and so discarded. Pasted text does not raise KeyPress,
        ' so this filter does not cover it.
        e.Handled = Not (Char.IsDigit(e.KeyChar) Or e.KeyChar = Convert.ToChar(8) Or e.KeyChar = Convert.ToChar(46))  ' 8 is backspace, 46 is decimal point
    End Sub

    Private Sub TitlesNextAvailableNumberText_TextChanged(sender As Object, e As EventArgs) Handles TitlesNextAvailableNumberText.TextChanged
        ' Marks the number for saving. This handler fires on any text change, including ones made
        ' in code.
        TitlesApplyNextNumberCheckBox.Checked = True
    End Sub

    Private Sub TitlesExportFileRadioButton_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TitlesExportFileRadioButton.CheckedChanged
        ' Only the file radio button is watched. Because the two buttons switch together, choosing
        ' FTP unchecks the file button and re-enables the group.
        TitlesFtpOptionGroupBox.Enabled = Not TitlesExportFileRadioButton.Checked
    End Sub

    Private Sub TitlesFTPPasswordText_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TitlesFTPPasswordText.Enter
        ' The password box calls modMain.SetCaps with True on entering and with False on leaving.
        ' Both calls pass the same _originalFTPCaps field, so the pair brackets the time the box
        ' has focus.
        modMain.SetCaps(True, _originalFTPCaps)
    End Sub

    Private Sub TitlesFTPPasswordText_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TitlesFTPPasswordText.Leave
        modMain.SetCaps(False, _originalFTPCaps)
    End Sub

    Private Sub TitlesTitleDepartmentCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TitlesTitleDepartmentCombo.SelectedIndexChanged
        ' Each change of the title department index calls LoadTitlesCombos again.
        LoadTitlesCombos()
    End Sub

    Private Sub TitlesLienDepartmentCombo_SelectedValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TitlesLienDepartmentCombo.SelectedValueChanged
        ' The lien department reacts to SelectedValueChanged rather than SelectedIndexChanged, and
        ' calls LoadLiensCombos on each change.
        LoadLiensCombos()
    End Sub

    Private Sub TerminationDocTypeComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TerminationDocTypeComboBox.SelectedIndexChanged
        ' enables terminating release option if termination doc type is selected,
        ' disables and unchecks the termination-on-release option if no termination doc type is selected
        If Val(TerminationDocTypeComboBox.SelectedValue) <= 0 Then
            ' For example, a selected value of 0 both unchecks and disables the option, so Save
            ' writes "no".
            CreateTermOnReleaseCheckBox.Checked = False
            CreateTermOnReleaseCheckBox.Enabled = False
        Else
            ' A positive value such as 5 only re-enables the box. It does not re-check it, so the
            ' user must tick it again.
            CreateTermOnReleaseCheckBox.Enabled = True
        End If
    End Sub
End Class
End Namespace
