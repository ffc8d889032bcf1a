Namespace BrateNo.Forms.MiscellaneousDialogs
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LienTerminationRelatedDocumentsMessageBoxDialog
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.PanelContent = New System.Windows.Forms.Panel()
        Me.DataGridViewLiens = New System.Windows.Forms.DataGridView()
        Me.ShouldTermCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.TitleNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IssueDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Owner = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Vin = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.YearMake = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IconPictureBox = New System.Windows.Forms.PictureBox()
        Me.LabelMessage = New System.Windows.Forms.Label()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.SelectAllLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.ClearLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.PanelContent.SuspendLayout()
        CType(Me.DataGridViewLiens, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IconPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelContent
        '
        Me.PanelContent.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelContent.AutoScroll = True
        Me.PanelContent.BackColor = System.Drawing.Color.White
        Me.PanelContent.Controls.Add(Me.DataGridViewLiens)
        Me.PanelContent.Controls.Add(Me.IconPictureBox)
        Me.PanelContent.Controls.Add(Me.LabelMessage)
        Me.PanelContent.Location = New System.Drawing.Point(-2, -1)
        Me.PanelContent.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PanelContent.Name = "PanelContent"
        Me.PanelContent.Size = New System.Drawing.Size(638, 216)
        Me.PanelContent.TabIndex = 0
        '
        'DataGridViewLiens
        '
        Me.DataGridViewLiens.AllowUserToAddRows = False
        Me.DataGridViewLiens.AllowUserToDeleteRows = False
        Me.DataGridViewLiens.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridViewLiens.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewLiens.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridViewLiens.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewLiens.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ShouldTermCheckBoxColumn, Me.TitleNumber, Me.IssueDate, Me.Owner, Me.Vin, Me.YearMake})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewLiens.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewLiens.Location = New System.Drawing.Point(14, 60)
        Me.DataGridViewLiens.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DataGridViewLiens.Name = "DataGridViewLiens"
        Me.DataGridViewLiens.RowHeadersVisible = False
        Me.DataGridViewLiens.Size = New System.Drawing.Size(609, 149)
        Me.DataGridViewLiens.TabIndex = 3
        '
        'ShouldTermCheckBoxColumn
        '
        Me.ShouldTermCheckBoxColumn.HeaderText = ""
        Me.ShouldTermCheckBoxColumn.Name = "ShouldTermCheckBoxColumn"
        Me.ShouldTermCheckBoxColumn.Width = 25
        '
        'TitleNumber
        '
        Me.TitleNumber.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TitleNumber.HeaderText = "Title Number"
        Me.TitleNumber.Name = "TitleNumber"
        Me.TitleNumber.ReadOnly = True
        Me.TitleNumber.Width = 90
        '
        'IssueDate
        '
        Me.IssueDate.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.IssueDate.HeaderText = "Issue Date"
        Me.IssueDate.Name = "IssueDate"
        Me.IssueDate.ReadOnly = True
        Me.IssueDate.Width = 85
        '
        'Owner
        '
        Me.Owner.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Owner.HeaderText = "Owner"
        Me.Owner.Name = "Owner"
        Me.Owner.ReadOnly = True
        Me.Owner.Width = 120
        '
        'Vin
        '
        Me.Vin.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Vin.HeaderText = "VIN"
        Me.Vin.Name = "Vin"
        Me.Vin.ReadOnly = True
        Me.Vin.Width = 120
        '
        'YearMake
        '
        Me.YearMake.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.YearMake.HeaderText = "Year/Make"
        Me.YearMake.Name = "YearMake"
        Me.YearMake.ReadOnly = True
        Me.YearMake.Width = 150
        '
        'IconPictureBox
        '
        Me.IconPictureBox.Location = New System.Drawing.Point(15, 17)
        Me.IconPictureBox.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.IconPictureBox.Name = "IconPictureBox"
        Me.IconPictureBox.Size = New System.Drawing.Size(30, 30)
        Me.IconPictureBox.TabIndex = 1
        Me.IconPictureBox.TabStop = False
        '
        'LabelMessage
        '
        Me.LabelMessage.AutoSize = True
        Me.LabelMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMessage.Location = New System.Drawing.Point(55, 12)
        Me.LabelMessage.MaximumSize = New System.Drawing.Size(500, 0)
        Me.LabelMessage.Name = "LabelMessage"
        Me.LabelMessage.Size = New System.Drawing.Size(65, 16)
        Me.LabelMessage.TabIndex = 0
        Me.LabelMessage.Text = "Message"
        '
        'ButtonOK
        '
        Me.ButtonOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOK.AutoSize = True
        Me.ButtonOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonOK.Enabled = False
        Me.ButtonOK.Location = New System.Drawing.Point(467, 223)
        Me.ButtonOK.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.TabIndex = 1
        Me.ButtonOK.Text = "&OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'SelectAllLinkLabel
        '
        Me.SelectAllLinkLabel.AutoSize = True
        Me.SelectAllLinkLabel.Location = New System.Drawing.Point(13, 224)
        Me.SelectAllLinkLabel.Name = "SelectAllLinkLabel"
        Me.SelectAllLinkLabel.Size = New System.Drawing.Size(51, 13)
        Me.SelectAllLinkLabel.TabIndex = 3
        Me.SelectAllLinkLabel.TabStop = True
        Me.SelectAllLinkLabel.Text = "Select All"
        '
        'ClearLinkLabel
        '
        Me.ClearLinkLabel.AutoSize = True
        Me.ClearLinkLabel.Location = New System.Drawing.Point(70, 224)
        Me.ClearLinkLabel.Name = "ClearLinkLabel"
        Me.ClearLinkLabel.Size = New System.Drawing.Size(31, 13)
        Me.ClearLinkLabel.TabIndex = 4
        Me.ClearLinkLabel.TabStop = True
        Me.ClearLinkLabel.Text = "Clear"
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(548, 224)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 2
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'LienTerminationRelatedDocumentsMessageBoxDialog
        '
        Me.AcceptButton = Me.ButtonOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(635, 255)
        Me.ControlBox = False
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ClearLinkLabel)
        Me.Controls.Add(Me.SelectAllLinkLabel)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.PanelContent)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(705, 422)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "LienTerminationRelatedDocumentsMessageBoxDialog"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Release Other Records?"
        Me.PanelContent.ResumeLayout(False)
        Me.PanelContent.PerformLayout()
        CType(Me.DataGridViewLiens, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IconPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PanelContent As System.Windows.Forms.Panel
    Friend WithEvents LabelMessage As System.Windows.Forms.Label
    Friend WithEvents IconPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents DataGridViewLiens As System.Windows.Forms.DataGridView
    Friend WithEvents SelectAllLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents ClearLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents ShouldTermCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents TitleNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IssueDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Owner As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Vin As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents YearMake As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button

End Class
End Namespace
