Namespace BrateNo.Forms.Printing
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PublicPrintingPrintDocumentForm
    Inherits BratenoFormTemplate

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PublicPrintingPrintDocumentForm))
        Me.ButtonAddToQueue = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.dlgPrint = New System.Windows.Forms.PrintDialog()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.pnlContainer = New Ascend.Windows.Forms.GradientPanel()
        Me.GradientCaption2 = New Ascend.Windows.Forms.GradientCaption()
        Me.GroupBoxPrintImages = New System.Windows.Forms.GroupBox()
        Me.RadioButtonSelectedDocuments = New System.Windows.Forms.RadioButton()
        Me.RadioButtonAllDocuments = New System.Windows.Forms.RadioButton()
        Me.GroupBoxPrintPages = New System.Windows.Forms.GroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.RadioButtonAllPages = New System.Windows.Forms.RadioButton()
        Me.RadioButtonPageRange = New System.Windows.Forms.RadioButton()
        Me.TextBoxPageRange = New System.Windows.Forms.TextBox()
        Me.CheckBoxCertified = New System.Windows.Forms.CheckBox()
        Me.CostGroupBox = New System.Windows.Forms.GroupBox()
        Me.LabelFeeAmountDisplay = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlContainer.SuspendLayout()
        Me.GroupBoxPrintImages.SuspendLayout()
        Me.GroupBoxPrintPages.SuspendLayout()
        Me.CostGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonAddToQueue
        '
        Me.ButtonAddToQueue.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAddToQueue.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonAddToQueue.Location = New System.Drawing.Point(360, 279)
        Me.ButtonAddToQueue.Name = "ButtonAddToQueue"
        Me.ButtonAddToQueue.Size = New System.Drawing.Size(93, 23)
        Me.ButtonAddToQueue.TabIndex = 1
        Me.ButtonAddToQueue.Text = "Add To Queue"
        Me.ButtonAddToQueue.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(459, 279)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 3
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'dlgPrint
        '
        Me.dlgPrint.UseEXDialog = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(11, 11)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(63, 65)
        Me.PictureBox1.TabIndex = 7
        Me.PictureBox1.TabStop = False
        '
        'pnlContainer
        '
        Me.pnlContainer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlContainer.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.pnlContainer.Border = New Ascend.Border(1)
        Me.pnlContainer.Controls.Add(Me.GradientCaption2)
        Me.pnlContainer.Controls.Add(Me.PictureBox1)
        Me.pnlContainer.Controls.Add(Me.GroupBoxPrintImages)
        Me.pnlContainer.Controls.Add(Me.GroupBoxPrintPages)
        Me.pnlContainer.Controls.Add(Me.CheckBoxCertified)
        Me.pnlContainer.Controls.Add(Me.CostGroupBox)
        Me.pnlContainer.Location = New System.Drawing.Point(12, 8)
        Me.pnlContainer.Name = "pnlContainer"
        Me.pnlContainer.Size = New System.Drawing.Size(521, 256)
        Me.pnlContainer.TabIndex = 0
        '
        'GradientCaption2
        '
        Me.GradientCaption2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GradientCaption2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GradientCaption2.Border = New Ascend.Border(0)
        Me.GradientCaption2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GradientCaption2.ForeColor = System.Drawing.Color.White
        Me.GradientCaption2.GradientHighColor = System.Drawing.Color.LightSteelBlue
        Me.GradientCaption2.GradientLowColor = System.Drawing.Color.LightSteelBlue
        Me.GradientCaption2.Location = New System.Drawing.Point(99, 10)
        Me.GradientCaption2.Name = "GradientCaption2"
        Me.GradientCaption2.Size = New System.Drawing.Size(401, 24)
        Me.GradientCaption2.TabIndex = 5
        Me.GradientCaption2.Text = "Pages to print"
        '
        'GroupBoxPrintImages
        '
        Me.GroupBoxPrintImages.Controls.Add(Me.RadioButtonSelectedDocuments)
        Me.GroupBoxPrintImages.Controls.Add(Me.RadioButtonAllDocuments)
        Me.GroupBoxPrintImages.Location = New System.Drawing.Point(127, 48)
        Me.GroupBoxPrintImages.Name = "GroupBoxPrintImages"
        Me.GroupBoxPrintImages.Size = New System.Drawing.Size(200, 60)
        Me.GroupBoxPrintImages.TabIndex = 20
        Me.GroupBoxPrintImages.TabStop = False
        Me.GroupBoxPrintImages.Text = "Print Images From:"
        '
        'RadioButtonSelectedDocuments
        '
        Me.RadioButtonSelectedDocuments.AutoSize = True
        Me.RadioButtonSelectedDocuments.Location = New System.Drawing.Point(7, 35)
        Me.RadioButtonSelectedDocuments.Name = "RadioButtonSelectedDocuments"
        Me.RadioButtonSelectedDocuments.Size = New System.Drawing.Size(124, 17)
        Me.RadioButtonSelectedDocuments.TabIndex = 1
        Me.RadioButtonSelectedDocuments.TabStop = True
        Me.RadioButtonSelectedDocuments.Text = "Selected Documents"
        Me.RadioButtonSelectedDocuments.UseVisualStyleBackColor = True
        '
        'RadioButtonAllDocuments
        '
        Me.RadioButtonAllDocuments.AutoSize = True
        Me.RadioButtonAllDocuments.Location = New System.Drawing.Point(7, 16)
        Me.RadioButtonAllDocuments.Name = "RadioButtonAllDocuments"
        Me.RadioButtonAllDocuments.Size = New System.Drawing.Size(93, 17)
        Me.RadioButtonAllDocuments.TabIndex = 0
        Me.RadioButtonAllDocuments.TabStop = True
        Me.RadioButtonAllDocuments.Text = "All Documents"
        Me.RadioButtonAllDocuments.UseVisualStyleBackColor = True
        '
        'GroupBoxPrintPages
        '
        Me.GroupBoxPrintPages.BackColor = System.Drawing.Color.Transparent
        Me.GroupBoxPrintPages.Controls.Add(Me.Label11)
        Me.GroupBoxPrintPages.Controls.Add(Me.RadioButtonAllPages)
        Me.GroupBoxPrintPages.Controls.Add(Me.RadioButtonPageRange)
        Me.GroupBoxPrintPages.Controls.Add(Me.TextBoxPageRange)
        Me.GroupBoxPrintPages.Location = New System.Drawing.Point(127, 121)
        Me.GroupBoxPrintPages.Name = "GroupBoxPrintPages"
        Me.GroupBoxPrintPages.Size = New System.Drawing.Size(200, 89)
        Me.GroupBoxPrintPages.TabIndex = 21
        Me.GroupBoxPrintPages.TabStop = False
        Me.GroupBoxPrintPages.Text = "Print Pages:"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(7, 57)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(186, 27)
        Me.Label11.TabIndex = 9
        Me.Label11.Text = "Type page numbers and/or ranges.  For example: 1, 3, 5-12"
        '
        'RadioButtonAllPages
        '
        Me.RadioButtonAllPages.AutoSize = True
        Me.RadioButtonAllPages.Checked = True
        Me.RadioButtonAllPages.Location = New System.Drawing.Point(8, 16)
        Me.RadioButtonAllPages.Name = "RadioButtonAllPages"
        Me.RadioButtonAllPages.Size = New System.Drawing.Size(69, 17)
        Me.RadioButtonAllPages.TabIndex = 6
        Me.RadioButtonAllPages.TabStop = True
        Me.RadioButtonAllPages.Text = "All Pages"
        Me.RadioButtonAllPages.UseVisualStyleBackColor = True
        '
        'RadioButtonPageRange
        '
        Me.RadioButtonPageRange.AutoSize = True
        Me.RadioButtonPageRange.Location = New System.Drawing.Point(8, 36)
        Me.RadioButtonPageRange.Name = "RadioButtonPageRange"
        Me.RadioButtonPageRange.Size = New System.Drawing.Size(85, 17)
        Me.RadioButtonPageRange.TabIndex = 7
        Me.RadioButtonPageRange.Text = "Page Range"
        Me.RadioButtonPageRange.UseVisualStyleBackColor = True
        '
        'TextBoxPageRange
        '
        Me.TextBoxPageRange.Enabled = False
        Me.TextBoxPageRange.Location = New System.Drawing.Point(95, 34)
        Me.TextBoxPageRange.Name = "TextBoxPageRange"
        Me.TextBoxPageRange.Size = New System.Drawing.Size(87, 20)
        Me.TextBoxPageRange.TabIndex = 8
        '
        'CheckBoxCertified
        '
        Me.CheckBoxCertified.AutoSize = True
        Me.CheckBoxCertified.Location = New System.Drawing.Point(134, 221)
        Me.CheckBoxCertified.Name = "CheckBoxCertified"
        Me.CheckBoxCertified.Size = New System.Drawing.Size(134, 17)
        Me.CheckBoxCertified.TabIndex = 19
        Me.CheckBoxCertified.Text = "Request Certified Copy"
        Me.CheckBoxCertified.UseVisualStyleBackColor = True
        '
        'CostGroupBox
        '
        Me.CostGroupBox.Controls.Add(Me.LabelFeeAmountDisplay)
        Me.CostGroupBox.Controls.Add(Me.Label1)
        Me.CostGroupBox.Location = New System.Drawing.Point(333, 48)
        Me.CostGroupBox.Name = "CostGroupBox"
        Me.CostGroupBox.Size = New System.Drawing.Size(167, 162)
        Me.CostGroupBox.TabIndex = 4
        Me.CostGroupBox.TabStop = False
        '
        'LabelFeeAmountDisplay
        '
        Me.LabelFeeAmountDisplay.Font = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelFeeAmountDisplay.Location = New System.Drawing.Point(0, 65)
        Me.LabelFeeAmountDisplay.Name = "LabelFeeAmountDisplay"
        Me.LabelFeeAmountDisplay.Size = New System.Drawing.Size(167, 26)
        Me.LabelFeeAmountDisplay.TabIndex = 22
        Me.LabelFeeAmountDisplay.Text = "Fee Amount $$"
        Me.LabelFeeAmountDisplay.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(0, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(167, 17)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = "Print Cost:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PublicPrintingPrintDocumentForm
        '
        Me.AcceptButton = Me.ButtonAddToQueue
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(546, 314)
        Me.Controls.Add(Me.pnlContainer)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonAddToQueue)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PublicPrintingPrintDocumentForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Add Images To Print Queue"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlContainer.ResumeLayout(False)
        Me.pnlContainer.PerformLayout()
        Me.GroupBoxPrintImages.ResumeLayout(False)
        Me.GroupBoxPrintImages.PerformLayout()
        Me.GroupBoxPrintPages.ResumeLayout(False)
        Me.GroupBoxPrintPages.PerformLayout()
        Me.CostGroupBox.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ButtonAddToQueue As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents dlgPrint As System.Windows.Forms.PrintDialog
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Private WithEvents pnlContainer As Ascend.Windows.Forms.GradientPanel
    Private WithEvents GradientCaption2 As Ascend.Windows.Forms.GradientCaption
    Friend WithEvents CheckBoxCertified As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBoxPrintImages As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButtonAllDocuments As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonSelectedDocuments As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBoxPrintPages As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents RadioButtonAllPages As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonPageRange As System.Windows.Forms.RadioButton
    Friend WithEvents TextBoxPageRange As System.Windows.Forms.TextBox
    Friend WithEvents LabelFeeAmountDisplay As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CostGroupBox As System.Windows.Forms.GroupBox

End Class
End Namespace
