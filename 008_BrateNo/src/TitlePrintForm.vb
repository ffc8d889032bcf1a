Namespace BrateNo
''' <summary>
''' Asks what to print after a new title was saved and receipted: the title (Print, Preview or
''' Off), its labels, its receipt and its application (each Print or Off).
''' </summary>
Public Class TitlePrintForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The title row is the only one with three choices. Each row's buttons share a panel, so they
    ''' exclude each other only within that row.
    ''' </summary>
    Private ReadOnly RadioButtonPrintTitle As New RadioButton With {.Text = "Print"}
    Private ReadOnly RadioButtonPreviewTitle As New RadioButton With {.Text = "Preview"}
    Private ReadOnly RadioButtonTitleOff As New RadioButton With {.Text = "Off"}
    Private ReadOnly RadioButtonPrintLabels As New RadioButton With {.Text = "Print"}
    Private ReadOnly RadioButtonPrintLabelsOff As New RadioButton With {.Text = "Off"}
    Private ReadOnly RadioButtonPrintReceipt As New RadioButton With {.Text = "Print"}
    Private ReadOnly RadioButtonPrintReceiptOff As New RadioButton With {.Text = "Off"}
    Private ReadOnly RadioButtonPrintApplication As New RadioButton With {.Text = "Print"}
    Private ReadOnly RadioButtonPrintApplicationOff As New RadioButton With {.Text = "Off"}
    Private ReadOnly ButtonPrint As New Button With {.Text = "Print", .DialogResult = DialogResult.OK}
    Private ReadOnly ButtonCancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}

    ''' <summary>
    ''' PrintTitle and PreviewTitle can't both be true. Both false means Off was chosen.
    ''' </summary>
    Public ReadOnly Property PrintTitle As Boolean
        Get
            Return RadioButtonPrintTitle.Checked
        End Get
    End Property

    Public ReadOnly Property PreviewTitle As Boolean
        Get
            Return RadioButtonPreviewTitle.Checked
        End Get
    End Property

    Public ReadOnly Property PrintLabels As Boolean
        Get
            Return RadioButtonPrintLabels.Checked
        End Get
    End Property

    Public ReadOnly Property PrintReceipt As Boolean
        Get
            Return RadioButtonPrintReceipt.Checked
        End Get
    End Property

    Public ReadOnly Property PrintApplication As Boolean
        Get
            Return RadioButtonPrintApplication.Checked
        End Get
    End Property

    ''' <summary>
    ''' The size fits four rows at y 10, 44, 78 and 112, with the last ending at 140, and the
    ''' buttons at 153.
    ''' </summary>
    Public Sub New()
        Me.Text = "Print"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterParent
        Me.MinimizeBox = False
        Me.MaximizeBox = False
        Me.ClientSize = New Size(330, 188)
        Dim y As Integer = 10
        ' Object arrays are used because the rows differ in length: four items for Title and three
        ' for the rest. Item 0 is the caption and the others are the radio buttons in
        ' left-to-right order.
        For Each row In {New Object() {"Title", RadioButtonPrintTitle, RadioButtonPreviewTitle, RadioButtonTitleOff},
                         New Object() {"Labels", RadioButtonPrintLabels, RadioButtonPrintLabelsOff},
                         New Object() {"Receipt", RadioButtonPrintReceipt, RadioButtonPrintReceiptOff},
                         New Object() {"Application", RadioButtonPrintApplication, RadioButtonPrintApplicationOff}}
            Dim panel As New Panel
            panel.SetBounds(10, y, 310, 28)
            Dim lbl As New Label With {.Text = CStr(row(0))}
            lbl.SetBounds(0, 5, 80, 20)
            panel.Controls.Add(lbl)
            For i = 1 To row.Length - 1
                ' Example: i = 1, 2 and 3 give x = 85, 160 and 235. The third button ends at 307,
                ' inside the 310-wide panel.
                CType(row(i), RadioButton).SetBounds(85 + (i - 1) * 75, 3, 72, 22)
                panel.Controls.Add(CType(row(i), RadioButton))
            Next
            Me.Controls.Add(panel)
            y += 34
        Next
        ButtonPrint.SetBounds(164, 153, 75, 25)
        ButtonCancel.SetBounds(245, 153, 75, 25)
        Me.Controls.AddRange(New Control() {ButtonPrint, ButtonCancel})
        Me.AcceptButton = ButtonPrint
        Me.CancelButton = ButtonCancel
    End Sub

    Private Sub TitlePrintForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' The title always starts at Print, whatever the options say.
        RadioButtonPrintTitle.Checked = True
        ' The receipt follows the titles option (only "no" turns it off), the labels the
        ' workstation's setting for new receipts.
        RadioButtonPrintReceipt.Checked = AppOptions.GetOption(CSA.Titles.Options.Keys.DefaultPrintReceipt) <> "no"
        ' Off is set explicitly so that one button of the receipt pair is checked either way.
        RadioButtonPrintReceiptOff.Checked = Not RadioButtonPrintReceipt.Checked
        ' The labels row uses the workstation's new-receipt setting, not a titles option.
        RadioButtonPrintLabels.Checked = AppOptions.GetOptionByWorkstation("print_label_onnew") <> "no"
        RadioButtonPrintLabelsOff.Checked = Not RadioButtonPrintLabels.Checked
        ' Checking Off clears Print in the same panel, so the application always starts as not
        ' printed.
        RadioButtonPrintApplicationOff.Checked = True
    End Sub

End Class
End Namespace
