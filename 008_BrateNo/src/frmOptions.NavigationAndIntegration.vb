' Supports the options form: it fills the pay-order instrument list, names the pay-order report
' key, loads option tabs on demand, links dependent controls, and orders the legal-search groups.
' LoadPayOrderInstruments fills the pay-order combo from the Instruments table, and
' UpdatePayOrderKey later reads the combo's text to rename the report key. Choosing a navigator
' item switches the tab page and runs that page's LoadOptions at most once, using a per-page
' loaded flag. The legal-search list is filled by LoadLegalSearchGroups from a comma-separated
' option, reordered by swapping the Tag and Text of neighboring items, and written back in list
' order by SaveLegalSearchGroups.
Imports BrateNo.Common.POCO
Imports DevExpress.XtraEditors
Imports System.Linq
Imports System.Data.SqlClient
Imports BrateNo.Common
Imports PureComponents.ActionSet.Navigators

Namespace BrateNo
Partial Public Class frmOptions
    Inherits BrateNoFormTemplate

#Region "Variables"
#End Region

#Region "Functions"
    ''' <summary>
    ''' Reads instruments that are active and not document types, sorted by name, and adds each one
    ''' both to the combo and to colPayOrderInstruments keyed by its name.
    ''' </summary>
    Public Sub LoadPayOrderInstruments()
        Dim cnMain As New OleDb.OleDbConnection
        Dim cmMain As New OleDb.OleDbCommand
        Dim rsMain As OleDb.OleDbDataReader
        Dim strSQL As String

        cnMain.ConnectionString = DBConStr
        cnMain.Open()
        cmMain.Connection = cnMain

        ' The Boolean values are written as <FALSE /> and <TRUE /> markers, and the query text
        ' goes through SQLCompat before it runs.
        strSQL = "SELECT * FROM Instruments WHERE IsDocumentType =  <FALSE /> AND Active = <TRUE /> ORDER BY Name"
        cmMain.CommandText = SQLCompat(strSQL)
        rsMain = cmMain.ExecuteReader()

        Try
            Me.cboPayOrderInstrument.Items.Clear()
            ' The blank first entry lets the user leave the instrument unset; UpdatePayOrderKey
            ' then falls back to the default name.
            Me.cboPayOrderInstrument.Items.Add("")
            Do While rsMain.Read
                ' Appending "" before CStr turns a null InstrumentID into an empty string for the
                ' combo value.
                Me.cboPayOrderInstrument.Items.Add(New NameValuePair(CStr(rsMain("Name")), CStr(rsMain("InstrumentID") & "")))
                colPayOrderInstruments.Add(New NameValuePair(CStr(rsMain("Name")), CStr(rsMain("InstrumentID"))), CStr(rsMain("Name")))
            Loop
        Finally
            rsMain.Close()
            cmMain.Dispose()
            cnMain.Dispose()
        End Try

        ' These are set after the items are added, so each NameValuePair shows its Name and gives
        ' back its Value.
        Me.cboPayOrderInstrument.DisplayMember = "Name"
        Me.cboPayOrderInstrument.ValueMember = "Value"
    End Sub
    ''' <summary>
    ''' Writes the report caption for the rep_payorder key from the combo text. For example, a combo
    ''' showing "Recording Fee" stores "Run Recording Fee Report", and an empty combo stores "Run
    ''' Pay Order Report".
    ''' </summary>
    Public Sub UpdatePayOrderKey()
        Dim cnMain As New OleDb.OleDbConnection
        Dim cmMain As New OleDb.OleDbCommand
        Dim strSQL As String
        Dim strNewName As String

        cnMain.ConnectionString = DBConStr
        cnMain.Open()
        cmMain.Connection = cnMain

        If Me.cboPayOrderInstrument.Text <> "" Then
            strNewName = Me.cboPayOrderInstrument.Text & ""
        Else
            strNewName = "Pay Order"
        End If
        ' OleDb binds parameters by position to the ? marker, so "@KeyName" is only a label and
        ' the single parameter fills the one placeholder.
        strSQL = "UPDATE Keys SET KeyName = ? WHERE KeyID = 'rep_payorder'"
        cmMain.CommandText = SQLCompat(strSQL)
        cmMain.Parameters.AddWithValue("@KeyName", "Run " & strNewName & " Report")
        cmMain.ExecuteNonQuery()

        cmMain.Dispose()
        cnMain.Dispose()

    End Sub

#Region "Napigation"
    ''' <summary>
    ''' Each navigator item's Tag holds the XtraTabPage it opens. The loaded flag for a page is set
    ''' only after LoadOptions returns, so a load that throws is tried again on the next selection.
    ''' </summary>
    Private Sub Navigator_ItemSelected(ByVal sender As Object, ByVal e As GroupEventArgs) Handles Navigator.ItemSelected

        ' An item without a Tag does nothing and leaves the current tab as it is.
        If Not e.Item.Tag Is Nothing Then
            tabOptions.SelectedTabPage = DirectCast(e.Item.Tag, DevExpress.XtraTab.XtraTabPage)
            Select Case CType(e.Item.Tag, DevExpress.XtraTab.XtraTabPage).Name
                Case PastRecordersTabPage.Name
                    If Not Me._pastRecordersLoaded Then
                        Me.PastRecordersOptionControl1.LoadOptions()
                        Me._pastRecordersLoaded = True
                    End If
                Case ConcealedLicensesTabPage.Name
                    If Not Me._concealedLicenseLoaded Then
                        Me.ConcealedLicensesOptionControl1.LoadOptions()
                        Me._concealedLicenseLoaded = True
                    End If
                Case BusinessRegistrationTabPage.Name
                    If Not Me._businessRegistrationLoaded Then
                        Me.BusinessRegistrationsOptionControl1.LoadOptions()
                        Me._businessRegistrationLoaded = True
                    End If
                Case tpMortgageReg.Name
                    If Not Me._mortgageRegistrationLoaded Then
                        Me.MortgageRegistrationsOptionControl1.LoadOptions()
                        Me._mortgageRegistrationLoaded = True
                    End If
                Case BirthDeathTabPage.Name
                    If Not Me._birthAndDeathLoaded Then
                        Me.BirthAndDeathOptionControl1.LoadOptions()
                        Me._birthAndDeathLoaded = True
                    End If
                Case tpAutoIndexing.Name
                    If Not Me._autoIndexLoaded Then
                        Me.AutoIndexingOptionControl1.LoadOptions()
                        Me._autoIndexLoaded = True
                    End If
                Case tpeRecording.Name
                    If Not Me._eRecordingLoaded Then
                        Me.ERecordingOptionControl1.LoadOptions()
                        Me._eRecordingLoaded = True
                    End If
                Case tpTitles.Name
                    If Not Me._titlesLoaded Then
                        Me.TitlesOptionControl1.LoadOptions()
                        Me._titlesLoaded = True
                    End If
                ' The public printing page only sets its flag here and calls no load.
                Case TabPagePublicPrinting.Name

                    If Not Me._publicPrintingLoaded Then
                        Me._publicPrintingLoaded = True
                    End If


            End Select
        End If
    End Sub
#End Region

#Region "Other"
    ''' <summary>
    ''' The ListUpdated handler is attached only while the dialog is shown and is removed before the
    ''' dialog is disposed, so edits made in the child reach getListFromChild.
    ''' </summary>
    Private Sub linkEditInstrumentExceptions_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkEditInstrumentExceptions.LinkClicked
        Using f As New frmInstrumentExceptionsList
            AddHandler f.ListUpdated, AddressOf getListFromChild
            f.ShowDialog(Me)
            RemoveHandler f.ListUpdated, AddressOf getListFromChild
        End Using
    End Sub

    ''' <summary>
    ''' Unchecking the duplicate-time warning disables its related controls and also clears the
    ''' allow-duplicate-direct-index option, so that option cannot stay on while its parent setting
    ''' is off.
    ''' </summary>
    Private Sub chkWarnDuplicateRecordTime_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkWarnDuplicateRecordTime.CheckedChanged
        Label6.Enabled = chkWarnDuplicateRecordTime.Checked
        linkEditInstrumentExceptions.Enabled = chkWarnDuplicateRecordTime.Checked
        lstInstrumentExceptions.Enabled = chkWarnDuplicateRecordTime.Checked
        chkAllowDuplicateDirectIndexTimes.Enabled = chkWarnDuplicateRecordTime.Checked
        If Not chkWarnDuplicateRecordTime.Checked Then
            chkAllowDuplicateDirectIndexTimes.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Replaces the stored exception list with the one raised by the child dialog and rebuilds the
    ''' list box from it, showing each entry's Name with ID as its value.
    ''' </summary>
    Private Sub getListFromChild(ByVal sender As Object, ByVal e As Utilities.Contracts.TypeEventArgs(Of List(Of InstrumentExceptionDef)))
        _userDefinedInstrumentExceptions = e.Value
        lstInstrumentExceptions.Items.Clear()
        lstInstrumentExceptions.DisplayMember = "Name"
        lstInstrumentExceptions.ValueMember = "ID"

        For Each exception As InstrumentExceptionDef In _userDefinedInstrumentExceptions
            lstInstrumentExceptions.Items.Add(exception)
        Next
    End Sub

    ''' <summary>
    ''' Any text change checks the matching apply box, including text set from code, so a changed
    ''' number is marked to be applied.
    ''' </summary>
    Private Sub txtNextAvailReceiptNumber_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNextAvailReceiptNumber.TextChanged
        ReceiptApplyNextReceiptNumberCheckBox.Checked = True
    End Sub

    Private Sub txtNextAvailPOANumber_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNextAvailPOANumber.TextChanged
        ReceiptApplyNextPoaNumberCheckBox.Checked = True
    End Sub

    Private Sub txtSequence_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSequence.TextChanged
        Pt55ApplyNextIncrementalCheckBox.Checked = True
    End Sub

    Private Sub txtNextAvailableTrackingNumber_TextChanged(sender As Object, e As EventArgs) Handles txtNextAvailableTrackingNumber.TextChanged
        ReceiptApplyNextTrackingNumberCheckBox.Checked = True
    End Sub

    ''' <summary>
    ''' The tracking number can be edited only while tracking of suspended receipts is on.
    ''' </summary>
    Private Sub chkTrackSuspendedReceipts_CheckedChanged(sender As Object, e As EventArgs) Handles chkTrackSuspendedReceipts.CheckedChanged
        txtNextAvailableTrackingNumber.Enabled = chkTrackSuspendedReceipts.Checked
    End Sub

    Private Sub EmailDisclaimerCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles EmailDisclaimerCheckBox.CheckedChanged
        Me.EmailDisclaimerTextBox.Enabled = Me.EmailDisclaimerCheckBox.Checked
    End Sub

    ''' <summary>
    ''' Unchecking clears the display text as well as disabling it, so no old text stays behind the
    ''' disabled box.
    ''' </summary>
    Private Sub IndexVolCertCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles IndexVolCertCheckBox.CheckedChanged
        Me.VolCertDisplayTextEdit.Enabled = Me.IndexVolCertCheckBox.Checked
        Me.IndexVolCertLabel.Enabled = Me.IndexVolCertCheckBox.Checked

        If Not Me.IndexVolCertCheckBox.Checked Then
            Me.VolCertDisplayTextEdit.Text = ""
        End If
    End Sub


    ''' <summary>
    ''' Shows the endorsement text with each line break replaced by "$" in the message.
    ''' </summary>
    Private Sub TestButton_Click(sender As System.Object, e As System.EventArgs) Handles TestButton.Click
        MessageBox.Show(Me.ReceiptEndorsementTextBox.Text.Replace(Environment.NewLine, "$"), "Test")
    End Sub


#End Region


#Region "Integration"

    ''' <summary>
    ''' Entering the password box calls SetCaps with True, and leaving it calls SetCaps with False;
    ''' both pass the stored _originalCapsOn.
    ''' </summary>
    Private Sub EaServicePassword_Enter(sender As Object, e As EventArgs) Handles IntegrationServicePasswordSiteTextBox.Enter
        SetCaps(True, _originalCapsOn)
    End Sub

    Private Sub EaServicePassword_Leave(sender As Object, e As EventArgs) Handles IntegrationServicePasswordSiteTextBox.Leave
        SetCaps(False, _originalCapsOn)
    End Sub



    Private Function Encrypt(ByVal value As String) As String
        Dim security As New BrateNoSecUtil.Security
        Return security.Encrypt(value, "ENCRYPTION_KEY_PLACEHOLDER")
    End Function

    ''' <summary>
    ''' An empty input returns "" without calling Security.Decrypt; Encrypt above has no such check.
    ''' </summary>
    Private Function Decrypt(ByVal value As String) As String
        Dim security As New BrateNoSecUtil.Security
        If value <> "" Then
            Return security.Decrypt(value, "ENCRYPTION_KEY_PLACEHOLDER")
        End If
        Return ""
    End Function


    Private Sub MoveLegalSearchDownButton_Click(sender As System.Object, e As System.EventArgs) Handles MoveLegalSearchDownButton.Click
        MoveLegalSearch(1)
    End Sub

    Private Sub MoveLegalSearchUpButton_Click(sender As System.Object, e As System.EventArgs) Handles MoveLegalSearchUpButton.Click
        MoveLegalSearch(-1)
    End Sub

    ''' <summary>
    ''' Moves the selected entry by moveChange (+1 for down, -1 for up) by swapping the Tag and Text
    ''' of the two items instead of moving ListViewItem objects. For example, with A,B,C and B
    ''' selected at index 1, moving down leaves A,C,B with the selection on index 2.
    ''' </summary>
    Private Sub MoveLegalSearch(moveChange As Integer)
        If Me.LegalSearchGroupSortListView.SelectedItems.Count = 0 Then Return
        'move it
        Me.LegalSearchGroupSortListView.BeginUpdate()

        Dim selectedItemValue As String = CStr(Me.LegalSearchGroupSortListView.SelectedItems(0).Tag)
        Dim selectedItemText As String = Me.LegalSearchGroupSortListView.SelectedItems(0).Text
        Dim selectedItemIndex As Integer = Me.LegalSearchGroupSortListView.SelectedItems(0).Index

        ' SelectedItems(0) still points to the original item here, because the selection does not
        ' change until it is cleared below.
        Me.LegalSearchGroupSortListView.SelectedItems(0).Tag = Me.LegalSearchGroupSortListView.Items(Me.LegalSearchGroupSortListView.SelectedItems(0).Index + moveChange).Tag
        Me.LegalSearchGroupSortListView.SelectedItems(0).Text = Me.LegalSearchGroupSortListView.Items(Me.LegalSearchGroupSortListView.SelectedItems(0).Index + moveChange).Text

        Me.LegalSearchGroupSortListView.Items(Me.LegalSearchGroupSortListView.SelectedItems(0).Index + moveChange).Tag = selectedItemValue
        Me.LegalSearchGroupSortListView.Items(Me.LegalSearchGroupSortListView.SelectedItems(0).Index + moveChange).Text = selectedItemText

        'select the one moving
        Me.LegalSearchGroupSortListView.SelectedItems.Clear()
        ' The saved index is used because SelectedItems was emptied on the line above.
        Me.LegalSearchGroupSortListView.Items(selectedItemIndex + moveChange).Selected = True
        Me.LegalSearchGroupSortListView.Focus()

        Me.LegalSearchGroupSortListView.EndUpdate()
    End Sub

    ''' <summary>
    ''' Sets the move buttons from the selected position. For example, with 11 items, index 0
    ''' enables only Down, index 10 enables only Up, and no selection disables both.
    ''' </summary>
    Private Sub LegalSearchGroupSortListView_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles LegalSearchGroupSortListView.SelectedIndexChanged
        If Me.LegalSearchGroupSortListView.SelectedItems.Count = 0 Then
            Me.MoveLegalSearchDownButton.Enabled = False
            Me.MoveLegalSearchUpButton.Enabled = False
        ElseIf Me.LegalSearchGroupSortListView.SelectedItems(0).Index = 0 Then
            Me.MoveLegalSearchDownButton.Enabled = True
            Me.MoveLegalSearchUpButton.Enabled = False
        ElseIf Me.LegalSearchGroupSortListView.SelectedItems(0).Index = Me.LegalSearchGroupSortListView.Items.Count - 1 Then
            Me.MoveLegalSearchDownButton.Enabled = False
            Me.MoveLegalSearchUpButton.Enabled = True
        Else
            Me.MoveLegalSearchDownButton.Enabled = True
            Me.MoveLegalSearchUpButton.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Joins every item's Tag in the current list order with commas, for example
    ''' "Block,CitySub,LotRange". The separator is set after the first item, so there is no leading
    ''' comma.
    ''' </summary>
    Private Sub SaveLegalSearchGroups()
        Dim stringSequence As String = String.Empty
        Dim sep As String = ""

        For Each item As ListViewItem In Me.LegalSearchGroupSortListView.Items
            stringSequence &= sep & item.Tag
            sep = ","
        Next

        AppOptions.SetOption("docsearch_legal_order", stringSequence, Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Gives each existing list row the key and caption from the saved order, and uses the built-in
    ''' order of 11 keys when the option is empty. Rows past the end of the saved sequence keep
    ''' their current Tag and Text.
    ''' </summary>
    Private Sub LoadLegalSearchGroups()
        Dim strSequence As String = AppOptions.GetOption("docsearch_legal_order")
        Dim strSortOrder() As String
        If strSequence = "" Then
            strSequence = "CitySub,LotRange,Block,TRS,Abstract,Survey,LegalNotes,Assessor,Custom1,Custom2,Custom3"
        End If

        Me.LegalSearchGroupSortListView.BeginUpdate()

        strSortOrder = strSequence.Split(","c)

        ' The loop runs from the last row to the first, and only overwrites rows that already
        ' exist; it never adds or removes rows.
        For listIndex As Integer = Me.LegalSearchGroupSortListView.Items.Count - 1 To 0 Step -1
            If listIndex >= strSortOrder.Length Then
            Else
                Dim hasSubItem As Boolean = False
                Dim strNewKeyOrder As String = String.Empty

                Select Case strSortOrder(listIndex)
                    Case "CitySub"
                        strNewKeyOrder = "City - Subdivision"
                    Case "LotRange"
                        strNewKeyOrder = "Lot (Range)"
                    Case "Block"
                        strNewKeyOrder = "Block"
                    Case "TRS"
                        strNewKeyOrder = "TRS and Grid"
                    Case "Abstract"
                        strNewKeyOrder = "Abstract #"
                    Case "Survey"
                        strNewKeyOrder = "Survey Name"
                    Case "LegalNotes"
                        strNewKeyOrder = "Legal Notes"
                    Case "Assessor"
                        ' The Assessor and Custom captions come from the label text boxes as they
                        ' are now, and fall back to a default when a box is empty. These boxes
                        ' must already be filled for custom names to show.
                        strNewKeyOrder = If(Me.txtAssessorTabLabel.Text = "", "Assessor #", Me.txtAssessorTabLabel.Text)
                    Case "Custom1"
                        strNewKeyOrder = If(Me.txtCustom1Label.Text = "", "Custom 1", Me.txtCustom1Label.Text)
                    Case "Custom2"
                        strNewKeyOrder = If(Me.txtCustom2Label.Text = "", "Custom 2", Me.txtCustom2Label.Text)
                    Case "Custom3"
                        strNewKeyOrder = If(Me.txtCustom3Label.Text = "", "Custom 3", Me.txtCustom3Label.Text)
                    ' An unknown key still gets its Tag stored, but its caption is set to an empty
                    ' string.
                    Case Else
                End Select
                Me.LegalSearchGroupSortListView.Items(listIndex).Tag = strSortOrder(listIndex)
                Me.LegalSearchGroupSortListView.Items(listIndex).Text = strNewKeyOrder
            End If
        Next

        Me.LegalSearchGroupSortListView.EndUpdate()
    End Sub

#End Region


    ''' <summary>
    ''' Pairs a warning message with a flag that marks it as critical.
    ''' </summary>
    Public Structure ValidationWarning
        Public Message As String
        Public IsCritical As Boolean
    End Structure

#End Region

    ''' <summary>
    ''' Acts only when this option becomes checked. It shows the include-images group, labels the
    ''' fields as user name and password, and masks the second field.
    ''' </summary>
    Private Sub RadioButtonEagle_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButtonEagle.CheckedChanged
        If Me.RadioButtonEagle.Checked Then
            Me.GroupBoxIncludeImages.Visible = True
            Me.IntegrationUserLabel.Text = "User Name:"
            Me.IntegrationPasswordLabel.Text = "Password:"
            Me.IntegrationServicePasswordSiteTextBox.UseSystemPasswordChar = True
        End If
    End Sub

    ''' <summary>
    ''' When this option is checked, the images group is hidden and the fields are relabeled User ID
    ''' and Site ID. Masking is turned off, so the site ID can be read as it is typed.
    ''' </summary>
    Private Sub RadioButtonOrion_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButtonOrion.CheckedChanged
        If Me.RadioButtonOrion.Checked Then
            Me.GroupBoxIncludeImages.Visible = False
            Me.IntegrationUserLabel.Text = "User ID:"
            Me.IntegrationPasswordLabel.Text = "Site ID:"
            Me.IntegrationServicePasswordSiteTextBox.UseSystemPasswordChar = False
        End If
    End Sub

End Class
End Namespace
