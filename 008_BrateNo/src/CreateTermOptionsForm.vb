' Dialog that asks how to handle a termination document for one lien: create a new one, attach an
' existing document by its number, or record no termination. The caller sets CurrentLien and the
' two counts before showing it, and Load uses them to fill the labels and caption. On OK, the
' attach choice is checked against the Documents table and the matching DocID is kept. After the
' dialog returns OK, the caller reads CreateNew, AttachExisting, NoTerm and AttachDocId.
Imports CSA.Titles.Domain

Namespace BrateNo
Public Class CreateTermOptionsForm
    Private _valid As Boolean = True

    ''' <summary>
    ''' This must be set before the form loads, because Load reads LienHolder and Amount from it
    ''' without a null check.
    ''' </summary>
    Public Property CurrentLien As TitleLien
    Public Property CurrentLienCount As Integer
    Public Property TotalLienCount As Integer

    ''' <summary>
    ''' Stays 0 unless the attach path finds a document.
    ''' </summary>
    Private _attachDocId As Integer = 0
    Public ReadOnly Property CreateNew As Boolean
        Get
            Return NewTermRadioButton.Checked
        End Get
    End Property

    Public ReadOnly Property AttachExisting As Boolean
        Get
            Return AttachTermRadioButton.Checked
        End Get
    End Property

    Public ReadOnly Property ExistingDocNumber As String
        Get
            Return DocNumberTextBox.Text
        End Get
    End Property

    Public ReadOnly Property NoTerm As Boolean
        Get
            Return NoTermRadioButton.Checked
        End Get
    End Property

    Public ReadOnly Property AttachDocId As Integer
        Get
            Return _attachDocId
        End Get
    End Property

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        If AttachTermRadioButton.Checked Then
            ' Only an empty box is rejected here, so text of only spaces still goes on to the
            ' lookup.
            If DocNumberTextBox.Text = "" Then
                MessageBox.Show("Please enter the document number of the termination document.", "No Document", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ' Setting DialogResult back to None keeps the modal dialog open so the user can
                ' correct the input.
                DialogResult = Windows.Forms.DialogResult.None
                DocNumberTextBox.Focus()
                Exit Sub
            End If

            Using dm As New ServerDataDC
                ' An exact DocNumber match is needed, and if several documents share the number,
                ' the first one the query returns is used.
                Dim d = (From doc In dm.Documents Where doc.DocNumber = DocNumberTextBox.Text).FirstOrDefault
                If d Is Nothing Then
                    MessageBox.Show("The document #" & DocNumberTextBox.Text & " could not be found.  Please check the document number and try again.", "No Document", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    DialogResult = Windows.Forms.DialogResult.None
                    DocNumberTextBox.SelectAll()
                    Exit Sub
                Else
                    ' Only the integer id is kept, because the data context is disposed at End
                    ' Using.
                    _attachDocId = d.DocID
                End If
            End Using
        End If

        ' The create-new and no-termination choices reach this point without any lookup.
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub


    Private Sub AttachTermRadioButton_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles AttachTermRadioButton.CheckedChanged
        If AttachTermRadioButton.Checked Then
            DocNumberTextBox.Enabled = True
            DocNumberLabel.Enabled = True
        Else
            DocNumberTextBox.Enabled = False
            DocNumberLabel.Enabled = False
            ' Clearing the box means ExistingDocNumber returns empty text once another option is
            ' chosen.
            DocNumberTextBox.Text = ""
        End If
    End Sub


    Private Sub CreateTermOptionsForm_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' While _valid is False, the next close is cancelled once. The flag is then
        ' reset so that later closes go through.
        If Not _valid Then
            e.Cancel = True
            _valid = True
        End If
    End Sub


    Private Sub CreateTermOptionsForm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        LienHolderLabel.Text = CurrentLien.LienHolder
        ' A lien with no Amount is shown as zero currency, formatted for the current culture.
        LienAmountLabel.Text = FormatCurrency(If(CurrentLien.Amount.HasValue, CurrentLien.Amount, 0))
        ' For example, a CurrentLienCount of 2 and a TotalLienCount of 5 give the caption
        ' "Termination (2 of 5)".
        Me.Text = "Termination (" & CurrentLienCount & " of " & TotalLienCount & ")"
    End Sub

End Class
End Namespace
