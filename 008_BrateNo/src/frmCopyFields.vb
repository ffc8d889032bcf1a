Namespace BrateNo
''' <summary>
''' The document window's Copy Fields...: the number of the document to copy from and the fields
''' to copy (all ticked to start with).
''' </summary>
Public Class frmCopyFields
    Inherits BratenoFormTemplate

    ''' <summary>
    ''' These fields are Friend and ReadOnly, so other code in the assembly reads the typed number
    ''' and the ticks straight from the controls. The form has no properties for them.
    ''' </summary>
    Friend ReadOnly txtDocNumber As New TextBox With {.Name = "txtDocNumber", .Dock = DockStyle.Top}
    ''' <summary>
    ''' Every box starts ticked, so pressing OK without changes asks for all four fields.
    ''' </summary>
    Friend ReadOnly chkGrantors As New CheckBox With {.Text = "Grantors", .Checked = True}
    Friend ReadOnly chkGrantees As New CheckBox With {.Text = "Grantees", .Checked = True}
    Friend ReadOnly chkLegals As New CheckBox With {.Text = "Legals", .Checked = True}
    Friend ReadOnly chkReturnTo As New CheckBox With {.Text = "Return To", .Checked = True}
    ''' <summary>
    ''' Clicking OK closes the dialog with OK through its DialogResult; no click handler is
    ''' involved.
    ''' </summary>
    Friend WithEvents btnOK As New Button With {.Name = "btnOK", .Text = "OK", .DialogResult = DialogResult.OK}
    Friend WithEvents btnCancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Dim fields As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .FlowDirection = FlowDirection.TopDown}
        fields.Controls.AddRange({chkGrantors, chkGrantees, chkLegals, chkReturnTo})
        Dim buttons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .FlowDirection = FlowDirection.RightToLeft, .Height = 34}
        buttons.Controls.AddRange({btnCancel, btnOK})
        ' Docking order matters here: controls added later claim their edges first. The buttons
        ' take the bottom, the label takes the top, the text box sits under the label, and the
        ' check-box panel fills what is left.
        Controls.Add(fields)
        Controls.Add(txtDocNumber)
        Controls.Add(New Label With {.Text = "Copy from document number:", .Dock = DockStyle.Top})
        Controls.Add(buttons)
        Text = "Copy Fields"
        ClientSize = New Size(280, 190)
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        ' Enter presses OK and Esc presses Cancel.
        AcceptButton = btnOK
        CancelButton = btnCancel
    End Sub
End Class
End Namespace
