Namespace BrateNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class eRecordingEVendorControl
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.DeleteButton = New System.Windows.Forms.Button()
        Me.EditButton = New System.Windows.Forms.Button()
        Me.AddButton = New System.Windows.Forms.Button()
        Me.VendorListView = New System.Windows.Forms.ListView()
        Me.VendorNameColumnHeader = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.VendorCodeColumnHeader = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.VendorPaymentTypeColumnHeader = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.VendorUsernameColumnHeader = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.RejectionBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.RejectionBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(3, 5)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(438, 21)
        Me.Panel1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(1, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(94, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Manage eVendors"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.DeleteButton)
        Me.Panel2.Controls.Add(Me.EditButton)
        Me.Panel2.Controls.Add(Me.AddButton)
        Me.Panel2.Location = New System.Drawing.Point(3, 140)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(441, 28)
        Me.Panel2.TabIndex = 1
        '
        'DeleteButton
        '
        Me.DeleteButton.Enabled = False
        Me.DeleteButton.Location = New System.Drawing.Point(197, 2)
        Me.DeleteButton.Name = "DeleteButton"
        Me.DeleteButton.Size = New System.Drawing.Size(75, 23)
        Me.DeleteButton.TabIndex = 2
        Me.DeleteButton.Text = "Delete"
        Me.DeleteButton.UseVisualStyleBackColor = True
        '
        'EditButton
        '
        Me.EditButton.Enabled = False
        Me.EditButton.Location = New System.Drawing.Point(278, 2)
        Me.EditButton.Name = "EditButton"
        Me.EditButton.Size = New System.Drawing.Size(75, 23)
        Me.EditButton.TabIndex = 1
        Me.EditButton.Text = "Edit..."
        Me.EditButton.UseVisualStyleBackColor = True
        '
        'AddButton
        '
        Me.AddButton.Location = New System.Drawing.Point(359, 2)
        Me.AddButton.Name = "AddButton"
        Me.AddButton.Size = New System.Drawing.Size(75, 23)
        Me.AddButton.TabIndex = 0
        Me.AddButton.Text = "Add..."
        Me.AddButton.UseVisualStyleBackColor = True
        '
        'VendorListView
        '
        Me.VendorListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.VendorNameColumnHeader, Me.VendorCodeColumnHeader, Me.VendorPaymentTypeColumnHeader, Me.VendorUsernameColumnHeader})
        Me.VendorListView.FullRowSelect = True
        Me.VendorListView.HideSelection = False
        Me.VendorListView.Location = New System.Drawing.Point(5, 27)
        Me.VendorListView.Name = "VendorListView"
        Me.VendorListView.ShowGroups = False
        Me.VendorListView.Size = New System.Drawing.Size(439, 110)
        Me.VendorListView.TabIndex = 2
        Me.VendorListView.UseCompatibleStateImageBehavior = False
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
        'RejectionBindingSource
        '
        Me.RejectionBindingSource.DataSource = GetType(ERecordingModule.IRecordingError)
        '
        'eRecordingEVendorControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.VendorListView)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "eRecordingEVendorControl"
        Me.Size = New System.Drawing.Size(447, 175)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.RejectionBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents VendorListView As System.Windows.Forms.ListView
    Friend WithEvents AddButton As System.Windows.Forms.Button
    Friend WithEvents EditButton As System.Windows.Forms.Button
    Friend WithEvents VendorNameColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents RejectionBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents VendorCodeColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents VendorPaymentTypeColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents VendorUsernameColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents DeleteButton As System.Windows.Forms.Button

End Class
End Namespace
