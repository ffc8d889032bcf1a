Namespace BrateNo.Forms.ImportExportEmail
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EmailSearchResultsImagesForm
    Inherits BrateNo.Forms.Core.BrateNoFormBase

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
        Me.ButtonSend = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.TextBoxSubject = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ButtonSelectToAddresses = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ComboBoxMaxMessageSize = New System.Windows.Forms.ComboBox()
        Me.lblMaxMessageSize = New System.Windows.Forms.Label()
        Me.TextBoxBody = New System.Windows.Forms.TextBox()
        Me.ProgressBarSendProgress = New System.Windows.Forms.ProgressBar()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.CheckboxSendAsSinglePdf = New System.Windows.Forms.CheckBox()
        Me.ImageRangeGroupBox = New System.Windows.Forms.GroupBox()
        Me.PageRangeTextBox = New System.Windows.Forms.TextBox()
        Me.ImageRangeLabel = New System.Windows.Forms.Label()
        Me.RadioButtonPageRange = New System.Windows.Forms.RadioButton()
        Me.RadioButtonAllPages = New System.Windows.Forms.RadioButton()
        Me.MailOptionsGroupBox = New System.Windows.Forms.GroupBox()
        Me.WatermarkImagesCheckBox = New System.Windows.Forms.CheckBox()
        Me.ButtonSelectCCAddresses = New System.Windows.Forms.Button()
        Me.ButtonSelectBCCAddresses = New System.Windows.Forms.Button()
        Me.GroupBoxSendImagesFrom = New System.Windows.Forms.GroupBox()
        Me.RadioButtonSendFromSelectedDocuments = New System.Windows.Forms.RadioButton()
        Me.RadioButtonSendFromAllDocuments = New System.Windows.Forms.RadioButton()
        Me.TextBoxTo = New BrateNo.Forms.ImportExportEmail.MultiEmailAddressAutoComplete()
        Me.TextBoxCCRecipients = New BrateNo.Forms.ImportExportEmail.MultiEmailAddressAutoComplete()
        Me.TextBoxBCCRecipients = New BrateNo.Forms.ImportExportEmail.MultiEmailAddressAutoComplete()
        Me.ImageRangeGroupBox.SuspendLayout()
        Me.MailOptionsGroupBox.SuspendLayout()
        Me.GroupBoxSendImagesFrom.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonSend
        '
        Me.ButtonSend.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSend.Location = New System.Drawing.Point(327, 410)
        Me.ButtonSend.Name = "ButtonSend"
        Me.ButtonSend.Size = New System.Drawing.Size(75, 23)
        Me.ButtonSend.TabIndex = 8
        Me.ButtonSend.Text = "Send"
        Me.ButtonSend.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(408, 410)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 9
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'TextBoxSubject
        '
        Me.TextBoxSubject.Location = New System.Drawing.Point(77, 102)
        Me.TextBoxSubject.Name = "TextBoxSubject"
        Me.TextBoxSubject.Size = New System.Drawing.Size(406, 20)
        Me.TextBoxSubject.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 105)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(51, 15)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Subject:"
        '
        'ButtonSelectToAddresses
        '
        Me.ButtonSelectToAddresses.Location = New System.Drawing.Point(12, 12)
        Me.ButtonSelectToAddresses.Name = "ButtonSelectToAddresses"
        Me.ButtonSelectToAddresses.Size = New System.Drawing.Size(59, 23)
        Me.ButtonSelectToAddresses.TabIndex = 10
        Me.ButtonSelectToAddresses.Text = "To..."
        Me.ButtonSelectToAddresses.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 135)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(37, 15)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Body:"
        '
        'ComboBoxMaxMessageSize
        '
        Me.ComboBoxMaxMessageSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxMaxMessageSize.FormattingEnabled = True
        Me.ComboBoxMaxMessageSize.Location = New System.Drawing.Point(20, 35)
        Me.ComboBoxMaxMessageSize.Name = "ComboBoxMaxMessageSize"
        Me.ComboBoxMaxMessageSize.Size = New System.Drawing.Size(187, 21)
        Me.ComboBoxMaxMessageSize.TabIndex = 0
        '
        'lblMaxMessageSize
        '
        Me.lblMaxMessageSize.AutoSize = True
        Me.lblMaxMessageSize.Location = New System.Drawing.Point(17, 19)
        Me.lblMaxMessageSize.Name = "lblMaxMessageSize"
        Me.lblMaxMessageSize.Size = New System.Drawing.Size(209, 15)
        Me.lblMaxMessageSize.TabIndex = 3
        Me.lblMaxMessageSize.Text = "Send multiple emails if size exceeds:"
        '
        'TextBoxBody
        '
        Me.TextBoxBody.AcceptsReturn = True
        Me.TextBoxBody.Location = New System.Drawing.Point(77, 132)
        Me.TextBoxBody.Multiline = True
        Me.TextBoxBody.Name = "TextBoxBody"
        Me.TextBoxBody.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBoxBody.Size = New System.Drawing.Size(413, 84)
        Me.TextBoxBody.TabIndex = 4
        '
        'ProgressBarSendProgress
        '
        Me.ProgressBarSendProgress.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ProgressBarSendProgress.Location = New System.Drawing.Point(147, 410)
        Me.ProgressBarSendProgress.Name = "ProgressBarSendProgress"
        Me.ProgressBarSendProgress.Size = New System.Drawing.Size(150, 23)
        Me.ProgressBarSendProgress.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.ProgressBarSendProgress.TabIndex = 6
        Me.ProgressBarSendProgress.Visible = False
        '
        'StatusLabel
        '
        Me.StatusLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.StatusLabel.AutoSize = True
        Me.StatusLabel.Location = New System.Drawing.Point(12, 415)
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(116, 15)
        Me.StatusLabel.TabIndex = 5
        Me.StatusLabel.Text = "Sending message..."
        Me.StatusLabel.Visible = False
        '
        'CheckboxSendAsSinglePdf
        '
        Me.CheckboxSendAsSinglePdf.AutoSize = True
        Me.CheckboxSendAsSinglePdf.Location = New System.Drawing.Point(20, 62)
        Me.CheckboxSendAsSinglePdf.Name = "CheckboxSendAsSinglePdf"
        Me.CheckboxSendAsSinglePdf.Size = New System.Drawing.Size(225, 19)
        Me.CheckboxSendAsSinglePdf.TabIndex = 1
        Me.CheckboxSendAsSinglePdf.Text = "Send each document as single PDF"
        Me.CheckboxSendAsSinglePdf.UseVisualStyleBackColor = True
        '
        'ImageRangeGroupBox
        '
        Me.ImageRangeGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ImageRangeGroupBox.Controls.Add(Me.PageRangeTextBox)
        Me.ImageRangeGroupBox.Controls.Add(Me.ImageRangeLabel)
        Me.ImageRangeGroupBox.Controls.Add(Me.RadioButtonPageRange)
        Me.ImageRangeGroupBox.Controls.Add(Me.RadioButtonAllPages)
        Me.ImageRangeGroupBox.Location = New System.Drawing.Point(253, 228)
        Me.ImageRangeGroupBox.Name = "ImageRangeGroupBox"
        Me.ImageRangeGroupBox.Size = New System.Drawing.Size(230, 172)
        Me.ImageRangeGroupBox.TabIndex = 7
        Me.ImageRangeGroupBox.TabStop = False
        Me.ImageRangeGroupBox.Text = "Image Range"
        '
        'PageRangeTextBox
        '
        Me.PageRangeTextBox.Location = New System.Drawing.Point(74, 41)
        Me.PageRangeTextBox.Name = "PageRangeTextBox"
        Me.PageRangeTextBox.Size = New System.Drawing.Size(136, 20)
        Me.PageRangeTextBox.TabIndex = 3
        '
        'ImageRangeLabel
        '
        Me.ImageRangeLabel.AutoSize = True
        Me.ImageRangeLabel.Location = New System.Drawing.Point(6, 68)
        Me.ImageRangeLabel.MaximumSize = New System.Drawing.Size(220, 0)
        Me.ImageRangeLabel.Name = "ImageRangeLabel"
        Me.ImageRangeLabel.Size = New System.Drawing.Size(219, 60)
        Me.ImageRangeLabel.TabIndex = 4
        Me.ImageRangeLabel.Text = "Type page numbers and/or page ranges separated by commas counting from the start " & _
            "of the images.  For example, type 1, 3, 5-12"
        '
        'RadioButtonPageRange
        '
        Me.RadioButtonPageRange.AutoSize = True
        Me.RadioButtonPageRange.Location = New System.Drawing.Point(19, 42)
        Me.RadioButtonPageRange.Name = "RadioButtonPageRange"
        Me.RadioButtonPageRange.Size = New System.Drawing.Size(66, 19)
        Me.RadioButtonPageRange.TabIndex = 2
        Me.RadioButtonPageRange.Text = "Pa&ges:"
        Me.RadioButtonPageRange.UseVisualStyleBackColor = True
        '
        'RadioButtonAllPages
        '
        Me.RadioButtonAllPages.AutoSize = True
        Me.RadioButtonAllPages.Checked = True
        Me.RadioButtonAllPages.Location = New System.Drawing.Point(19, 20)
        Me.RadioButtonAllPages.Name = "RadioButtonAllPages"
        Me.RadioButtonAllPages.Size = New System.Drawing.Size(41, 19)
        Me.RadioButtonAllPages.TabIndex = 0
        Me.RadioButtonAllPages.TabStop = True
        Me.RadioButtonAllPages.Text = "&All"
        Me.RadioButtonAllPages.UseVisualStyleBackColor = True
        '
        'MailOptionsGroupBox
        '
        Me.MailOptionsGroupBox.Controls.Add(Me.WatermarkImagesCheckBox)
        Me.MailOptionsGroupBox.Controls.Add(Me.CheckboxSendAsSinglePdf)
        Me.MailOptionsGroupBox.Controls.Add(Me.ComboBoxMaxMessageSize)
        Me.MailOptionsGroupBox.Controls.Add(Me.lblMaxMessageSize)
        Me.MailOptionsGroupBox.Location = New System.Drawing.Point(15, 228)
        Me.MailOptionsGroupBox.Name = "MailOptionsGroupBox"
        Me.MailOptionsGroupBox.Size = New System.Drawing.Size(230, 106)
        Me.MailOptionsGroupBox.TabIndex = 5
        Me.MailOptionsGroupBox.TabStop = False
        Me.MailOptionsGroupBox.Text = "Mail Options"
        '
        'WatermarkImagesCheckBox
        '
        Me.WatermarkImagesCheckBox.AutoSize = True
        Me.WatermarkImagesCheckBox.Location = New System.Drawing.Point(20, 83)
        Me.WatermarkImagesCheckBox.Name = "WatermarkImagesCheckBox"
        Me.WatermarkImagesCheckBox.Size = New System.Drawing.Size(133, 19)
        Me.WatermarkImagesCheckBox.TabIndex = 2
        Me.WatermarkImagesCheckBox.Text = "Watermark Images"
        Me.WatermarkImagesCheckBox.UseVisualStyleBackColor = True
        '
        'ButtonSelectCCAddresses
        '
        Me.ButtonSelectCCAddresses.Location = New System.Drawing.Point(12, 41)
        Me.ButtonSelectCCAddresses.Name = "ButtonSelectCCAddresses"
        Me.ButtonSelectCCAddresses.Size = New System.Drawing.Size(59, 23)
        Me.ButtonSelectCCAddresses.TabIndex = 11
        Me.ButtonSelectCCAddresses.Text = "Cc..."
        Me.ButtonSelectCCAddresses.UseVisualStyleBackColor = True
        '
        'ButtonSelectBCCAddresses
        '
        Me.ButtonSelectBCCAddresses.Location = New System.Drawing.Point(12, 70)
        Me.ButtonSelectBCCAddresses.Name = "ButtonSelectBCCAddresses"
        Me.ButtonSelectBCCAddresses.Size = New System.Drawing.Size(59, 23)
        Me.ButtonSelectBCCAddresses.TabIndex = 12
        Me.ButtonSelectBCCAddresses.Text = "Bcc..."
        Me.ButtonSelectBCCAddresses.UseVisualStyleBackColor = True
        '
        'GroupBoxSendImagesFrom
        '
        Me.GroupBoxSendImagesFrom.Controls.Add(Me.RadioButtonSendFromSelectedDocuments)
        Me.GroupBoxSendImagesFrom.Controls.Add(Me.RadioButtonSendFromAllDocuments)
        Me.GroupBoxSendImagesFrom.Location = New System.Drawing.Point(15, 336)
        Me.GroupBoxSendImagesFrom.Name = "GroupBoxSendImagesFrom"
        Me.GroupBoxSendImagesFrom.Size = New System.Drawing.Size(230, 64)
        Me.GroupBoxSendImagesFrom.TabIndex = 6
        Me.GroupBoxSendImagesFrom.TabStop = False
        Me.GroupBoxSendImagesFrom.Text = "Send Images From:"
        '
        'RadioButtonSendFromSelectedDocuments
        '
        Me.RadioButtonSendFromSelectedDocuments.AutoSize = True
        Me.RadioButtonSendFromSelectedDocuments.Checked = True
        Me.RadioButtonSendFromSelectedDocuments.Location = New System.Drawing.Point(20, 38)
        Me.RadioButtonSendFromSelectedDocuments.Name = "RadioButtonSendFromSelectedDocuments"
        Me.RadioButtonSendFromSelectedDocuments.Size = New System.Drawing.Size(142, 19)
        Me.RadioButtonSendFromSelectedDocuments.TabIndex = 1
        Me.RadioButtonSendFromSelectedDocuments.TabStop = True
        Me.RadioButtonSendFromSelectedDocuments.Text = "Selected Documents"
        Me.RadioButtonSendFromSelectedDocuments.UseVisualStyleBackColor = True
        '
        'RadioButtonSendFromAllDocuments
        '
        Me.RadioButtonSendFromAllDocuments.AutoSize = True
        Me.RadioButtonSendFromAllDocuments.Location = New System.Drawing.Point(20, 18)
        Me.RadioButtonSendFromAllDocuments.Name = "RadioButtonSendFromAllDocuments"
        Me.RadioButtonSendFromAllDocuments.Size = New System.Drawing.Size(107, 19)
        Me.RadioButtonSendFromAllDocuments.TabIndex = 0
        Me.RadioButtonSendFromAllDocuments.Text = "All Documents"
        Me.RadioButtonSendFromAllDocuments.UseVisualStyleBackColor = True
        '
        'TextBoxTo
        '
        Me.TextBoxTo.Location = New System.Drawing.Point(77, 14)
        Me.TextBoxTo.Name = "TextBoxTo"
        Me.TextBoxTo.Size = New System.Drawing.Size(406, 20)
        Me.TextBoxTo.TabIndex = 0
        Me.TextBoxTo.Values = Nothing
        '
        'TextBoxCCRecipients
        '
        Me.TextBoxCCRecipients.Location = New System.Drawing.Point(77, 43)
        Me.TextBoxCCRecipients.Name = "TextBoxCCRecipients"
        Me.TextBoxCCRecipients.Size = New System.Drawing.Size(406, 20)
        Me.TextBoxCCRecipients.TabIndex = 1
        Me.TextBoxCCRecipients.Values = Nothing
        '
        'TextBoxBCCRecipients
        '
        Me.TextBoxBCCRecipients.Location = New System.Drawing.Point(77, 73)
        Me.TextBoxBCCRecipients.Name = "TextBoxBCCRecipients"
        Me.TextBoxBCCRecipients.Size = New System.Drawing.Size(406, 20)
        Me.TextBoxBCCRecipients.TabIndex = 2
        Me.TextBoxBCCRecipients.Values = Nothing
        '
        'EmailSearchResultsImagesForm
        '
        Me.AcceptButton = Me.ButtonSend
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(502, 445)
        Me.Controls.Add(Me.TextBoxBCCRecipients)
        Me.Controls.Add(Me.TextBoxCCRecipients)
        Me.Controls.Add(Me.TextBoxTo)
        Me.Controls.Add(Me.GroupBoxSendImagesFrom)
        Me.Controls.Add(Me.ButtonSelectBCCAddresses)
        Me.Controls.Add(Me.ButtonSelectCCAddresses)
        Me.Controls.Add(Me.MailOptionsGroupBox)
        Me.Controls.Add(Me.ImageRangeGroupBox)
        Me.Controls.Add(Me.ProgressBarSendProgress)
        Me.Controls.Add(Me.StatusLabel)
        Me.Controls.Add(Me.TextBoxBody)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ButtonSelectToAddresses)
        Me.Controls.Add(Me.TextBoxSubject)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonSend)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EmailSearchResultsImagesForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Send Email"
        Me.ImageRangeGroupBox.ResumeLayout(False)
        Me.ImageRangeGroupBox.PerformLayout()
        Me.MailOptionsGroupBox.ResumeLayout(False)
        Me.MailOptionsGroupBox.PerformLayout()
        Me.GroupBoxSendImagesFrom.ResumeLayout(False)
        Me.GroupBoxSendImagesFrom.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonSend As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents TextBoxSubject As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ButtonSelectToAddresses As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxMaxMessageSize As System.Windows.Forms.ComboBox
    Friend WithEvents lblMaxMessageSize As System.Windows.Forms.Label
    Friend WithEvents TextBoxBody As System.Windows.Forms.TextBox
    Friend WithEvents ProgressBarSendProgress As System.Windows.Forms.ProgressBar
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents CheckboxSendAsSinglePdf As System.Windows.Forms.CheckBox
    Friend WithEvents ImageRangeGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents PageRangeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ImageRangeLabel As System.Windows.Forms.Label
    Friend WithEvents RadioButtonPageRange As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonAllPages As System.Windows.Forms.RadioButton
    Friend WithEvents MailOptionsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonSelectCCAddresses As System.Windows.Forms.Button
    Friend WithEvents ButtonSelectBCCAddresses As System.Windows.Forms.Button
    Friend WithEvents GroupBoxSendImagesFrom As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButtonSendFromAllDocuments As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonSendFromSelectedDocuments As System.Windows.Forms.RadioButton
    Friend WithEvents WatermarkImagesCheckBox As CheckBox
    Friend WithEvents TextBoxTo As MultiEmailAddressAutoComplete
    Friend WithEvents TextBoxCCRecipients As MultiEmailAddressAutoComplete
    Friend WithEvents TextBoxBCCRecipients As MultiEmailAddressAutoComplete
End Class
End Namespace
