Namespace BrateNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInstrumentExceptionsList
    Inherits System.Windows.Forms.Form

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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.InstrumentsLabel = New System.Windows.Forms.Label
        Me.InstrumentsCheckedListBox = New System.Windows.Forms.CheckedListBox
        Me.OKButton = New System.Windows.Forms.Button
        Me.CancelFormButton = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'InstrumentsLabel
        '
        Me.InstrumentsLabel.AutoSize = True
        Me.InstrumentsLabel.Location = New System.Drawing.Point(12, 9)
        Me.InstrumentsLabel.Name = "InstrumentsLabel"
        Me.InstrumentsLabel.Size = New System.Drawing.Size(226, 13)
        Me.InstrumentsLabel.TabIndex = 0
        Me.InstrumentsLabel.Text = "Allow duplicate values for these instruments:"
        '
        'InstrumentsCheckedListBox
        '
        Me.InstrumentsCheckedListBox.CheckOnClick = True
        Me.InstrumentsCheckedListBox.FormattingEnabled = True
        Me.InstrumentsCheckedListBox.Location = New System.Drawing.Point(12, 28)
        Me.InstrumentsCheckedListBox.Name = "InstrumentsCheckedListBox"
        Me.InstrumentsCheckedListBox.Size = New System.Drawing.Size(298, 214)
        Me.InstrumentsCheckedListBox.TabIndex = 1
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(154, 254)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(75, 23)
        Me.OKButton.TabIndex = 2
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'CancelFormButton
        '
        Me.CancelFormButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelFormButton.Location = New System.Drawing.Point(235, 254)
        Me.CancelFormButton.Name = "CancelFormButton"
        Me.CancelFormButton.Size = New System.Drawing.Size(75, 23)
        Me.CancelFormButton.TabIndex = 3
        Me.CancelFormButton.Text = "Cancel"
        Me.CancelFormButton.UseVisualStyleBackColor = True
        '
        'frmInstrumentExceptionsList
        '
        Me.AcceptButton = Me.OKButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CancelFormButton
        Me.ClientSize = New System.Drawing.Size(324, 289)
        Me.Controls.Add(Me.CancelFormButton)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.InstrumentsCheckedListBox)
        Me.Controls.Add(Me.InstrumentsLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmInstrumentExceptionsList"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Instrument Exceptions"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents InstrumentsLabel As System.Windows.Forms.Label
    Friend WithEvents InstrumentsCheckedListBox As System.Windows.Forms.CheckedListBox
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents CancelFormButton As System.Windows.Forms.Button
End Class
End Namespace
