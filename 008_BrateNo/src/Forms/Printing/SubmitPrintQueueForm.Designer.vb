Namespace BrateNo.Forms.Printing
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SubmitPrintQueueForm
    Inherits BratenoFormTemplate

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LabelItems = New System.Windows.Forms.Label()
        Me.LabelItemsDisplay = New System.Windows.Forms.Label()
        Me.LabelTotal = New System.Windows.Forms.Label()
        Me.LabelTotalDisplay = New System.Windows.Forms.Label()
        Me.LabelConfirmationName = New System.Windows.Forms.Label()
        Me.TextBoxConfirmationName = New System.Windows.Forms.TextBox()
        Me.LabelNotes = New System.Windows.Forms.Label()
        Me.TextBoxNotes = New System.Windows.Forms.TextBox()
        Me.ButtonSubmit = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LabelItems
        '
        Me.LabelItems.AutoSize = True
        Me.LabelItems.Location = New System.Drawing.Point(12, 15)
        Me.LabelItems.Name = "LabelItems"
        Me.LabelItems.Text = "Items:"
        '
        'LabelItemsDisplay
        '
        Me.LabelItemsDisplay.AutoSize = True
        Me.LabelItemsDisplay.Location = New System.Drawing.Point(110, 15)
        Me.LabelItemsDisplay.Name = "LabelItemsDisplay"
        '
        'LabelTotal
        '
        Me.LabelTotal.AutoSize = True
        Me.LabelTotal.Location = New System.Drawing.Point(12, 38)
        Me.LabelTotal.Name = "LabelTotal"
        Me.LabelTotal.Text = "Total:"
        '
        'LabelTotalDisplay
        '
        Me.LabelTotalDisplay.AutoSize = True
        Me.LabelTotalDisplay.Location = New System.Drawing.Point(110, 38)
        Me.LabelTotalDisplay.Name = "LabelTotalDisplay"
        '
        'LabelConfirmationName
        '
        Me.LabelConfirmationName.AutoSize = True
        Me.LabelConfirmationName.Location = New System.Drawing.Point(12, 67)
        Me.LabelConfirmationName.Name = "LabelConfirmationName"
        Me.LabelConfirmationName.Text = "Name:"
        '
        'TextBoxConfirmationName
        '
        Me.TextBoxConfirmationName.Location = New System.Drawing.Point(110, 64)
        Me.TextBoxConfirmationName.MaxLength = 100
        Me.TextBoxConfirmationName.Name = "TextBoxConfirmationName"
        Me.TextBoxConfirmationName.Size = New System.Drawing.Size(250, 20)
        Me.TextBoxConfirmationName.TabIndex = 0
        '
        'LabelNotes
        '
        Me.LabelNotes.AutoSize = True
        Me.LabelNotes.Location = New System.Drawing.Point(12, 96)
        Me.LabelNotes.Name = "LabelNotes"
        Me.LabelNotes.Text = "Notes:"
        '
        'TextBoxNotes
        '
        Me.TextBoxNotes.Location = New System.Drawing.Point(110, 93)
        Me.TextBoxNotes.Multiline = True
        Me.TextBoxNotes.Name = "TextBoxNotes"
        Me.TextBoxNotes.Size = New System.Drawing.Size(250, 60)
        Me.TextBoxNotes.TabIndex = 1
        '
        'ButtonSubmit
        '
        Me.ButtonSubmit.Location = New System.Drawing.Point(188, 165)
        Me.ButtonSubmit.Name = "ButtonSubmit"
        Me.ButtonSubmit.Size = New System.Drawing.Size(83, 23)
        Me.ButtonSubmit.TabIndex = 2
        Me.ButtonSubmit.Text = "Submit"
        Me.ButtonSubmit.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(277, 165)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(83, 23)
        Me.ButtonCancel.TabIndex = 3
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'SubmitPrintQueueForm
        '
        Me.AcceptButton = Me.ButtonSubmit
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(372, 200)
        Me.Controls.Add(Me.LabelItems)
        Me.Controls.Add(Me.LabelItemsDisplay)
        Me.Controls.Add(Me.LabelTotal)
        Me.Controls.Add(Me.LabelTotalDisplay)
        Me.Controls.Add(Me.LabelConfirmationName)
        Me.Controls.Add(Me.TextBoxConfirmationName)
        Me.Controls.Add(Me.LabelNotes)
        Me.Controls.Add(Me.TextBoxNotes)
        Me.Controls.Add(Me.ButtonSubmit)
        Me.Controls.Add(Me.ButtonCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SubmitPrintQueueForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Submit Print Queue"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelItems As System.Windows.Forms.Label
    Friend WithEvents LabelItemsDisplay As System.Windows.Forms.Label
    Friend WithEvents LabelTotal As System.Windows.Forms.Label
    Friend WithEvents LabelTotalDisplay As System.Windows.Forms.Label
    Friend WithEvents LabelConfirmationName As System.Windows.Forms.Label
    Friend WithEvents TextBoxConfirmationName As System.Windows.Forms.TextBox
    Friend WithEvents LabelNotes As System.Windows.Forms.Label
    Friend WithEvents TextBoxNotes As System.Windows.Forms.TextBox
    Friend WithEvents ButtonSubmit As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
End Class
End Namespace
