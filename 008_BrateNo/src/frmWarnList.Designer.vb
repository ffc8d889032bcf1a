Namespace BrateNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmWarnList
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents lvWarnings As System.Windows.Forms.ListView
    Friend WithEvents colWarning As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnContinue As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.lvWarnings = New System.Windows.Forms.ListView()
        Me.colWarning = New System.Windows.Forms.ColumnHeader()
        Me.btnContinue = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblMessage
        '
        Me.lblMessage.Location = New System.Drawing.Point(12, 9)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(410, 20)
        '
        'lvWarnings
        '
        Me.lvWarnings.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvWarnings.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colWarning})
        Me.lvWarnings.FullRowSelect = True
        Me.lvWarnings.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvWarnings.Location = New System.Drawing.Point(12, 32)
        Me.lvWarnings.Name = "lvWarnings"
        Me.lvWarnings.Size = New System.Drawing.Size(410, 180)
        Me.lvWarnings.View = System.Windows.Forms.View.Details
        '
        'colWarning
        '
        Me.colWarning.Text = "Warning"
        '
        'btnContinue
        '
        Me.btnContinue.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnContinue.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnContinue.Location = New System.Drawing.Point(266, 222)
        Me.btnContinue.Name = "btnContinue"
        Me.btnContinue.Size = New System.Drawing.Size(75, 23)
        Me.btnContinue.Text = "Continue"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(347, 222)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.Text = "Cancel"
        '
        'frmWarnList
        '
        Me.AcceptButton = Me.btnCancel
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(434, 257)
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(Me.lvWarnings)
        Me.Controls.Add(Me.btnContinue)
        Me.Controls.Add(Me.btnCancel)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmWarnList"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Warnings"
        Me.ResumeLayout(False)
    End Sub
End Class
End Namespace
