Namespace BrateNo.Forms.Documents
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditBookTypeForm
    Inherits BrateNoFormTemplate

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EditBookTypeForm))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TextBoxTypeName = New System.Windows.Forms.TextBox()
        Me.AutoPageGroupBox = New System.Windows.Forms.GroupBox()
        Me.RadioButtonPagePerDocument = New System.Windows.Forms.RadioButton()
        Me.RadioButtonPageForEachDocumentPage = New System.Windows.Forms.RadioButton()
        Me.AutoBookGroupBox = New System.Windows.Forms.GroupBox()
        Me.CheckBoxAllowOverage = New System.Windows.Forms.CheckBox()
        Me.CheckBoxAutoRoll = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.CurrentVolCertLabel = New System.Windows.Forms.Label()
        Me.TextBoxCurrentVolCert = New System.Windows.Forms.TextBox()
        Me.CurrentBookLabel = New System.Windows.Forms.Label()
        Me.TextBoxCurrentBook = New System.Windows.Forms.TextBox()
        Me.TextBoxMaxPages = New System.Windows.Forms.TextBox()
        Me.MaxPageLabel = New System.Windows.Forms.Label()
        Me.CheckboxAutoBook = New System.Windows.Forms.CheckBox()
        Me.TextBoxNextAvailablePage = New System.Windows.Forms.TextBox()
        Me.NextPageLabel = New System.Windows.Forms.Label()
        Me.BookTypeNameLabel = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.ListViewInstruments = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.LinkUncheckAll = New System.Windows.Forms.LinkLabel()
        Me.LinkCheckAll = New System.Windows.Forms.LinkLabel()
        Me.InstrumentBookTypeNameLabel = New System.Windows.Forms.Label()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.AutoPageGroupBox.SuspendLayout()
        Me.AutoBookGroupBox.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(349, 434)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TextBoxTypeName)
        Me.TabPage1.Controls.Add(Me.AutoPageGroupBox)
        Me.TabPage1.Controls.Add(Me.AutoBookGroupBox)
        Me.TabPage1.Controls.Add(Me.BookTypeNameLabel)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(341, 408)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "General"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TextBoxTypeName
        '
        Me.TextBoxTypeName.Location = New System.Drawing.Point(17, 32)
        Me.TextBoxTypeName.MaxLength = 30
        Me.TextBoxTypeName.Name = "TextBoxTypeName"
        Me.TextBoxTypeName.Size = New System.Drawing.Size(304, 20)
        Me.TextBoxTypeName.TabIndex = 1
        '
        'AutoPageGroupBox
        '
        Me.AutoPageGroupBox.Controls.Add(Me.RadioButtonPagePerDocument)
        Me.AutoPageGroupBox.Controls.Add(Me.RadioButtonPageForEachDocumentPage)
        Me.AutoPageGroupBox.Location = New System.Drawing.Point(17, 321)
        Me.AutoPageGroupBox.Name = "AutoPageGroupBox"
        Me.AutoPageGroupBox.Size = New System.Drawing.Size(304, 75)
        Me.AutoPageGroupBox.TabIndex = 3
        Me.AutoPageGroupBox.TabStop = False
        Me.AutoPageGroupBox.Text = "Auto-Page Incrementing"
        '
        'RadioButtonPagePerDocument
        '
        Me.RadioButtonPagePerDocument.AutoSize = True
        Me.RadioButtonPagePerDocument.Location = New System.Drawing.Point(17, 22)
        Me.RadioButtonPagePerDocument.Name = "RadioButtonPagePerDocument"
        Me.RadioButtonPagePerDocument.Size = New System.Drawing.Size(126, 17)
        Me.RadioButtonPagePerDocument.TabIndex = 0
        Me.RadioButtonPagePerDocument.Text = "1 page per document"
        Me.RadioButtonPagePerDocument.UseVisualStyleBackColor = True
        '
        'RadioButtonPageForEachDocumentPage
        '
        Me.RadioButtonPageForEachDocumentPage.AutoSize = True
        Me.RadioButtonPageForEachDocumentPage.Checked = True
        Me.RadioButtonPageForEachDocumentPage.Location = New System.Drawing.Point(17, 45)
        Me.RadioButtonPageForEachDocumentPage.Name = "RadioButtonPageForEachDocumentPage"
        Me.RadioButtonPageForEachDocumentPage.Size = New System.Drawing.Size(177, 17)
        Me.RadioButtonPageForEachDocumentPage.TabIndex = 1
        Me.RadioButtonPageForEachDocumentPage.TabStop = True
        Me.RadioButtonPageForEachDocumentPage.Text = "1 page for each document page"
        Me.RadioButtonPageForEachDocumentPage.UseVisualStyleBackColor = True
        '
        'AutoBookGroupBox
        '
        Me.AutoBookGroupBox.Controls.Add(Me.CheckBoxAllowOverage)
        Me.AutoBookGroupBox.Controls.Add(Me.CheckBoxAutoRoll)
        Me.AutoBookGroupBox.Controls.Add(Me.TableLayoutPanel1)
        Me.AutoBookGroupBox.Controls.Add(Me.TextBoxMaxPages)
        Me.AutoBookGroupBox.Controls.Add(Me.MaxPageLabel)
        Me.AutoBookGroupBox.Controls.Add(Me.CheckboxAutoBook)
        Me.AutoBookGroupBox.Controls.Add(Me.TextBoxNextAvailablePage)
        Me.AutoBookGroupBox.Controls.Add(Me.NextPageLabel)
        Me.AutoBookGroupBox.Location = New System.Drawing.Point(17, 66)
        Me.AutoBookGroupBox.Name = "AutoBookGroupBox"
        Me.AutoBookGroupBox.Size = New System.Drawing.Size(304, 249)
        Me.AutoBookGroupBox.TabIndex = 2
        Me.AutoBookGroupBox.TabStop = False
        Me.AutoBookGroupBox.Text = "Auto-Book Options"
        '
        'CheckBoxAllowOverage
        '
        Me.CheckBoxAllowOverage.AutoSize = True
        Me.CheckBoxAllowOverage.Enabled = False
        Me.CheckBoxAllowOverage.Location = New System.Drawing.Point(6, 221)
        Me.CheckBoxAllowOverage.Name = "CheckBoxAllowOverage"
        Me.CheckBoxAllowOverage.Size = New System.Drawing.Size(95, 17)
        Me.CheckBoxAllowOverage.TabIndex = 8
        Me.CheckBoxAllowOverage.Text = "Allow Overage"
        Me.CheckBoxAllowOverage.UseVisualStyleBackColor = True
        '
        'CheckBoxAutoRoll
        '
        Me.CheckBoxAutoRoll.AutoSize = True
        Me.CheckBoxAutoRoll.Location = New System.Drawing.Point(6, 198)
        Me.CheckBoxAutoRoll.Name = "CheckBoxAutoRoll"
        Me.CheckBoxAutoRoll.Size = New System.Drawing.Size(274, 17)
        Me.CheckBoxAutoRoll.TabIndex = 7
        Me.CheckBoxAutoRoll.Text = "Automatically increment when Max Pages is reached"
        Me.CheckBoxAutoRoll.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.CurrentVolCertLabel, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxCurrentVolCert, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.CurrentBookLabel, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxCurrentBook, 1, 1)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(26, 46)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 13.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(256, 41)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'CurrentVolCertLabel
        '
        Me.CurrentVolCertLabel.AutoSize = True
        Me.CurrentVolCertLabel.Location = New System.Drawing.Point(3, 0)
        Me.CurrentVolCertLabel.Name = "CurrentVolCertLabel"
        Me.CurrentVolCertLabel.Size = New System.Drawing.Size(82, 13)
        Me.CurrentVolCertLabel.TabIndex = 7
        Me.CurrentVolCertLabel.Text = "Current Volume:"
        '
        'TextBoxCurrentVolCert
        '
        Me.TextBoxCurrentVolCert.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextBoxCurrentVolCert.Location = New System.Drawing.Point(3, 16)
        Me.TextBoxCurrentVolCert.MaxLength = 50
        Me.TextBoxCurrentVolCert.Name = "TextBoxCurrentVolCert"
        Me.TextBoxCurrentVolCert.Size = New System.Drawing.Size(121, 20)
        Me.TextBoxCurrentVolCert.TabIndex = 0
        '
        'CurrentBookLabel
        '
        Me.CurrentBookLabel.AutoSize = True
        Me.CurrentBookLabel.Location = New System.Drawing.Point(130, 0)
        Me.CurrentBookLabel.Name = "CurrentBookLabel"
        Me.CurrentBookLabel.Size = New System.Drawing.Size(72, 13)
        Me.CurrentBookLabel.TabIndex = 1
        Me.CurrentBookLabel.Text = "Current Book:"
        '
        'TextBoxCurrentBook
        '
        Me.TextBoxCurrentBook.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextBoxCurrentBook.Location = New System.Drawing.Point(130, 16)
        Me.TextBoxCurrentBook.MaxLength = 50
        Me.TextBoxCurrentBook.Name = "TextBoxCurrentBook"
        Me.TextBoxCurrentBook.Size = New System.Drawing.Size(123, 20)
        Me.TextBoxCurrentBook.TabIndex = 1
        '
        'TextBoxMaxPages
        '
        Me.TextBoxMaxPages.Location = New System.Drawing.Point(29, 165)
        Me.TextBoxMaxPages.Name = "TextBoxMaxPages"
        Me.TextBoxMaxPages.Size = New System.Drawing.Size(250, 20)
        Me.TextBoxMaxPages.TabIndex = 6
        '
        'MaxPageLabel
        '
        Me.MaxPageLabel.AutoSize = True
        Me.MaxPageLabel.Location = New System.Drawing.Point(26, 149)
        Me.MaxPageLabel.Name = "MaxPageLabel"
        Me.MaxPageLabel.Size = New System.Drawing.Size(127, 13)
        Me.MaxPageLabel.TabIndex = 5
        Me.MaxPageLabel.Text = "Maximum Pages Allowed:"
        '
        'CheckboxAutoBook
        '
        Me.CheckboxAutoBook.AutoSize = True
        Me.CheckboxAutoBook.Location = New System.Drawing.Point(17, 22)
        Me.CheckboxAutoBook.Name = "CheckboxAutoBook"
        Me.CheckboxAutoBook.Size = New System.Drawing.Size(109, 17)
        Me.CheckboxAutoBook.TabIndex = 0
        Me.CheckboxAutoBook.Text = "Enable AutoBook"
        Me.CheckboxAutoBook.UseVisualStyleBackColor = True
        '
        'TextBoxNextAvailablePage
        '
        Me.TextBoxNextAvailablePage.Location = New System.Drawing.Point(29, 114)
        Me.TextBoxNextAvailablePage.MaxLength = 7
        Me.TextBoxNextAvailablePage.Name = "TextBoxNextAvailablePage"
        Me.TextBoxNextAvailablePage.Size = New System.Drawing.Size(250, 20)
        Me.TextBoxNextAvailablePage.TabIndex = 4
        '
        'NextPageLabel
        '
        Me.NextPageLabel.AutoSize = True
        Me.NextPageLabel.Location = New System.Drawing.Point(26, 98)
        Me.NextPageLabel.Name = "NextPageLabel"
        Me.NextPageLabel.Size = New System.Drawing.Size(106, 13)
        Me.NextPageLabel.TabIndex = 3
        Me.NextPageLabel.Text = "Next Available Page:"
        '
        'BookTypeNameLabel
        '
        Me.BookTypeNameLabel.AutoSize = True
        Me.BookTypeNameLabel.Location = New System.Drawing.Point(14, 16)
        Me.BookTypeNameLabel.Name = "BookTypeNameLabel"
        Me.BookTypeNameLabel.Size = New System.Drawing.Size(93, 13)
        Me.BookTypeNameLabel.TabIndex = 0
        Me.BookTypeNameLabel.Text = "Book Type Name:"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.ListViewInstruments)
        Me.TabPage2.Controls.Add(Me.LinkUncheckAll)
        Me.TabPage2.Controls.Add(Me.LinkCheckAll)
        Me.TabPage2.Controls.Add(Me.InstrumentBookTypeNameLabel)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(341, 408)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Instrument Types"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'ListViewInstruments
        '
        Me.ListViewInstruments.CheckBoxes = True
        Me.ListViewInstruments.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.ListViewInstruments.Location = New System.Drawing.Point(5, 36)
        Me.ListViewInstruments.Name = "ListViewInstruments"
        Me.ListViewInstruments.Size = New System.Drawing.Size(331, 306)
        Me.ListViewInstruments.TabIndex = 15
        Me.ListViewInstruments.UseCompatibleStateImageBehavior = False
        Me.ListViewInstruments.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Instrument Name"
        Me.ColumnHeader1.Width = 297
        '
        'LinkUncheckAll
        '
        Me.LinkUncheckAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LinkUncheckAll.AutoSize = True
        Me.LinkUncheckAll.Location = New System.Drawing.Point(117, 381)
        Me.LinkUncheckAll.Name = "LinkUncheckAll"
        Me.LinkUncheckAll.Size = New System.Drawing.Size(31, 13)
        Me.LinkUncheckAll.TabIndex = 4
        Me.LinkUncheckAll.TabStop = True
        Me.LinkUncheckAll.Text = "Clear"
        '
        'LinkCheckAll
        '
        Me.LinkCheckAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LinkCheckAll.AutoSize = True
        Me.LinkCheckAll.Location = New System.Drawing.Point(14, 381)
        Me.LinkCheckAll.Name = "LinkCheckAll"
        Me.LinkCheckAll.Size = New System.Drawing.Size(96, 13)
        Me.LinkCheckAll.TabIndex = 3
        Me.LinkCheckAll.TabStop = True
        Me.LinkCheckAll.Text = "Select Unassigned"
        '
        'InstrumentBookTypeNameLabel
        '
        Me.InstrumentBookTypeNameLabel.AutoSize = True
        Me.InstrumentBookTypeNameLabel.Location = New System.Drawing.Point(14, 20)
        Me.InstrumentBookTypeNameLabel.Name = "InstrumentBookTypeNameLabel"
        Me.InstrumentBookTypeNameLabel.Size = New System.Drawing.Size(93, 13)
        Me.InstrumentBookTypeNameLabel.TabIndex = 1
        Me.InstrumentBookTypeNameLabel.Text = "Book Type Name:"
        '
        'ButtonOK
        '
        Me.ButtonOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOK.Location = New System.Drawing.Point(205, 452)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.TabIndex = 1
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(286, 452)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 2
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'EditBookTypeForm
        '
        Me.AcceptButton = Me.ButtonOK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(373, 487)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EditBookTypeForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Book Type Options"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.AutoPageGroupBox.ResumeLayout(False)
        Me.AutoPageGroupBox.PerformLayout()
        Me.AutoBookGroupBox.ResumeLayout(False)
        Me.AutoBookGroupBox.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TextBoxTypeName As System.Windows.Forms.TextBox
    Friend WithEvents BookTypeNameLabel As System.Windows.Forms.Label
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents InstrumentBookTypeNameLabel As System.Windows.Forms.Label
    Friend WithEvents LinkCheckAll As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkUncheckAll As System.Windows.Forms.LinkLabel
    Friend WithEvents TextBoxCurrentBook As System.Windows.Forms.TextBox
    Friend WithEvents CurrentBookLabel As System.Windows.Forms.Label
    Friend WithEvents RadioButtonPagePerDocument As System.Windows.Forms.RadioButton
    Friend WithEvents TextBoxNextAvailablePage As System.Windows.Forms.TextBox
    Friend WithEvents NextPageLabel As System.Windows.Forms.Label
    Friend WithEvents AutoBookGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButtonPageForEachDocumentPage As System.Windows.Forms.RadioButton
    Friend WithEvents AutoPageGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents CheckboxAutoBook As System.Windows.Forms.CheckBox
    Friend WithEvents TextBoxMaxPages As System.Windows.Forms.TextBox
    Friend WithEvents MaxPageLabel As System.Windows.Forms.Label
    Friend WithEvents TextBoxCurrentVolCert As System.Windows.Forms.TextBox
    Friend WithEvents CurrentVolCertLabel As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ListViewInstruments As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CheckBoxAllowOverage As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxAutoRoll As System.Windows.Forms.CheckBox
End Class
End Namespace
