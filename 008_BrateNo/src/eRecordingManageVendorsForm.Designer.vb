Namespace BrateNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class eRecordingManageVendorsForm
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
        Me.VendorListView = New System.Windows.Forms.ListView()
        Me.VendorNameColumnHeader = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.VendorCodeColumnHeader = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.VendorPaymentTypeColumnHeader = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.VendorUsernameColumnHeader = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.DeleteButton = New System.Windows.Forms.Button()
        Me.EditButton = New System.Windows.Forms.Button()
        Me.AddButton = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.SuspendLayout
        '
        'VendorListView
        '
        Me.VendorListView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top  _
            Or System.Windows.Forms.AnchorStyles.Bottom)  _
            Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.VendorListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.VendorNameColumnHeader, Me.VendorCodeColumnHeader, Me.VendorPaymentTypeColumnHeader, Me.VendorUsernameColumnHeader})
        Me.VendorListView.FullRowSelect = true
        Me.VendorListView.HideSelection = false
        Me.VendorListView.Location = New System.Drawing.Point(24, 34)
        Me.VendorListView.Name = "VendorListView"
        Me.VendorListView.ShowGroups = false
        Me.VendorListView.Size = New System.Drawing.Size(444, 251)
        Me.VendorListView.TabIndex = 5
        Me.VendorListView.UseCompatibleStateImageBehavior = false
        Me.VendorListView.View = System.Windows.Forms.View.Details
        '
        'VendorNameColumnHeader
        '
        Me.VendorNameColumnHeader.Text = "Name"
        Me.VendorNameColumnHeader.Width = 157
        '
        'VendorCodeColumnHeader
        '
        Me.VendorCodeColumnHeader.Text = "Code"
        Me.VendorCodeColumnHeader.Width = 74
        '
        'VendorPaymentTypeColumnHeader
        '
        Me.VendorPaymentTypeColumnHeader.Text = "Payment"
        Me.VendorPaymentTypeColumnHeader.Width = 85
        '
        'VendorUsernameColumnHeader
        '
        Me.VendorUsernameColumnHeader.Text = "Username"
        Me.VendorUsernameColumnHeader.Width = 95
        '
        'DeleteButton
        '
        Me.DeleteButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.DeleteButton.Enabled = false
        Me.DeleteButton.Location = New System.Drawing.Point(231, 291)
        Me.DeleteButton.Name = "DeleteButton"
        Me.DeleteButton.Size = New System.Drawing.Size(75, 23)
        Me.DeleteButton.TabIndex = 2
        Me.DeleteButton.Text = "Delete"
        Me.DeleteButton.UseVisualStyleBackColor = true
        '
        'EditButton
        '
        Me.EditButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.EditButton.Enabled = false
        Me.EditButton.Location = New System.Drawing.Point(312, 291)
        Me.EditButton.Name = "EditButton"
        Me.EditButton.Size = New System.Drawing.Size(75, 23)
        Me.EditButton.TabIndex = 1
        Me.EditButton.Text = "Edit..."
        Me.EditButton.UseVisualStyleBackColor = true
        '
        'AddButton
        '
        Me.AddButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.AddButton.Location = New System.Drawing.Point(393, 291)
        Me.AddButton.Name = "AddButton"
        Me.AddButton.Size = New System.Drawing.Size(75, 23)
        Me.AddButton.TabIndex = 0
        Me.AddButton.Text = "Add..."
        Me.AddButton.UseVisualStyleBackColor = true
        '
        'Label1
        '
        Me.Label1.AutoSize = true
        Me.Label1.Location = New System.Drawing.Point(21, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "eVendors:"
        '
        'CloseButton
        '
        Me.CloseButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.CloseButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CloseButton.Location = New System.Drawing.Point(405, 333)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(75, 23)
        Me.CloseButton.TabIndex = 6
        Me.CloseButton.Text = "Close"
        Me.CloseButton.UseVisualStyleBackColor = true
        '
        'eRecordingManageVendorsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CloseButton
        Me.ClientSize = New System.Drawing.Size(492, 368)
        Me.Controls.Add(Me.VendorListView)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.DeleteButton)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.EditButton)
        Me.Controls.Add(Me.AddButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.Name = "eRecordingManageVendorsForm"
        Me.ShowInTaskbar = false
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Manage eVendors"
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents VendorListView As System.Windows.Forms.ListView
    Friend WithEvents VendorNameColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents VendorCodeColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents VendorPaymentTypeColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents VendorUsernameColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents DeleteButton As System.Windows.Forms.Button
    Friend WithEvents EditButton As System.Windows.Forms.Button
    Friend WithEvents AddButton As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CloseButton As System.Windows.Forms.Button
End Class
End Namespace
