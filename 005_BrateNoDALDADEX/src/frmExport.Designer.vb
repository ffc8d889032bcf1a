<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExport
    Inherits System.Windows.Forms.Form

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExport))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btnExport = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtPath = New System.Windows.Forms.TextBox()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.fbDialog = New System.Windows.Forms.FolderBrowserDialog()
        Me.pbMain = New System.Windows.Forms.ProgressBar()
        Me.linkAdvanced = New System.Windows.Forms.LinkLabel()
        Me.radSinceLastExport = New System.Windows.Forms.RadioButton()
        Me.radEntireDB = New System.Windows.Forms.RadioButton()
        Me.radRange = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.chkPublish = New System.Windows.Forms.CheckBox()
        Me.chkBurnAnnotations = New System.Windows.Forms.CheckBox()
        Me.chkIncludeDocNotes = New System.Windows.Forms.CheckBox()
        Me.chkZipExport = New System.Windows.Forms.CheckBox()
        Me.ValidatedDatePicker = New BrateNo.DALDADEX.CustomDatePicker()
        Me.FromDatePicker = New BrateNo.DALDADEX.CustomDatePicker()
        Me.ToDatePicker = New BrateNo.DALDADEX.CustomDatePicker()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(431, 59)
        Me.Panel1.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(60, 29)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(339, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Export documents to the North Dakota Recorders Information Network"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(52, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(102, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Export to DALDADEX"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(34, 35)
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'btnExport
        '
        Me.btnExport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExport.Location = New System.Drawing.Point(263, 491)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(75, 23)
        Me.btnExport.TabIndex = 1
        Me.btnExport.Text = "Export"
        Me.btnExport.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(344, 491)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(27, 86)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Export To:"
        '
        'txtPath
        '
        Me.txtPath.Location = New System.Drawing.Point(30, 102)
        Me.txtPath.Name = "txtPath"
        Me.txtPath.Size = New System.Drawing.Size(344, 20)
        Me.txtPath.TabIndex = 3
        Me.txtPath.Text = "c:\"
        '
        'btnBrowse
        '
        Me.btnBrowse.Location = New System.Drawing.Point(376, 101)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(25, 22)
        Me.btnBrowse.TabIndex = 5
        Me.btnBrowse.Text = "..."
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'pbMain
        '
        Me.pbMain.Location = New System.Drawing.Point(30, 187)
        Me.pbMain.Name = "pbMain"
        Me.pbMain.Size = New System.Drawing.Size(371, 19)
        Me.pbMain.TabIndex = 6
        Me.pbMain.Visible = False
        '
        'linkAdvanced
        '
        Me.linkAdvanced.AutoSize = True
        Me.linkAdvanced.Location = New System.Drawing.Point(12, 229)
        Me.linkAdvanced.Name = "linkAdvanced"
        Me.linkAdvanced.Size = New System.Drawing.Size(102, 13)
        Me.linkAdvanced.TabIndex = 5
        Me.linkAdvanced.TabStop = True
        Me.linkAdvanced.Text = "Advanced options..."
        '
        'radSinceLastExport
        '
        Me.radSinceLastExport.AutoSize = True
        Me.radSinceLastExport.Checked = True
        Me.radSinceLastExport.Location = New System.Drawing.Point(19, 30)
        Me.radSinceLastExport.Name = "radSinceLastExport"
        Me.radSinceLastExport.Size = New System.Drawing.Size(263, 17)
        Me.radSinceLastExport.TabIndex = 8
        Me.radSinceLastExport.TabStop = True
        Me.radSinceLastExport.Text = "All documents created or modified since last export"
        Me.radSinceLastExport.UseVisualStyleBackColor = True
        '
        'radEntireDB
        '
        Me.radEntireDB.AutoSize = True
        Me.radEntireDB.Location = New System.Drawing.Point(19, 53)
        Me.radEntireDB.Name = "radEntireDB"
        Me.radEntireDB.Size = New System.Drawing.Size(99, 17)
        Me.radEntireDB.TabIndex = 9
        Me.radEntireDB.Text = "Entire database"
        Me.radEntireDB.UseVisualStyleBackColor = True
        '
        'radRange
        '
        Me.radRange.AutoSize = True
        Me.radRange.Location = New System.Drawing.Point(19, 76)
        Me.radRange.Name = "radRange"
        Me.radRange.Size = New System.Drawing.Size(124, 17)
        Me.radRange.TabIndex = 10
        Me.radRange.Text = "Range of documents"
        Me.radRange.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ToDatePicker)
        Me.GroupBox1.Controls.Add(Me.FromDatePicker)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.radSinceLastExport)
        Me.GroupBox1.Controls.Add(Me.radRange)
        Me.GroupBox1.Controls.Add(Me.radEntireDB)
        Me.GroupBox1.Location = New System.Drawing.Point(30, 260)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(371, 156)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Export"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(158, 99)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(23, 13)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "To:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(45, 99)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(33, 13)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "From:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(27, 133)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(179, 13)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Validated date as shown on DALDADEX:"
        '
        'chkPublish
        '
        Me.chkPublish.AutoSize = True
        Me.chkPublish.Location = New System.Drawing.Point(30, 445)
        Me.chkPublish.Name = "chkPublish"
        Me.chkPublish.Size = New System.Drawing.Size(86, 17)
        Me.chkPublish.TabIndex = 17
        Me.chkPublish.Text = "Publish Data"
        Me.chkPublish.UseVisualStyleBackColor = True
        '
        'chkBurnAnnotations
        '
        Me.chkBurnAnnotations.AutoSize = True
        Me.chkBurnAnnotations.Checked = True
        Me.chkBurnAnnotations.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBurnAnnotations.Location = New System.Drawing.Point(30, 468)
        Me.chkBurnAnnotations.Name = "chkBurnAnnotations"
        Me.chkBurnAnnotations.Size = New System.Drawing.Size(137, 17)
        Me.chkBurnAnnotations.TabIndex = 18
        Me.chkBurnAnnotations.Text = "Burn image annotations"
        Me.chkBurnAnnotations.UseVisualStyleBackColor = True
        '
        'chkIncludeDocNotes
        '
        Me.chkIncludeDocNotes.AutoSize = True
        Me.chkIncludeDocNotes.Location = New System.Drawing.Point(30, 422)
        Me.chkIncludeDocNotes.Name = "chkIncludeDocNotes"
        Me.chkIncludeDocNotes.Size = New System.Drawing.Size(112, 17)
        Me.chkIncludeDocNotes.TabIndex = 16
        Me.chkIncludeDocNotes.Text = "Include DocNotes"
        Me.chkIncludeDocNotes.UseVisualStyleBackColor = True
        '
        'chkZipExport
        '
        Me.chkZipExport.AutoSize = True
        Me.chkZipExport.Location = New System.Drawing.Point(30, 491)
        Me.chkZipExport.Name = "chkZipExport"
        Me.chkZipExport.Size = New System.Drawing.Size(170, 17)
        Me.chkZipExport.TabIndex = 19
        Me.chkZipExport.Text = "Compress export files (ZIP File)"
        Me.chkZipExport.UseVisualStyleBackColor = True
        '
        'ValidatedDatePicker
        '
        Me.ValidatedDatePicker.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ValidatedDatePicker.Date = Nothing
        Me.ValidatedDatePicker.DefaultDate = "t"
        Me.ValidatedDatePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValidatedDatePicker.Location = New System.Drawing.Point(30, 149)
        Me.ValidatedDatePicker.Name = "ValidatedDatePicker"
        Me.ValidatedDatePicker.Size = New System.Drawing.Size(170, 20)
        Me.ValidatedDatePicker.TabIndex = 4
        '
        'FromDatePicker
        '
        Me.FromDatePicker.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FromDatePicker.Date = New Date(2012, 6, 22, 0, 0, 0, 0)
        Me.FromDatePicker.DefaultDate = "t"
        Me.FromDatePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FromDatePicker.Location = New System.Drawing.Point(48, 115)
        Me.FromDatePicker.Name = "FromDatePicker"
        Me.FromDatePicker.Size = New System.Drawing.Size(100, 20)
        Me.FromDatePicker.TabIndex = 11
        Me.FromDatePicker.Text = "6/22/2012"
        '
        'ToDatePicker
        '
        Me.ToDatePicker.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ToDatePicker.Date = New Date(2012, 6, 22, 0, 0, 0, 0)
        Me.ToDatePicker.DefaultDate = "t"
        Me.ToDatePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToDatePicker.Location = New System.Drawing.Point(161, 115)
        Me.ToDatePicker.Name = "ToDatePicker"
        Me.ToDatePicker.Size = New System.Drawing.Size(100, 20)
        Me.ToDatePicker.TabIndex = 12
        Me.ToDatePicker.Text = "6/22/2012"
        '
        'frmExport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(431, 526)
        Me.Controls.Add(Me.ValidatedDatePicker)
        Me.Controls.Add(Me.chkZipExport)
        Me.Controls.Add(Me.chkIncludeDocNotes)
        Me.Controls.Add(Me.chkBurnAnnotations)
        Me.Controls.Add(Me.chkPublish)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.linkAdvanced)
        Me.Controls.Add(Me.pbMain)
        Me.Controls.Add(Me.btnBrowse)
        Me.Controls.Add(Me.txtPath)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnExport)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmExport"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "DALDADEX Export"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnExport As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtPath As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents fbDialog As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents pbMain As System.Windows.Forms.ProgressBar
    Friend WithEvents linkAdvanced As System.Windows.Forms.LinkLabel
    Friend WithEvents radSinceLastExport As System.Windows.Forms.RadioButton
    Friend WithEvents radEntireDB As System.Windows.Forms.RadioButton
    Friend WithEvents radRange As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chkPublish As System.Windows.Forms.CheckBox
    Friend WithEvents chkBurnAnnotations As System.Windows.Forms.CheckBox
    Friend WithEvents chkIncludeDocNotes As System.Windows.Forms.CheckBox
    Friend WithEvents chkZipExport As System.Windows.Forms.CheckBox
    Friend WithEvents ToDatePicker As CustomDatePicker
    Friend WithEvents FromDatePicker As CustomDatePicker
    Friend WithEvents ValidatedDatePicker As CustomDatePicker
End Class
