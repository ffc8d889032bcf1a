Namespace BrateNo.Forms.Printing
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PublicPrintingReceiptPrintForm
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PublicPrintingReceiptPrintForm))
        Me.ButtonPrint = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.RadioButtonPrintReceiptOff = New System.Windows.Forms.RadioButton()
        Me.RadioButtonPrintReceipt = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.RadioButtonPrintLabelsOff = New System.Windows.Forms.RadioButton()
        Me.RadioButtonPrintImages = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GradientCaption1 = New Ascend.Windows.Forms.GradientCaption()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.cboPaperSizes = New System.Windows.Forms.ComboBox()
        Me.cboPaperSources = New System.Windows.Forms.ComboBox()
        Me.cboPrinters = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonPrint
        '
        Me.ButtonPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonPrint.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonPrint.Location = New System.Drawing.Point(325, 375)
        Me.ButtonPrint.Name = "ButtonPrint"
        Me.ButtonPrint.Size = New System.Drawing.Size(92, 23)
        Me.ButtonPrint.TabIndex = 2
        Me.ButtonPrint.Text = "OK"
        Me.ButtonPrint.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(325, 375)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(92, 23)
        Me.ButtonCancel.TabIndex = 4
        Me.ButtonCancel.Text = "Cancel Printing"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        Me.ButtonCancel.Visible = False
        '
        'RadioButtonPrintReceiptOff
        '
        Me.RadioButtonPrintReceiptOff.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButtonPrintReceiptOff.Checked = True
        Me.RadioButtonPrintReceiptOff.Location = New System.Drawing.Point(274, 7)
        Me.RadioButtonPrintReceiptOff.Name = "RadioButtonPrintReceiptOff"
        Me.RadioButtonPrintReceiptOff.Size = New System.Drawing.Size(57, 29)
        Me.RadioButtonPrintReceiptOff.TabIndex = 2
        Me.RadioButtonPrintReceiptOff.TabStop = True
        Me.RadioButtonPrintReceiptOff.Text = "Off"
        Me.RadioButtonPrintReceiptOff.UseVisualStyleBackColor = True
        '
        'RadioButtonPrintReceipt
        '
        Me.RadioButtonPrintReceipt.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButtonPrintReceipt.Location = New System.Drawing.Point(217, 7)
        Me.RadioButtonPrintReceipt.Name = "RadioButtonPrintReceipt"
        Me.RadioButtonPrintReceipt.Size = New System.Drawing.Size(57, 29)
        Me.RadioButtonPrintReceipt.TabIndex = 1
        Me.RadioButtonPrintReceipt.Text = "Print"
        Me.RadioButtonPrintReceipt.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(9, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(113, 20)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Print Receipt"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.RadioButtonPrintReceipt)
        Me.Panel2.Controls.Add(Me.RadioButtonPrintReceiptOff)
        Me.Panel2.Location = New System.Drawing.Point(12, 22)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(410, 44)
        Me.Panel2.TabIndex = 0
        '
        'RadioButtonPrintLabelsOff
        '
        Me.RadioButtonPrintLabelsOff.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButtonPrintLabelsOff.Location = New System.Drawing.Point(274, 11)
        Me.RadioButtonPrintLabelsOff.Name = "RadioButtonPrintLabelsOff"
        Me.RadioButtonPrintLabelsOff.Size = New System.Drawing.Size(57, 29)
        Me.RadioButtonPrintLabelsOff.TabIndex = 2
        Me.RadioButtonPrintLabelsOff.Text = "Off"
        Me.RadioButtonPrintLabelsOff.UseVisualStyleBackColor = True
        '
        'RadioButtonPrintImages
        '
        Me.RadioButtonPrintImages.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButtonPrintImages.Checked = True
        Me.RadioButtonPrintImages.Location = New System.Drawing.Point(217, 11)
        Me.RadioButtonPrintImages.Name = "RadioButtonPrintImages"
        Me.RadioButtonPrintImages.Size = New System.Drawing.Size(57, 29)
        Me.RadioButtonPrintImages.TabIndex = 1
        Me.RadioButtonPrintImages.TabStop = True
        Me.RadioButtonPrintImages.Text = "Print"
        Me.RadioButtonPrintImages.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(9, 11)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(110, 20)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Print Images"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.RadioButtonPrintLabelsOff)
        Me.Panel1.Controls.Add(Me.RadioButtonPrintImages)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.GradientCaption1)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.cboPaperSizes)
        Me.Panel1.Controls.Add(Me.cboPaperSources)
        Me.Panel1.Controls.Add(Me.cboPrinters)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Location = New System.Drawing.Point(12, 86)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(410, 270)
        Me.Panel1.TabIndex = 1
        '
        'GradientCaption1
        '
        Me.GradientCaption1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GradientCaption1.Border = New Ascend.Border(0)
        Me.GradientCaption1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GradientCaption1.ForeColor = System.Drawing.Color.White
        Me.GradientCaption1.GradientHighColor = System.Drawing.Color.LightSteelBlue
        Me.GradientCaption1.GradientLowColor = System.Drawing.Color.LightSteelBlue
        Me.GradientCaption1.Location = New System.Drawing.Point(99, 64)
        Me.GradientCaption1.Name = "GradientCaption1"
        Me.GradientCaption1.Size = New System.Drawing.Size(274, 24)
        Me.GradientCaption1.TabIndex = 0
        Me.GradientCaption1.Text = "Image printer and paper options"
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(27, 62)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(63, 65)
        Me.PictureBox1.TabIndex = 17
        Me.PictureBox1.TabStop = False
        '
        'cboPaperSizes
        '
        Me.cboPaperSizes.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboPaperSizes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPaperSizes.FormattingEnabled = True
        Me.cboPaperSizes.Location = New System.Drawing.Point(129, 222)
        Me.cboPaperSizes.Name = "cboPaperSizes"
        Me.cboPaperSizes.Size = New System.Drawing.Size(240, 21)
        Me.cboPaperSizes.TabIndex = 5
        '
        'cboPaperSources
        '
        Me.cboPaperSources.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboPaperSources.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPaperSources.FormattingEnabled = True
        Me.cboPaperSources.Location = New System.Drawing.Point(129, 169)
        Me.cboPaperSources.Name = "cboPaperSources"
        Me.cboPaperSources.Size = New System.Drawing.Size(240, 21)
        Me.cboPaperSources.TabIndex = 4
        '
        'cboPrinters
        '
        Me.cboPrinters.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboPrinters.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPrinters.FormattingEnabled = True
        Me.cboPrinters.Location = New System.Drawing.Point(129, 116)
        Me.cboPrinters.Name = "cboPrinters"
        Me.cboPrinters.Size = New System.Drawing.Size(240, 21)
        Me.cboPrinters.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(126, 206)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 13)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Paper size:"
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(126, 153)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(73, 13)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Paper source:"
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(126, 100)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(40, 13)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Printer:"
        '
        'PublicPrintingReceiptPrintForm
        '
        Me.AcceptButton = Me.ButtonPrint
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(434, 410)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.ButtonPrint)
        Me.Controls.Add(Me.ButtonCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PublicPrintingReceiptPrintForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Print Queue"
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ButtonPrint As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents RadioButtonPrintReceiptOff As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonPrintReceipt As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents RadioButtonPrintLabelsOff As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonPrintImages As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents cboPaperSizes As System.Windows.Forms.ComboBox
    Friend WithEvents cboPaperSources As System.Windows.Forms.ComboBox
    Friend WithEvents cboPrinters As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Private WithEvents GradientCaption1 As Ascend.Windows.Forms.GradientCaption
End Class
End Namespace
