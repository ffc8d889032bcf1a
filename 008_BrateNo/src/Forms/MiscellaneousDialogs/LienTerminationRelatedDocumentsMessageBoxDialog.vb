' A dialog that lists title liens in a grid with a checkbox in the first column and returns the
' checked ones as lien termination records. The public constructor stores the lien list, sets the
' icon, buttons and message, then adds one grid row per lien in list order, each with a tooltip.
' SelectedLiens maps each row back to the stored list by position, so the grid and the list must
' stay in the same order. The select-all and clear links and the dirty-state handler keep the OK
' button in step with the checkboxes.
Imports System.Text
Imports BrateNo.Common.POCO

Namespace BrateNo.Forms.MiscellaneousDialogs
Public Class LienTerminationRelatedDocumentsMessageBoxDialog

    ''' <summary>
    ''' Each row index is used to index _titleLiens, and only LienId and TitleId are copied into
    ''' each result.
    ''' </summary>
    Public ReadOnly Property SelectedLiens As List(Of LienTermination)
        Get
            Dim SelectedResults As List(Of LienTermination) = New List(Of LienTermination)

            For Index As Integer = 0 To _titleLiens.Count - 1
                If DataGridViewLiens.Rows(Index).Cells(0).Value = True Then
                    SelectedResults.Add(New LienTermination() With {.LienId = _titleLiens(Index).LienId, .TitleId = _titleLiens(Index).TitleId})
                End If

            Next

            Return SelectedResults

        End Get

    End Property

    ''' <summary>
    ''' Runs the designer setup; the public constructor chains here first, so the controls exist
    ''' before they are filled.
    ''' </summary>
    Private Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub

    Private ReadOnly _titleLiens As List(Of TitleLien)

    Public Sub New(matchingRegistrations As List(Of TitleLien), icon As Icon)

        Me.New()

        _titleLiens = matchingRegistrations

        ' Set the form elements, local variables etc as required by the specific popup type

        ' First set the things common to all types of popups

        _SetFormElements(icon)
        _LoadListView()

    End Sub

    Private Sub _LoadListView()
        ' Counts the rows added so far, which equals the current lien's position in _titleLiens
        ' and the index of its new row.
        Dim currentIndex As Integer = 0
        For Each lien As TitleLien In _titleLiens
            ' The checkbox column starts unchecked, and the issue date cell is left empty when the
            ' lien has no date.
            Dim values() As String = New String() {False.ToString(), lien.TitleNumber, If(lien.IssueDate.HasValue, lien.IssueDate.Value.ToShortDateString(), String.Empty), lien.Owner, lien.Vin, lien.YearMake}

            Me.DataGridViewLiens.Rows.Add(values)

            For Each cell As DataGridViewCell In Me.DataGridViewLiens.Rows(currentIndex).Cells

                ' Every cell in the row gets the same tooltip, so hovering anywhere on the row
                ' shows the lien lines.
                cell.ToolTipText = _BuildLienTooltip(lien.Line1Info, lien.Line2Info, lien.Line3Info, lien.Line4Info)

            Next

            currentIndex += 1
        Next
    End Sub

    ''' <summary>
    ''' Joins the non-blank lines with newlines. For example, "A", blank, "C" and Nothing give "A",
    ''' a newline, then "C". The final TrimEnd drops the trailing newline characters.
    ''' </summary>
    Private Function _BuildLienTooltip(ByVal line1Info As String, ByVal line2Info As String, ByVal line3Info As String, ByVal line4Info As String) As String
        Dim lienInfo As New StringBuilder()

        If Not String.IsNullOrWhiteSpace(line1Info) Then
            lienInfo.Append(line1Info + Environment.NewLine)
        End If

        If Not String.IsNullOrWhiteSpace(line2Info) Then
            lienInfo.Append(line2Info + Environment.NewLine)
        End If

        If Not String.IsNullOrWhiteSpace(line3Info) Then
            lienInfo.Append(line3Info + Environment.NewLine)
        End If

        If Not String.IsNullOrWhiteSpace(line4Info) Then
            lienInfo.Append(line4Info + Environment.NewLine)
        End If

        Return lienInfo.ToString().TrimEnd(Environment.NewLine.ToCharArray())

    End Function

    Private Sub _SetFormElements(mainIcon As Icon)
        ' Sizes the picture box to the icon's own dimensions so the bitmap is shown unscaled.
        Me.IconPictureBox.Size = New Size(mainIcon.Width, mainIcon.Height)
        Me.IconPictureBox.Image = mainIcon.ToBitmap()

        Me.AcceptButton = ButtonOK
        Me.ButtonOK.DialogResult = System.Windows.Forms.DialogResult.OK

        Me.CancelButton = ButtonCancel
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel

        Me.LabelMessage.Text = "Additional titles contain active liens with this lien document. Select the other titles you would like released with this termination document."
    End Sub

    Private Sub _ToggleSelection(ByVal checked As Boolean)
        For Each row As DataGridViewRow In DataGridViewLiens.Rows
            row.Cells(0).Value = checked
        Next

        ' Select all enables OK and clear disables it, matching whether any box is now checked.
        ButtonOK.Enabled = checked

    End Sub

    ''' <summary>
    ''' Reads EditedFormattedValue so the checkbox being clicked counts before its edit is
    ''' committed. Committing right after pushes the new value into Value, which SelectedLiens
    ''' reads.
    ''' </summary>
    Private Sub DataGridViewLiens_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles DataGridViewLiens.CurrentCellDirtyStateChanged
        ButtonOK.Enabled = False

        For Each row As DataGridViewRow In DataGridViewLiens.Rows
            If row.Cells(0).EditedFormattedValue = True Then
                ButtonOK.Enabled = True
                Exit For
            End If
        Next

        DataGridViewLiens.CommitEdit(DataGridViewDataErrorContexts.Commit)

    End Sub

    Private Sub DataGridViewLiens_SelectionChanged(sender As Object, e As EventArgs) Handles DataGridViewLiens.SelectionChanged
        ' Clears any row selection as soon as it appears, so rows are never shown highlighted.
        DataGridViewLiens.ClearSelection()
    End Sub

    Private Sub SelectAllLinkLabel_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles SelectAllLinkLabel.LinkClicked
        _ToggleSelection(True)
    End Sub

    Private Sub ClearLinkLabel_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles ClearLinkLabel.LinkClicked
        _ToggleSelection(False)
    End Sub
End Class
End Namespace
