Namespace BrateNo
''' <summary>
''' The document window's return-to Edit...: the name and address the document is returned to;
''' ReturnTo is the return-to as edited (its customer kept).
''' </summary>
Public Class frmReturnTo
    Inherits BratenoFormTemplate

    Friend ReadOnly txtName As New TextBox With {.Name = "txtName"}
    Friend ReadOnly txtAddress1 As New TextBox With {.Name = "txtAddress1"}
    Friend ReadOnly txtAddress2 As New TextBox With {.Name = "txtAddress2"}
    Friend ReadOnly txtCity As New TextBox With {.Name = "txtCity"}
    Friend ReadOnly txtState As New TextBox With {.Name = "txtState"}
    Friend ReadOnly txtZip As New TextBox With {.Name = "txtZip"}
    Friend WithEvents btnOK As New Button With {.Name = "btnOK", .Text = "OK", .DialogResult = DialogResult.OK}
    Friend WithEvents btnCancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}
    ''' <summary>
    ''' Supplies every field the six boxes do not show, which ReturnTo carries over unchanged.
    ''' </summary>
    Private ReadOnly _returnTo As CustomerInfo

    Public Sub New(ByVal returnTo As CustomerInfo)
        _returnTo = returnTo
        ' The first column auto-sizes to the widest label, and the second takes all remaining
        ' width for the boxes.
        Dim fields As New TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 2}
        fields.ColumnStyles.Add(New ColumnStyle(SizeType.AutoSize))
        fields.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100))
        Dim labels() As String = {"Name:", "Address 1:", "Address 2:", "City:", "State:", "Zip:"}
        Dim boxes() As TextBox = {txtName, txtAddress1, txtAddress2, txtCity, txtState, txtZip}
        ' Row i gets labels(i) in column 0 and boxes(i) in column 1, so the two arrays must stay
        ' the same length and in the same order.
        For i As Integer = 0 To boxes.Length - 1
            fields.Controls.Add(New Label With {.Text = labels(i), .AutoSize = True, .Anchor = AnchorStyles.Left}, 0, i)
            boxes(i).Dock = DockStyle.Fill
            fields.Controls.Add(boxes(i), 1, i)
        Next
        txtName.Text = returnTo.Name
        txtAddress1.Text = returnTo.Address1
        txtAddress2.Text = returnTo.Address2
        txtCity.Text = returnTo.City
        txtState.Text = returnTo.State
        txtZip.Text = returnTo.Zip
        Dim buttons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .FlowDirection = FlowDirection.RightToLeft, .Height = 34}
        ' With right-to-left flow, Cancel, added first, sits at the right edge with OK to its
        ' left.
        buttons.Controls.AddRange({btnCancel, btnOK})
        Controls.Add(fields)
        ' Because the button strip is added after the fill panel, it is docked to the bottom first
        ' and the table fills the space that remains.
        Controls.Add(buttons)
        Text = "Return To"
        ClientSize = New Size(340, 210)
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        AcceptButton = btnOK
        CancelButton = btnCancel
    End Sub

    ''' <summary>
    ''' Each read starts from the instance passed in and overwrites its six fields with the box text
    ''' exactly as typed, with no trimming; OK closes the form without checking any field.
    ''' </summary>
    Public ReadOnly Property ReturnTo As CustomerInfo
        Get
            Dim edited As CustomerInfo = _returnTo
            edited.Name = txtName.Text
            edited.Address1 = txtAddress1.Text
            edited.Address2 = txtAddress2.Text
            edited.City = txtCity.Text
            edited.State = txtState.Text
            edited.Zip = txtZip.Text
            Return edited
        End Get
    End Property
End Class
End Namespace
