' Lets the user maintain the lot and block units of one subdivision, identified by SubdivisionID.
' LoadUnits reads the rows from SubdivisionUnits into the lvwUnits list view. All adding, editing
' and deleting then happens only on that list, and bGridChanged records that it differs from the
' database. Add and Edit put the input boxes into an editing state; btnUpdate validates through
' _IsValid and then applies the entry through SaveCurrentSubUnits or UpdateUnit, while btnX backs
' out through CancelEdit. SaveSubUnits writes the list back by deleting every stored unit of the
' subdivision and inserting each list row again.
Imports BrateNo.Common.Core
Imports BrateNo.Common.Enums
Imports BrateNo.Forms.MiscellaneousDialogs
Imports BrateNo.LegalUtil
Imports System.Data.OleDb

Namespace BrateNo
Public Class frmSubdivisionUnits

    ''' <summary>
    ''' Subdivision whose units are shown. It must be set before the form loads, because LoadUnits
    ''' and SaveSubUnits build their SQL from it.
    ''' </summary>
    Private _subID As Integer
    Property SubdivisionID() As Integer
        Get
            Return _subID
        End Get
        Set(ByVal Value As Integer)
            _subID = Value
        End Set
    End Property

    ''' <summary>
    ''' Refills the list from the database with the input controls locked. Each row holds the lot as
    ''' its text, followed by block, notes, Active or Inactive, and a running number starting at 1.
    ''' Every other method reads this column layout by index.
    ''' </summary>
    Sub LoadUnits()
        Dim mysub As New OleDbCommand
        Dim mysubdr As OleDbDataReader
        Dim mysql As String
        Dim x As Integer


        txtBlock.Enabled = False
        txtLot.Enabled = False
        txtLotEnd.Enabled = False
        txtNotes.Enabled = False
        ActiveCheckBox.Enabled = False
        btnUpdate.Enabled = False
        btnX.Enabled = False

        lvwUnits.Items.Clear()
        mysub.Connection = SharedConnection

        ' Block and lot are left-padded with zeros so that text sorting follows numeric order. For
        ' block "7", '000' + "7" gives "0007" and the right three characters give "007", which
        ' sorts before "012" from block "12". Lots are padded the same way to ten characters.
        mysql = "SELECT SubdivisionUnits.*, RIGHT('000' + Block, 3) AS BlockSort, RIGHT('0000000000' + Lot, 10) AS LotSort " & _
                    "FROM SubdivisionUnits " & _
                    "WHERE SubdivisionID = " & _subID & " ORDER BY BlockSort, LotSort"

        mysub.CommandText = mysql
        mysubdr = mysub.ExecuteReader()
        x = 0
        Do While mysubdr.Read


            Dim lvSubs As New ListViewItem

            x = x + 1

            With mysubdr
                lvSubs.Text = !Lot & ""
                lvSubs.SubItems.Add(!Block & "")
                lvSubs.SubItems.Add(!Notes & "")
                ' A stored Status of "0" shows as Inactive and any other value as Active;
                ' SaveSubUnits writes the text back as 0 or 1.
                lvSubs.SubItems.Add(If(!Status = "0", "Inactive", "Active"))
                lvSubs.SubItems.Add(x)
                lvSubs.Tag = !ID
            End With

            lvwUnits.Items.Add(lvSubs)

        Loop

        mysubdr.Close()
        mysub.Dispose()

        ' Selects the first row whose running number is 1, which after a load is the first row of
        ' the sorted list, and then copies it into the input boxes for display.
        For Each lvItem In lvwUnits.Items
            If Val(lvItem.SubItems(4).Text & "") = 1 Then
                lvItem.Selected = True
                Exit For
            End If
        Next

        If lvwUnits.SelectedItems.Count = 1 Then
            Dim lvSubs As ListViewItem = lvwUnits.SelectedItems(0)
            txtBlock.Text = lvSubs.SubItems(1).Text
            txtLot.Text = lvSubs.Text
            txtNotes.Text = lvSubs.SubItems(2).Text
            ActiveCheckBox.Checked = lvSubs.SubItems(3).Text = "Active"
        End If

    End Sub

    Private Sub frmSubdivisionUnits_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Only a close made by the user prompts here. btnOK and btnCancel clear bGridChanged, either
    ''' through SaveSubUnits or directly, before calling Close, so they do not ask twice. Answering
    ''' No discards the list changes, since the database was not touched.
    ''' </summary>
    Private Sub frmSubdivisionUnits_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            If bGridChanged = True Then
                Dim ans As DialogResult

                ans = MessageBox.Show("Units have been changed. Would you like to save your changes now?", _
                                        "List Updated", _
                                        MessageBoxButtons.YesNo, _
                                        MessageBoxIcon.Question, _
                                        MessageBoxDefaultButton.Button1)

                If ans = DialogResult.Yes Then
                    SaveSubUnits()
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Buttons that need a selection start enabled only if LoadUnits selected a row, which happens
    ''' when the subdivision has stored units.
    ''' </summary>
    Private Sub frmSubdivisionUnits_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        MainWindowSaver.Attach(Me)
        LoadUnits()

        gbInfo.Visible = True
        btnAdd.Enabled = True
        btnEdit.Enabled = lvwUnits.SelectedItems.Count > 0
        btnDelete.Enabled = lvwUnits.SelectedItems.Count > 0
        btnUpdate.Enabled = False
        btnX.Enabled = False
        btnOK.Enabled = True
        btnCancel.Enabled = True

        txtBlock.Focus()
    End Sub

    ''' <summary>
    ''' Adds the Subdivision Units entered by the user to the grid
    ''' </summary>
    Sub SaveCurrentSubUnits()
        Dim tmpString As String
        Dim x As Integer
        Dim lvItem As ListViewItem
        Dim x2 As Integer
        Dim legalUtil As New BrateNo.LegalUtil.Util

        Dim lotList As New List(Of String)

        ' A lot range is used only when an end lot is given and the LegalUtil helper accepts the
        ' pair. Otherwise the single lot is used, or one empty lot so a block-only unit can still
        ' be added.
        If txtLotEnd.Text <> "" AndAlso legalUtil.RangeIsValid(txtLot.Text, txtLotEnd.Text) Then
            lotList = legalUtil.GetLotRange(txtLot.Text, txtLotEnd.Text)
        Else
            If txtLot.Text <> "" Then
                lotList.Add(txtLot.Text)
            Else
                lotList.Add("")
            End If
        End If

        x = 0

        ' Each lot becomes a row with the same block, notes and status. Rows already on the list
        ' are skipped, and x is stepped back so the numbering of added rows stays consecutive.
        ' With lots 1 to 3 and lot 2 already present, lot 1 gets 1 and lot 3 gets 2.
        For Each lot In lotList
            lvItem = New ListViewItem

            x += 1
            lvItem.Text = lot & ""
            lvItem.SubItems.Add(txtBlock.Text)
            lvItem.SubItems.Add(txtNotes.Text)
            lvItem.SubItems.Add(If(ActiveCheckBox.Checked, "Active", "Inactive"))
            lvItem.SubItems.Add(x)

            If _DoLotAndBlockExist(txtBlock.Text, lot) = False Then
                lvwUnits.Items.Add(lvItem)
            Else
                x -= 1

            End If

        Next

        ' Returns the form to its browsing state. The end lot is cleared and Active is rechecked
        ' so the next Add starts from defaults.
        txtBlock.Enabled = False
        txtLot.Enabled = False
        txtLotEnd.Enabled = False
        txtLotEnd.Text = ""
        ActiveCheckBox.Enabled = False
        ActiveCheckBox.Checked = True
        txtNotes.Enabled = False
        lvwUnits.Enabled = True
        btnOK.Enabled = True
        btnCancel.Enabled = True
        btnUpdate.Enabled = False
        btnX.Enabled = False
        btnAdd.Enabled = True

        ' New rows restart their numbering at 1, so this selects the first row in list order whose
        ' number is 1, which may be an older row rather than one just added.
        For Each lvItem In lvwUnits.Items
            If Val(lvItem.SubItems(4).Text & "") = 1 Then
                lvItem.Selected = True
                Exit For
            End If
        Next
    End Sub


    ''' <summary>
    ''' Saves all changes made to the Subdivision Units in the grid to the database.
    ''' </summary>
    ''' <remarks>All units of the subdivision are deleted and then the units on the grid are reinserted.</remarks>
    Sub SaveSubUnits()
        Dim mysub As New OleDbCommand
        Dim mysql As String
        Dim tmpBlock As String
        Dim tmpLot As String
        Dim tmpnotes As String

        mysub.Connection = SharedConnection

        ' Replaces rather than merges. Every stored unit of the subdivision is removed first, so
        ' the list must hold the complete set, and any unit removed from the list disappears from
        ' the table.
        mysql = "DELETE FROM SubdivisionUnits WHERE SubdivisionID = " & _subID
        mysub.CommandText = mysql
        mysub.ExecuteNonQuery()

        For Each lvItem In lvwUnits.Items
            tmpLot = lvItem.Text & ""
            tmpBlock = lvItem.SubItems(1).Text & ""
            tmpnotes = lvItem.SubItems(2).Text & ""

            mysql = "INSERT INTO SubdivisionUnits " & _
                        "([SubdivisionID], [Block], [Lot], [Notes], [Status] ) " & _
                        "VALUES (?, ?, ?, ?, ?)"

            mysub.CommandText = mysql
            ' OleDb binds ? markers by position, not by name, so parameters must be added in the
            ' column order of the INSERT. Clearing first keeps the previous row's values from
            ' piling up.
            mysub.Parameters.Clear()
            mysub.Parameters.AddWithValue("@SubdivisionID", _subID)
            mysub.Parameters.AddWithValue("@Block", tmpBlock)
            mysub.Parameters.AddWithValue("@Lot", tmpLot)
            mysub.Parameters.AddWithValue("@Notes", tmpnotes)
            mysub.Parameters.AddWithValue("@Status", If(lvItem.SubItems(3).Text = "Active", 1, 0))
            mysub.ExecuteNonQuery()
        Next
        mysub.Dispose()
        ' Resetting the flag lets the form close without asking again.
        bGridChanged = False
    End Sub

#Region "Edit Methods"

    ''' <summary>
    ''' Values of the row as it was when editing began, used by CancelEdit to restore the input
    ''' boxes.
    ''' </summary>
    Dim _block As String
    Dim _lot As String
    Dim _notes As String

    ''' <summary>
    ''' Only a single selected row can be edited. The list and the other buttons are disabled so the
    ''' selection cannot change before UpdateUnit writes to SelectedItems(0). The end lot stays off
    ''' because an edit covers exactly one row.
    ''' </summary>
    Sub EditSelectedUnit()
        If lvwUnits.SelectedItems.Count = 1 Then
            Dim lvItem As ListViewItem = lvwUnits.SelectedItems(0)

            _lot = lvItem.Text
            _block = lvItem.SubItems(1).Text
            _notes = lvItem.SubItems(2).Text

            'update screen
            txtBlock.Enabled = True
            txtLot.Enabled = True
            txtNotes.Enabled = True

            txtBlock.Text = _block
            txtLot.Text = _lot
            txtLotEnd.Enabled = False
            txtNotes.Text = _notes

            ActiveCheckBox.Enabled = True
            ActiveCheckBox.Checked = lvItem.SubItems(3).Text = "Active"

            lvwUnits.Enabled = False
            btnCancel.Enabled = False
            btnDelete.Enabled = False
            btnOK.Enabled = False
            btnAdd.Enabled = False
            btnEdit.Enabled = False


            btnUpdate.Enabled = True
            btnX.Enabled = True

            txtLot.Focus()

            ' Tells btnUpdate and _IsValid that the entry replaces the selected row rather than
            ' adding new ones.
            _isEdit = True

        End If

    End Sub

    ''' <summary>
    ''' Leaves editing or adding, shows the saved original values again, and then clears them. After
    ''' UpdateUnit the saved values are the new ones, so the boxes keep showing the update.
    ''' </summary>
    Sub CancelEdit()
        txtBlock.Enabled = False
        txtBlock.Text = _block
        txtLot.Enabled = False
        txtLot.Text = _lot
        txtLotEnd.Enabled = False
        txtLotEnd.Text = ""
        txtNotes.Enabled = False
        txtNotes.Text = _notes
        ActiveCheckBox.Checked = False
        ActiveCheckBox.Enabled = False
        btnUpdate.Enabled = False
        btnX.Enabled = False
        btnOK.Enabled = True
        btnCancel.Enabled = True
        lvwUnits.Enabled = True
        btnAdd.Enabled = True
        ' Edit and Delete come back only when a row is still selected.
        If Not lvwUnits.SelectedItems.Count < 1 Then
            btnDelete.Enabled = True
            btnEdit.Enabled = True
        End If
        lvwUnits.Focus()


        _block = String.Empty
        _lot = String.Empty
        _notes = String.Empty


    End Sub

#End Region

#Region "Add Methods"

    ''' <summary>
    ''' Empties the input boxes with Active checked, and locks the list and closing buttons until
    ''' the entry is applied with btnUpdate or dropped with btnX.
    ''' </summary>
    Sub AddUnit()
        _isEdit = False

        txtBlock.Enabled = True
        txtBlock.Text = String.Empty
        txtLot.Enabled = True
        txtLot.Text = String.Empty
        txtLotEnd.Enabled = True
        txtLotEnd.Text = String.Empty
        txtNotes.Enabled = True
        txtNotes.Text = String.Empty
        ActiveCheckBox.Enabled = True
        ActiveCheckBox.Checked = True
        btnUpdate.Enabled = True
        btnX.Enabled = True
        btnOK.Enabled = False
        btnCancel.Enabled = False
        lvwUnits.Enabled = False
        btnAdd.Enabled = False
        txtLot.Focus()
        btnEdit.Enabled = False

        ' With the boxes now empty, the loop selects a row only if its lot, block and notes are
        ' all empty.
        lvwUnits.SelectedItems.Clear()

        For Each lvItem As ListViewItem In lvwUnits.Items
            If lvItem.Text = txtLot.Text And _
                lvItem.SubItems(1).Text = txtBlock.Text And _
                lvItem.SubItems(2).Text = txtNotes.Text Then
                lvItem.Selected = True
                Exit For
            End If
        Next

    End Sub

#End Region

#Region "Update Methods"

    ''' <summary>
    ''' Writes the input boxes into the selected row when the lot and block are on no row, or are
    ''' unchanged from that row, and then ends editing. It returns True whenever exactly one row is
    ''' selected, even if the duplicate test left the row untouched.
    ''' </summary>
    Function UpdateUnit() As Boolean
        Dim lv As ListViewItem
        If lvwUnits.SelectedItems.Count = 1 Then
            lv = lvwUnits.SelectedItems(0)
            If Not _DoLotAndBlockExist(txtBlock.Text, txtLot.Text) Or (lv.Text = txtLot.Text And _
                lv.SubItems(1).Text = txtBlock.Text) Then
                lv.Text = txtLot.Text
                lv.SubItems(1).Text = txtBlock.Text
                lv.SubItems(2).Text = txtNotes.Text
                lv.SubItems(3).Text = If(ActiveCheckBox.Checked, "Active", "Inactive")
                _lot = txtLot.Text
                _block = txtBlock.Text
                _notes = txtNotes.Text

                CancelEdit()
            End If

            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Checks if the unit already exists in the database
    ''' </summary>
    ''' <returns>Returns True if the unit exists. False otherwise.</returns>
    Function CheckUnits(currentId As Integer, blk As String, lt As String) As Boolean
        ' Looks for a stored unit with the given block and lot in subdivision currentId; empty
        ' strings replace Nothing arguments. ExecuteScalar yields the first matching ID, or
        ' Nothing when none match, which Val turns into 0.
        Dim mysubcheck As New OleDbCommand
        Dim cnt As Integer
        Dim mysql As String

        mysubcheck.Connection = SharedConnection
        mysql = "SELECT ID FROM SubdivisionUnits WHERE SubdivisionID = " & currentId & " AND Block = ? AND Lot = ?"
        mysubcheck.CommandText = mysql
        mysubcheck.Parameters.AddWithValue("@Block", If(blk, String.Empty))
        mysubcheck.Parameters.AddWithValue("@Lot", If(lt, String.Empty))

        cnt = Val(mysubcheck.ExecuteScalar & "")
        If cnt > 0 Then
            CheckUnits = True
        Else
            CheckUnits = False
        End If

        mysubcheck.Dispose()

    End Function

    ''' <summary>
    ''' Checks if the unit already exists on the grid.
    ''' </summary>
    ''' <param name="blk">The block to be checked</param>
    ''' <param name="lt">The lot to be checked</param>
    ''' <returns>True if the lot and block are already on the grid.</returns>
    Function _DoLotAndBlockExist(blk As String, lt As String) As Boolean
        ' Compares against every row of the list, including the one being edited, so callers in
        ' edit mode must excuse a match with the selected row themselves.
        _DoLotAndBlockExist = False
        For Each lv As ListViewItem In lvwUnits.Items
            If lv.Text = lt And _
                lv.SubItems(1).Text = blk Then
                _DoLotAndBlockExist = True
                Exit For
            End If
        Next
    End Function

    Private _isEdit As Boolean

#End Region

#Region "Delete Methods"

    ''' <summary>
    ''' Deletes the selected units.
    ''' </summary>
    Sub DeleteSelectedUnits()
        ' Removes each selected row, with BeginUpdate and EndUpdate keeping the list from
        ' redrawing after each removal. The database changes only when SaveSubUnits runs.
        If (lvwUnits.SelectedItems.Count > 0) Then
            lvwUnits.BeginUpdate()
            For Each lvItem As ListViewItem In lvwUnits.SelectedItems
                lvItem.Remove()
            Next
            lvwUnits.EndUpdate()
            bGridChanged = True
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Set whenever the list differs from the stored units, and checked by btnCancel and
    ''' FormClosing to offer saving.
    ''' </summary>
    Private bGridChanged As Boolean = False

#Region "Button Clicks"

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        AddUnit()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Saving always runs on OK, whether or not anything changed.
        SaveSubUnits()
        Me.Close()
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        EditSelectedUnit()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        DeleteSelectedUnits()
        ' Selects the first remaining row so that Edit and Delete stay usable.
        If lvwUnits.Items.Count > 0 Then
            For Each lvItem As ListViewItem In lvwUnits.Items
                lvItem.Selected = True
                Exit For
            Next
        End If

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' OK saves the list. Cancel drops the changes and clears the flag so that FormClosing does
        ' not ask again.
        If bGridChanged = True Then
            Dim ans As DialogResult

            ans = MessageBox.Show("Units have been changed. Would you like to save your changes now?", _
                                    "List Updated", _
                                    MessageBoxButtons.OKCancel, _
                                    MessageBoxIcon.Question, _
                                    MessageBoxDefaultButton.Button1)

            If ans = Windows.Forms.DialogResult.OK Then
                SaveSubUnits()
            Else
                bGridChanged = False
            End If
        End If

        Me.Close()
    End Sub

#End Region

    ''' <summary>
    ''' Edit and Delete are enabled for any selection, though EditSelectedUnit acts only on a single
    ''' row. The input boxes mirror a row only when exactly one row is selected.
    ''' </summary>
    Private Sub lvwUnits_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwUnits.SelectedIndexChanged
        Dim tmpBol As Boolean
        Dim lv As ListViewItem

        tmpBol = lvwUnits.SelectedItems.Count >= 1

        btnDelete.Enabled = tmpBol
        btnEdit.Enabled = tmpBol

        If lvwUnits.SelectedItems.Count = 1 Then
            btnEdit.Enabled = True

            lv = lvwUnits.SelectedItems(0)
            txtLot.Text = lv.Text
            txtBlock.Text = lv.SubItems(1).Text
            txtNotes.Text = lv.SubItems(2).Text
            ActiveCheckBox.Checked = lv.SubItems(3).Text = "Active"
        End If


    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        ' An entry that fails validation leaves the form in its editing state so the user can
        ' correct it.
        If _IsValid() = True Then
            If _isEdit = True Then
                UpdateUnit()
            Else
                SaveCurrentSubUnits()
            End If
            bGridChanged = True
        End If
    End Sub

    Private Sub btnX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnX.Click
        CancelEdit()
    End Sub

    ''' <summary>
    ''' Validates the Lot data before saving
    ''' </summary>
    ''' <returns>True if the values entered are valid False otherwise.</returns>
    ''' <remarks>If values are invalid then a messagebox is displayed informing the user of the invalid values.</remarks>
    Private Function _IsValid() As Boolean
        ' Collects every problem and shows them together. The result is True when there are no
        ' problems, or when the user presses OK in the results dialog, which lets the user go
        ' ahead past any of them.
        Dim validationResults As New List(Of ValidationItem)
        _IsValid = True

        ' Both lot and block blank gives only a warning, while only one of them blank is an error.
        If String.IsNullOrWhiteSpace(txtLot.Text) AndAlso String.IsNullOrWhiteSpace(txtBlock.Text) Then
            If txtLot.Text = "" Then
                validationResults.Add(New ValidationItem("There is no value for lot or block.", ErrorSeverity.Warning, 0))
            End If
        Else
            If String.IsNullOrWhiteSpace(txtLot.Text) Then
                validationResults.Add(New ValidationItem("There is no value for lot.", ErrorSeverity.Error, 0))
            ElseIf String.IsNullOrWhiteSpace(txtBlock.Text) Then
                validationResults.Add(New ValidationItem("There is no value for block.", ErrorSeverity.Error, 0))
            End If
        End If

        Dim legalUtil As New BrateNo.LegalUtil.Util
        Dim lotList As New List(Of String)

        ' Builds the same lot list as SaveCurrentSubUnits, so each lot of a range is checked for
        ' duplicates.
        If txtLotEnd.Text <> "" AndAlso legalUtil.RangeIsValid(txtLot.Text, txtLotEnd.Text) Then
            lotList = legalUtil.GetLotRange(txtLot.Text, txtLotEnd.Text)
        Else
            If txtLot.Text <> "" Then
                lotList.Add(txtLot.Text)
            Else
                lotList.Add("")
            End If
        End If

        For Each lot In lotList 
            If _DoLotAndBlockExist(txtBlock.Text, lot) Then
                If _isEdit Then
                    ' In edit mode it should only fail if the lot / block matches an existing one other than the one being edited.
                    Dim lvItem As ListViewItem = lvwUnits.SelectedItems(0)
                    ' The match is excused when the lot and block, ignoring case, equal those of
                    ' the row being edited.
                    If Not lvItem.Text.Equals(txtLot.Text, StringComparison.OrdinalIgnoreCase) OrElse Not lvItem.SubItems(1).Text.Equals(txtBlock.Text, StringComparison.OrdinalIgnoreCase) Then
                        validationResults.Add(New ValidationItem(String.Format("Lot {0} Block {1} already exist.", lot, txtBlock.Text), ErrorSeverity.Error, 0))
                    End If
                Else
                    validationResults.Add(New ValidationItem(String.Format("Lot {0} Block {1} already exist.", lot, txtBlock.Text), ErrorSeverity.Error, 0))
                End If
            End If
        Next

        If validationResults.Count > 0 Then
            Using resultsForm As New DisplayValidationResultsForm(validationResults)
                _IsValid = resultsForm.ShowDialog() = Windows.Forms.DialogResult.OK
            End Using
        End If
    End Function
End Class
End Namespace
