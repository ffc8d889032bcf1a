#Region "Imports"

Imports BrateNo.Common
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinEditors
Imports System.IO
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraBars
Imports System.ComponentModel

#End Region

Namespace BrateNo
Partial Public Class frmDocument
    Inherits BratenoFormTemplate

#Region "Code"

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDocument))
        '
        'RecordDatePicker
        '
        Me.RecordDatePicker.Date = Nothing
        Me.RecordDatePicker.DefaultDate = Nothing
        Me.RecordDatePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RecordDatePicker.Location = New System.Drawing.Point(116, 71)
        Me.RecordDatePicker.Name = "RecordDatePicker"
        Me.RecordDatePicker.Size = New System.Drawing.Size(98, 20)
        Me.RecordDatePicker.TabIndex = 8
        '
        'DocumentDatePicker
        '
        Me.DocumentDatePicker.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.DocumentDatePicker.Date = Nothing
        Me.DocumentDatePicker.DefaultDate = Nothing
        Me.DocumentDatePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DocumentDatePicker.Location = New System.Drawing.Point(12, 71)
        Me.DocumentDatePicker.Name = "DocumentDatePicker"
        Me.DocumentDatePicker.Size = New System.Drawing.Size(98, 20)
        Me.DocumentDatePicker.TabIndex = 6
        '
        'txtPages
        '
        Me.txtPages.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPages.Location = New System.Drawing.Point(300, 71)
        Me.txtPages.MaxLength = 5
        Me.txtPages.Name = "txtPages"
        Me.txtPages.Size = New System.Drawing.Size(96, 20)
        Me.txtPages.TabIndex = 12
        '
        'txtRecordTime
        '
        Me.txtRecordTime.Location = New System.Drawing.Point(220, 71)
        Me.txtRecordTime.MaxLength = 8
        Me.txtRecordTime.Name = "txtRecordTime"
        Me.txtRecordTime.Size = New System.Drawing.Size(74, 20)
        Me.txtRecordTime.TabIndex = 10
        '
        'btnMoreInstruments
        '
        Me.btnMoreInstruments.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMoreInstruments.Location = New System.Drawing.Point(371, 26)
        Me.btnMoreInstruments.Name = "btnMoreInstruments"
        Me.btnMoreInstruments.Size = New System.Drawing.Size(25, 23)
        Me.btnMoreInstruments.TabIndex = 4
        Me.btnMoreInstruments.Text = "..."
        Me.btnMoreInstruments.UseVisualStyleBackColor = True
        '
        'cboInstrument
        '
        Me.cboInstrument.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboInstrument.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboInstrument.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboInstrument.Location = New System.Drawing.Point(116, 27)
        Me.cboInstrument.MaxLength = 50
        Me.cboInstrument.Name = "cboInstrument"
        Me.cboInstrument.Size = New System.Drawing.Size(249, 21)
        Me.cboInstrument.TabIndex = 3
        '
        'txtDocID
        '
        Me.txtDocID.Location = New System.Drawing.Point(12, 28)
        Me.txtDocID.Name = "txtDocID"
        Me.txtDocID.Size = New System.Drawing.Size(98, 20)
        Me.txtDocID.TabIndex = 1
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(297, 55)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(40, 13)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "Pages:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(217, 55)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(71, 13)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Record Time:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(113, 55)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(71, 13)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Record Date:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(9, 55)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(85, 13)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Document Date:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(113, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Instrument:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(69, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Document #:"
        '
        'tabSections
        '
        Me.tabSections.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabSections.Location = New System.Drawing.Point(12, 97)
        Me.tabSections.Name = "tabSections"
        Me.tabSections.SelectedTabPage = Me.tabMain
        Me.tabSections.Size = New System.Drawing.Size(384, 490)
        Me.tabSections.TabIndex = 13
        Me.tabSections.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tabMain, Me.tabBirth, Me.tabDeath, Me.tabConcealedLicense, Me.tabBusinessRegistration, Me.tabFees, Me.tabRelating, Me.tabLegal, Me.tabExtended, Me.tabAssessors, Me.tabCollateral})
        Me.tabSections.TabStop = False
        '
        'tabMain
        '
        Me.tabMain.Appearance.PageClient.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.tabMain.Appearance.PageClient.Options.UseFont = True
        Me.tabMain.Appearance.PageClient.Options.UseTextOptions = True
        Me.tabMain.Appearance.PageClient.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.tabMain.Controls.Add(Me.PanelNotes)
        Me.tabMain.Controls.Add(Me.TableLayoutPanel1)
        Me.tabMain.Controls.Add(Me.ExpiratationDatePicker)
        Me.tabMain.Controls.Add(Me.txtDescription)
        Me.tabMain.Controls.Add(Me.Label51)
        Me.tabMain.Controls.Add(Me.BookPageLayoutPanel)
        Me.tabMain.Controls.Add(Me.ValidatedDatePicker)
        Me.tabMain.Controls.Add(Me.ReturnedDatePicker)
        Me.tabMain.Controls.Add(Me.Label18)
        Me.tabMain.Controls.Add(Me.Label17)
        Me.tabMain.Controls.Add(Me.txtClasses)
        Me.tabMain.Controls.Add(Me.btnMoreClasses)
        Me.tabMain.Controls.Add(Me.Label16)
        Me.tabMain.Controls.Add(Me.Label14)
        Me.tabMain.Controls.Add(Me.pleGrantees)
        Me.tabMain.Controls.Add(Me.pleGrantors)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.Padding = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.tabMain.Size = New System.Drawing.Size(378, 462)
        Me.tabMain.TabStop = True
        Me.tabMain.Text = "Main"
        '
        'PanelNotes
        '
        Me.PanelNotes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelNotes.AutoSize = True
        Me.PanelNotes.Controls.Add(Me.TableLayoutPanel2)
        Me.PanelNotes.Location = New System.Drawing.Point(0, 346)
        Me.PanelNotes.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelNotes.Name = "PanelNotes"
        Me.PanelNotes.Size = New System.Drawing.Size(378, 71)
        Me.PanelNotes.TabIndex = 16
        Me.PanelNotes.TabStop = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.PanelTableInternalNotes, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.PanelNotesCell00, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 71.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(378, 71)
        Me.TableLayoutPanel2.TabIndex = 15
        '
        'PanelTableInternalNotes
        '
        Me.PanelTableInternalNotes.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PanelTableInternalNotes.Controls.Add(Me.TextBoxInternalNotes)
        Me.PanelTableInternalNotes.Controls.Add(Me.LabelInternalNotes)
        Me.PanelTableInternalNotes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelTableInternalNotes.Location = New System.Drawing.Point(192, 3)
        Me.PanelTableInternalNotes.Name = "PanelTableInternalNotes"
        Me.PanelTableInternalNotes.Size = New System.Drawing.Size(183, 65)
        Me.PanelTableInternalNotes.TabIndex = 18
        '
        'TextBoxInternalNotes
        '
        Me.TextBoxInternalNotes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxInternalNotes.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxInternalNotes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TextBoxInternalNotes.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxInternalNotes.Location = New System.Drawing.Point(1, 16)
        Me.TextBoxInternalNotes.MaxLength = 4096
        Me.TextBoxInternalNotes.Multiline = True
        Me.TextBoxInternalNotes.Name = "TextBoxInternalNotes"
        Me.TextBoxInternalNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBoxInternalNotes.Size = New System.Drawing.Size(180, 40)
        Me.TextBoxInternalNotes.TabIndex = 19
        '
        'LabelInternalNotes
        '
        Me.LabelInternalNotes.AutoSize = True
        Me.LabelInternalNotes.Location = New System.Drawing.Point(-2, 0)
        Me.LabelInternalNotes.Name = "LabelInternalNotes"
        Me.LabelInternalNotes.Size = New System.Drawing.Size(159, 13)
        Me.LabelInternalNotes.TabIndex = 26
        Me.LabelInternalNotes.Text = "Internal Notes - Office Use Only:"
        '
        'PanelNotesCell00
        '
        Me.PanelNotesCell00.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PanelNotesCell00.Controls.Add(Me.txtNotes)
        Me.PanelNotesCell00.Controls.Add(Me.LabelNotes)
        Me.PanelNotesCell00.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelNotesCell00.Location = New System.Drawing.Point(3, 3)
        Me.PanelNotesCell00.Name = "PanelNotesCell00"
        Me.PanelNotesCell00.Size = New System.Drawing.Size(183, 65)
        Me.PanelNotesCell00.TabIndex = 16
        '
        'txtNotes
        '
        Me.txtNotes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNotes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtNotes.Location = New System.Drawing.Point(3, 16)
        Me.txtNotes.MaxLength = 4096
        Me.txtNotes.Multiline = True
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtNotes.Size = New System.Drawing.Size(177, 40)
        Me.txtNotes.TabIndex = 17
        '
        'LabelNotes
        '
        Me.LabelNotes.AutoSize = True
        Me.LabelNotes.Location = New System.Drawing.Point(0, 0)
        Me.LabelNotes.Name = "LabelNotes"
        Me.LabelNotes.Size = New System.Drawing.Size(38, 13)
        Me.LabelNotes.TabIndex = 14
        Me.LabelNotes.Text = "Notes:"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.txtFileNumber, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.MortgageAmountTextBox, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtConsideration, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label50, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label13, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label12, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 262)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 16.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(367, 41)
        Me.TableLayoutPanel1.TabIndex = 3
        '
        'txtFileNumber
        '
        Me.txtFileNumber.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtFileNumber.Location = New System.Drawing.Point(3, 19)
        Me.txtFileNumber.MaxLength = 20
        Me.txtFileNumber.Name = "txtFileNumber"
        Me.txtFileNumber.Size = New System.Drawing.Size(114, 21)
        Me.txtFileNumber.TabIndex = 9
        '
        'MortgageAmountTextBox
        '
        Me.MortgageAmountTextBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.MortgageAmountTextBox.Location = New System.Drawing.Point(246, 19)
        Me.MortgageAmountTextBox.MaxLength = 20
        Me.MortgageAmountTextBox.Name = "MortgageAmountTextBox"
        Me.MortgageAmountTextBox.Size = New System.Drawing.Size(118, 21)
        Me.MortgageAmountTextBox.TabIndex = 12
        '
        'txtConsideration
        '
        Me.txtConsideration.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtConsideration.Location = New System.Drawing.Point(123, 19)
        Me.txtConsideration.MaxLength = 20
        Me.txtConsideration.Name = "txtConsideration"
        Me.txtConsideration.Size = New System.Drawing.Size(117, 21)
        Me.txtConsideration.TabIndex = 11
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(243, 0)
        Me.Label50.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(94, 13)
        Me.Label50.TabIndex = 23
        Me.Label50.Text = "Mortgage Amount:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(120, 0)
        Me.Label13.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(74, 13)
        Me.Label13.TabIndex = 10
        Me.Label13.Text = "Consideration:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(0, 0)
        Me.Label12.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(66, 13)
        Me.Label12.TabIndex = 8
        Me.Label12.Text = "File Number:"
        '
        'ExpiratationDatePicker
        '
        Me.ExpiratationDatePicker.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ExpiratationDatePicker.Date = Nothing
        Me.ExpiratationDatePicker.DefaultDate = Nothing
        Me.ExpiratationDatePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExpiratationDatePicker.Location = New System.Drawing.Point(6, 323)
        Me.ExpiratationDatePicker.Name = "ExpiratationDatePicker"
        Me.ExpiratationDatePicker.Size = New System.Drawing.Size(114, 20)
        Me.ExpiratationDatePicker.TabIndex = 13
        '
        'txtDescription
        '
        Me.txtDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDescription.Location = New System.Drawing.Point(126, 323)
        Me.txtDescription.MaxLength = 40
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(241, 21)
        Me.txtDescription.TabIndex = 14
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(3, 306)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(82, 13)
        Me.Label51.TabIndex = 25
        Me.Label51.Text = "Expiration Date:"
        '
        'BookPageLayoutPanel
        '
        Me.BookPageLayoutPanel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.BookPageLayoutPanel.ColumnCount = 4
        Me.BookPageLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.BookPageLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.BookPageLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.BookPageLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.BookPageLayoutPanel.Controls.Add(Me.VolCertLabel, 1, 0)
        Me.BookPageLayoutPanel.Controls.Add(Me.VolCertTextBox, 1, 1)
        Me.BookPageLayoutPanel.Controls.Add(Me.txtPage, 3, 1)
        Me.BookPageLayoutPanel.Controls.Add(Me.PageLabel, 3, 0)
        Me.BookPageLayoutPanel.Controls.Add(Me.BookLabel, 2, 0)
        Me.BookPageLayoutPanel.Controls.Add(Me.txtBook, 2, 1)
        Me.BookPageLayoutPanel.Controls.Add(Me.txtReleasedBy, 0, 1)
        Me.BookPageLayoutPanel.Controls.Add(Me.Label9, 0, 0)
        Me.BookPageLayoutPanel.Location = New System.Drawing.Point(3, 217)
        Me.BookPageLayoutPanel.Name = "BookPageLayoutPanel"
        Me.BookPageLayoutPanel.RowCount = 3
        Me.BookPageLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 16.0!))
        Me.BookPageLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.BookPageLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.BookPageLayoutPanel.Size = New System.Drawing.Size(367, 40)
        Me.BookPageLayoutPanel.TabIndex = 2
        '
        'VolCertLabel
        '
        Me.VolCertLabel.AutoSize = True
        Me.VolCertLabel.Location = New System.Drawing.Point(120, 0)
        Me.VolCertLabel.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.VolCertLabel.Name = "VolCertLabel"
        Me.VolCertLabel.Size = New System.Drawing.Size(45, 13)
        Me.VolCertLabel.TabIndex = 24
        Me.VolCertLabel.Text = "Volume:"
        '
        'VolCertTextBox
        '
        Me.VolCertTextBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.VolCertTextBox.Location = New System.Drawing.Point(123, 19)
        Me.VolCertTextBox.MaxLength = 10
        Me.VolCertTextBox.Name = "VolCertTextBox"
        Me.VolCertTextBox.Size = New System.Drawing.Size(76, 21)
        Me.VolCertTextBox.TabIndex = 4
        '
        'txtPage
        '
        Me.txtPage.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtPage.Location = New System.Drawing.Point(287, 19)
        Me.txtPage.MaxLength = 10
        Me.txtPage.Name = "txtPage"
        Me.txtPage.Size = New System.Drawing.Size(77, 21)
        Me.txtPage.TabIndex = 7
        '
        'PageLabel
        '
        Me.PageLabel.AutoSize = True
        Me.PageLabel.Location = New System.Drawing.Point(284, 0)
        Me.PageLabel.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.PageLabel.Name = "PageLabel"
        Me.PageLabel.Size = New System.Drawing.Size(35, 13)
        Me.PageLabel.TabIndex = 6
        Me.PageLabel.Text = "Page:"
        '
        'BookLabel
        '
        Me.BookLabel.AutoSize = True
        Me.BookLabel.Location = New System.Drawing.Point(202, 0)
        Me.BookLabel.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.BookLabel.Name = "BookLabel"
        Me.BookLabel.Size = New System.Drawing.Size(35, 13)
        Me.BookLabel.TabIndex = 4
        Me.BookLabel.Text = "Book:"
        '
        'txtBook
        '
        Me.txtBook.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtBook.Location = New System.Drawing.Point(205, 19)
        Me.txtBook.MaxLength = 30
        Me.txtBook.Name = "txtBook"
        Me.txtBook.Size = New System.Drawing.Size(76, 21)
        Me.txtBook.TabIndex = 5
        '
        'txtReleasedBy
        '
        Me.txtReleasedBy.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtReleasedBy.Location = New System.Drawing.Point(3, 19)
        Me.txtReleasedBy.Name = "txtReleasedBy"
        Me.txtReleasedBy.ReadOnly = True
        Me.txtReleasedBy.Size = New System.Drawing.Size(114, 21)
        Me.txtReleasedBy.TabIndex = 3
        Me.txtReleasedBy.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label9.Location = New System.Drawing.Point(0, 0)
        Me.Label9.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(70, 13)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "Released By:"
        '
        'ValidatedDatePicker
        '
        Me.ValidatedDatePicker.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ValidatedDatePicker.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ValidatedDatePicker.Date = Nothing
        Me.ValidatedDatePicker.DefaultDate = Nothing
        Me.ValidatedDatePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValidatedDatePicker.Location = New System.Drawing.Point(282, 438)
        Me.ValidatedDatePicker.Name = "ValidatedDatePicker"
        Me.ValidatedDatePicker.Size = New System.Drawing.Size(86, 20)
        Me.ValidatedDatePicker.TabIndex = 25
        '
        'ReturnedDatePicker
        '
        Me.ReturnedDatePicker.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ReturnedDatePicker.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ReturnedDatePicker.Date = Nothing
        Me.ReturnedDatePicker.DefaultDate = Nothing
        Me.ReturnedDatePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReturnedDatePicker.Location = New System.Drawing.Point(192, 438)
        Me.ReturnedDatePicker.Name = "ReturnedDatePicker"
        Me.ReturnedDatePicker.Size = New System.Drawing.Size(86, 20)
        Me.ReturnedDatePicker.TabIndex = 24
        '
        'Label18
        '
        Me.Label18.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(280, 421)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(54, 13)
        Me.Label18.TabIndex = 21
        Me.Label18.Text = "Validated:"
        '
        'Label17
        '
        Me.Label17.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(189, 421)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(54, 13)
        Me.Label17.TabIndex = 19
        Me.Label17.Text = "Returned:"
        '
        'txtClasses
        '
        Me.txtClasses.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.txtClasses.Location = New System.Drawing.Point(6, 437)
        Me.txtClasses.Name = "txtClasses"
        Me.txtClasses.ReadOnly = True
        Me.txtClasses.Size = New System.Drawing.Size(153, 21)
        Me.txtClasses.TabIndex = 22
        '
        'btnMoreClasses
        '
        Me.btnMoreClasses.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMoreClasses.Location = New System.Drawing.Point(161, 436)
        Me.btnMoreClasses.Name = "btnMoreClasses"
        Me.btnMoreClasses.Size = New System.Drawing.Size(26, 22)
        Me.btnMoreClasses.TabIndex = 23
        Me.btnMoreClasses.Text = "..."
        Me.btnMoreClasses.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(3, 421)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(46, 13)
        Me.Label16.TabIndex = 16
        Me.Label16.Text = "Classes:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(123, 307)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(63, 13)
        Me.Label14.TabIndex = 12
        Me.Label14.Text = "Description:"
        '
        'pleGrantees
        '
        Me.pleGrantees.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pleGrantees.Caption = "Grantees"
        Me.pleGrantees.Enabled = False
        Me.pleGrantees.Location = New System.Drawing.Point(6, 110)
        Me.pleGrantees.Name = "pleGrantees"
        Me.pleGrantees.Size = New System.Drawing.Size(366, 101)
        Me.pleGrantees.TabIndex = 1
        Me.pleGrantees.UseAutoLookup = False
        '
        'pleGrantors
        '
        Me.pleGrantors.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pleGrantors.Caption = "Grantors"
        Me.pleGrantors.Enabled = False
        Me.pleGrantors.Location = New System.Drawing.Point(6, 3)
        Me.pleGrantors.Name = "pleGrantors"
        Me.pleGrantors.Size = New System.Drawing.Size(366, 101)
        Me.pleGrantors.TabIndex = 0
        Me.pleGrantors.UseAutoLookup = False
        '
        'tabBirth
        '
        Me.tabBirth.Appearance.PageClient.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.tabBirth.Appearance.PageClient.Options.UseFont = True
        Me.tabBirth.Controls.Add(Me.TextBoxBirthSuffix)
        Me.tabBirth.Controls.Add(Me.BirthLayoutPanel)
        Me.tabBirth.Controls.Add(Me.BirthCountyTextBox)
        Me.tabBirth.Controls.Add(Me.BirthCityTextBox)
        Me.tabBirth.Controls.Add(Me.BirthLastNameTextBox)
        Me.tabBirth.Controls.Add(Me.BirthMiddleNameTextBox)
        Me.tabBirth.Controls.Add(Me.BirthCopyVoidButton)
        Me.tabBirth.Controls.Add(Me.BirthCopyEditButton)
        Me.tabBirth.Controls.Add(Me.BirthCopyAddButton)
        Me.tabBirth.Controls.Add(Me.BirthCopyDisplayLabel)
        Me.tabBirth.Controls.Add(Me.BirthCopiesListView)
        Me.tabBirth.Controls.Add(Me.Label41)
        Me.tabBirth.Controls.Add(Me.BirthNotesTextBox)
        Me.tabBirth.Controls.Add(Me.Label10)
        Me.tabBirth.Controls.Add(Me.BirthFathersNameTextBox)
        Me.tabBirth.Controls.Add(Me.BirthMothersNameTextBox)
        Me.tabBirth.Controls.Add(Me.BirthFirstNameTextBox)
        Me.tabBirth.Controls.Add(Me.Label37)
        Me.tabBirth.Controls.Add(Me.Label36)
        Me.tabBirth.Controls.Add(Me.Label26)
        Me.tabBirth.Controls.Add(Me.Panel2)
        Me.tabBirth.Controls.Add(Me.BirthDatePicker)
        Me.tabBirth.Controls.Add(Me.Label20)
        Me.tabBirth.Controls.Add(Me.Label35)
        Me.tabBirth.Controls.Add(Me.Label34)
        Me.tabBirth.Controls.Add(Me.Label47)
        Me.tabBirth.Controls.Add(Me.Label42)
        Me.tabBirth.Controls.Add(Me.Label19)
        Me.tabBirth.Controls.Add(Me.Label56)
        Me.tabBirth.Name = "tabBirth"
        Me.tabBirth.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.tabBirth.PageVisible = False
        Me.tabBirth.Size = New System.Drawing.Size(378, 462)
        Me.tabBirth.TabStop = True
        Me.tabBirth.Text = "Birth"
        '
        'TextBoxBirthSuffix
        '
        Me.TextBoxBirthSuffix.Location = New System.Drawing.Point(321, 20)
        Me.TextBoxBirthSuffix.MaxLength = 25
        Me.TextBoxBirthSuffix.Name = "TextBoxBirthSuffix"
        Me.TextBoxBirthSuffix.Size = New System.Drawing.Size(42, 21)
        Me.TextBoxBirthSuffix.TabIndex = 4
        '
        'BirthLayoutPanel
        '
        Me.BirthLayoutPanel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.BirthLayoutPanel.ColumnCount = 3
        Me.BirthLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.BirthLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.BirthLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.BirthLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.BirthLayoutPanel.Controls.Add(Me.BirthVolCertLabel, 0, 0)
        Me.BirthLayoutPanel.Controls.Add(Me.BirthVolCertTextBox, 0, 1)
        Me.BirthLayoutPanel.Controls.Add(Me.BirthPageTextBox, 2, 1)
        Me.BirthLayoutPanel.Controls.Add(Me.BirthPageLabel, 2, 0)
        Me.BirthLayoutPanel.Controls.Add(Me.BirthBookLabel, 1, 0)
        Me.BirthLayoutPanel.Controls.Add(Me.BirthBookTextBox, 1, 1)
        Me.BirthLayoutPanel.Location = New System.Drawing.Point(6, 131)
        Me.BirthLayoutPanel.Name = "BirthLayoutPanel"
        Me.BirthLayoutPanel.RowCount = 3
        Me.BirthLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 16.0!))
        Me.BirthLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.BirthLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.BirthLayoutPanel.Size = New System.Drawing.Size(359, 40)
        Me.BirthLayoutPanel.TabIndex = 11
        '
        'BirthVolCertLabel
        '
        Me.BirthVolCertLabel.AutoSize = True
        Me.BirthVolCertLabel.Location = New System.Drawing.Point(0, 0)
        Me.BirthVolCertLabel.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.BirthVolCertLabel.Name = "BirthVolCertLabel"
        Me.BirthVolCertLabel.Size = New System.Drawing.Size(45, 13)
        Me.BirthVolCertLabel.TabIndex = 24
        Me.BirthVolCertLabel.Text = "Volume:"
        '
        'BirthVolCertTextBox
        '
        Me.BirthVolCertTextBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.BirthVolCertTextBox.Location = New System.Drawing.Point(3, 16)
        Me.BirthVolCertTextBox.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.BirthVolCertTextBox.MaxLength = 10
        Me.BirthVolCertTextBox.Name = "BirthVolCertTextBox"
        Me.BirthVolCertTextBox.Size = New System.Drawing.Size(113, 21)
        Me.BirthVolCertTextBox.TabIndex = 4
        '
        'BirthPageTextBox
        '
        Me.BirthPageTextBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.BirthPageTextBox.Location = New System.Drawing.Point(241, 16)
        Me.BirthPageTextBox.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.BirthPageTextBox.MaxLength = 10
        Me.BirthPageTextBox.Name = "BirthPageTextBox"
        Me.BirthPageTextBox.Size = New System.Drawing.Size(118, 21)
        Me.BirthPageTextBox.TabIndex = 7
        '
        'BirthPageLabel
        '
        Me.BirthPageLabel.AutoSize = True
        Me.BirthPageLabel.Location = New System.Drawing.Point(238, 0)
        Me.BirthPageLabel.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.BirthPageLabel.Name = "BirthPageLabel"
        Me.BirthPageLabel.Size = New System.Drawing.Size(35, 13)
        Me.BirthPageLabel.TabIndex = 6
        Me.BirthPageLabel.Text = "Page:"
        '
        'BirthBookLabel
        '
        Me.BirthBookLabel.AutoSize = True
        Me.BirthBookLabel.Location = New System.Drawing.Point(119, 0)
        Me.BirthBookLabel.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.BirthBookLabel.Name = "BirthBookLabel"
        Me.BirthBookLabel.Size = New System.Drawing.Size(35, 13)
        Me.BirthBookLabel.TabIndex = 4
        Me.BirthBookLabel.Text = "Book:"
        '
        'BirthBookTextBox
        '
        Me.BirthBookTextBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.BirthBookTextBox.Location = New System.Drawing.Point(122, 16)
        Me.BirthBookTextBox.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.BirthBookTextBox.MaxLength = 30
        Me.BirthBookTextBox.Name = "BirthBookTextBox"
        Me.BirthBookTextBox.Size = New System.Drawing.Size(113, 21)
        Me.BirthBookTextBox.TabIndex = 5
        '
        'BirthCountyTextBox
        '
        Me.BirthCountyTextBox.Location = New System.Drawing.Point(134, 104)
        Me.BirthCountyTextBox.MaxLength = 50
        Me.BirthCountyTextBox.Name = "BirthCountyTextBox"
        Me.BirthCountyTextBox.Size = New System.Drawing.Size(122, 21)
        Me.BirthCountyTextBox.TabIndex = 9
        '
        'BirthCityTextBox
        '
        Me.BirthCityTextBox.Location = New System.Drawing.Point(6, 104)
        Me.BirthCityTextBox.MaxLength = 50
        Me.BirthCityTextBox.Name = "BirthCityTextBox"
        Me.BirthCityTextBox.Size = New System.Drawing.Size(122, 21)
        Me.BirthCityTextBox.TabIndex = 8
        '
        'BirthLastNameTextBox
        '
        Me.BirthLastNameTextBox.Location = New System.Drawing.Point(216, 20)
        Me.BirthLastNameTextBox.MaxLength = 50
        Me.BirthLastNameTextBox.Name = "BirthLastNameTextBox"
        Me.BirthLastNameTextBox.Size = New System.Drawing.Size(100, 21)
        Me.BirthLastNameTextBox.TabIndex = 3
        '
        'BirthMiddleNameTextBox
        '
        Me.BirthMiddleNameTextBox.Location = New System.Drawing.Point(111, 20)
        Me.BirthMiddleNameTextBox.MaxLength = 50
        Me.BirthMiddleNameTextBox.Name = "BirthMiddleNameTextBox"
        Me.BirthMiddleNameTextBox.Size = New System.Drawing.Size(100, 21)
        Me.BirthMiddleNameTextBox.TabIndex = 2
        '
        'BirthCopyVoidButton
        '
        Me.BirthCopyVoidButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BirthCopyVoidButton.Appearance.Options.UseTextOptions = True
        Me.BirthCopyVoidButton.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.BirthCopyVoidButton.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.BirthCopyVoidButton.Image = CType(resources.GetObject("BirthCopyVoidButton.Image"), System.Drawing.Image)
        Me.BirthCopyVoidButton.Location = New System.Drawing.Point(313, 435)
        Me.BirthCopyVoidButton.Name = "BirthCopyVoidButton"
        Me.BirthCopyVoidButton.Size = New System.Drawing.Size(52, 23)
        Me.BirthCopyVoidButton.TabIndex = 16
        Me.BirthCopyVoidButton.Text = "Void"
        '
        'BirthCopyEditButton
        '
        Me.BirthCopyEditButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BirthCopyEditButton.Appearance.Options.UseTextOptions = True
        Me.BirthCopyEditButton.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.BirthCopyEditButton.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.BirthCopyEditButton.Image = CType(resources.GetObject("BirthCopyEditButton.Image"), System.Drawing.Image)
        Me.BirthCopyEditButton.Location = New System.Drawing.Point(259, 435)
        Me.BirthCopyEditButton.Name = "BirthCopyEditButton"
        Me.BirthCopyEditButton.Size = New System.Drawing.Size(48, 23)
        Me.BirthCopyEditButton.TabIndex = 15
        Me.BirthCopyEditButton.Text = "Edit"
        '
        'BirthCopyAddButton
        '
        Me.BirthCopyAddButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BirthCopyAddButton.Appearance.Options.UseTextOptions = True
        Me.BirthCopyAddButton.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.BirthCopyAddButton.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.BirthCopyAddButton.Image = CType(resources.GetObject("BirthCopyAddButton.Image"), System.Drawing.Image)
        Me.BirthCopyAddButton.Location = New System.Drawing.Point(205, 435)
        Me.BirthCopyAddButton.Name = "BirthCopyAddButton"
        Me.BirthCopyAddButton.Size = New System.Drawing.Size(48, 23)
        Me.BirthCopyAddButton.TabIndex = 14
        Me.BirthCopyAddButton.Text = "Add"
        '
        'BirthCopyDisplayLabel
        '
        Me.BirthCopyDisplayLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BirthCopyDisplayLabel.AutoSize = True
        Me.BirthCopyDisplayLabel.Location = New System.Drawing.Point(6, 435)
        Me.BirthCopyDisplayLabel.Name = "BirthCopyDisplayLabel"
        Me.BirthCopyDisplayLabel.Size = New System.Drawing.Size(0, 13)
        Me.BirthCopyDisplayLabel.TabIndex = 29
        '
        'BirthCopiesListView
        '
        Me.BirthCopiesListView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BirthCopiesListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2, Me.ColumnHeader7, Me.ColumnHeader3, Me.ColumnHeader6, Me.ColumnHeader14, Me.ColumnHeader15, Me.ColumnHeader16})
        Me.BirthCopiesListView.FullRowSelect = True
        Me.BirthCopiesListView.GridLines = True
        Me.BirthCopiesListView.HideSelection = False
        Me.BirthCopiesListView.Location = New System.Drawing.Point(9, 245)
        Me.BirthCopiesListView.MultiSelect = False
        Me.BirthCopiesListView.Name = "BirthCopiesListView"
        Me.BirthCopiesListView.Size = New System.Drawing.Size(356, 187)
        Me.BirthCopiesListView.TabIndex = 13
        Me.BirthCopiesListView.UseCompatibleStateImageBehavior = False
        Me.BirthCopiesListView.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Copy Date"
        Me.ColumnHeader2.Width = 112
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Serial #"
        Me.ColumnHeader7.Width = 80
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Issued To"
        Me.ColumnHeader3.Width = 107
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Relationship"
        Me.ColumnHeader6.Width = 107
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "Void Reason"
        Me.ColumnHeader14.Width = 140
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "Workstation"
        Me.ColumnHeader15.Width = 70
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "Issued By User"
        Me.ColumnHeader16.Width = 80
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(6, 229)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(105, 13)
        Me.Label41.TabIndex = 28
        Me.Label41.Text = "Printed Copy History:"
        '
        'BirthNotesTextBox
        '
        Me.BirthNotesTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.BirthNotesTextBox.Location = New System.Drawing.Point(6, 190)
        Me.BirthNotesTextBox.MaxLength = 4096
        Me.BirthNotesTextBox.Multiline = True
        Me.BirthNotesTextBox.Name = "BirthNotesTextBox"
        Me.BirthNotesTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.BirthNotesTextBox.Size = New System.Drawing.Size(357, 34)
        Me.BirthNotesTextBox.TabIndex = 12
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 174)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(89, 13)
        Me.Label10.TabIndex = 26
        Me.Label10.Text = "Notes or Notices:"
        '
        'BirthFathersNameTextBox
        '
        Me.BirthFathersNameTextBox.Location = New System.Drawing.Point(234, 62)
        Me.BirthFathersNameTextBox.MaxLength = 100
        Me.BirthFathersNameTextBox.Name = "BirthFathersNameTextBox"
        Me.BirthFathersNameTextBox.Size = New System.Drawing.Size(129, 21)
        Me.BirthFathersNameTextBox.TabIndex = 7
        '
        'BirthMothersNameTextBox
        '
        Me.BirthMothersNameTextBox.Location = New System.Drawing.Point(100, 62)
        Me.BirthMothersNameTextBox.MaxLength = 100
        Me.BirthMothersNameTextBox.Name = "BirthMothersNameTextBox"
        Me.BirthMothersNameTextBox.Size = New System.Drawing.Size(129, 21)
        Me.BirthMothersNameTextBox.TabIndex = 6
        '
        'BirthFirstNameTextBox
        '
        Me.BirthFirstNameTextBox.Location = New System.Drawing.Point(6, 20)
        Me.BirthFirstNameTextBox.MaxLength = 50
        Me.BirthFirstNameTextBox.Name = "BirthFirstNameTextBox"
        Me.BirthFirstNameTextBox.Size = New System.Drawing.Size(100, 21)
        Me.BirthFirstNameTextBox.TabIndex = 1
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(234, 46)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(78, 13)
        Me.Label37.TabIndex = 12
        Me.Label37.Text = "Father's Name:"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(100, 46)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(81, 13)
        Me.Label36.TabIndex = 10
        Me.Label36.Text = "Mother's Name:"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(266, 88)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(28, 13)
        Me.Label26.TabIndex = 6
        Me.Label26.Text = "Sex:"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.BirthMaleRadioButton)
        Me.Panel2.Controls.Add(Me.BirthFemaleRadioButton)
        Me.Panel2.Location = New System.Drawing.Point(249, 97)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(130, 33)
        Me.Panel2.TabIndex = 10
        Me.Panel2.TabStop = True
        '
        'BirthMaleRadioButton
        '
        Me.BirthMaleRadioButton.AutoSize = True
        Me.BirthMaleRadioButton.Location = New System.Drawing.Point(17, 7)
        Me.BirthMaleRadioButton.Name = "BirthMaleRadioButton"
        Me.BirthMaleRadioButton.Size = New System.Drawing.Size(48, 17)
        Me.BirthMaleRadioButton.TabIndex = 2
        Me.BirthMaleRadioButton.Text = "Male"
        Me.BirthMaleRadioButton.UseVisualStyleBackColor = True
        '
        'BirthFemaleRadioButton
        '
        Me.BirthFemaleRadioButton.AutoSize = True
        Me.BirthFemaleRadioButton.Location = New System.Drawing.Point(67, 7)
        Me.BirthFemaleRadioButton.Name = "BirthFemaleRadioButton"
        Me.BirthFemaleRadioButton.Size = New System.Drawing.Size(59, 17)
        Me.BirthFemaleRadioButton.TabIndex = 3
        Me.BirthFemaleRadioButton.Text = "Female"
        Me.BirthFemaleRadioButton.UseVisualStyleBackColor = True
        '
        'BirthDatePicker
        '
        Me.BirthDatePicker.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BirthDatePicker.Date = Nothing
        Me.BirthDatePicker.DefaultDate = Nothing
        Me.BirthDatePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BirthDatePicker.Location = New System.Drawing.Point(6, 62)
        Me.BirthDatePicker.Name = "BirthDatePicker"
        Me.BirthDatePicker.Size = New System.Drawing.Size(88, 20)
        Me.BirthDatePicker.TabIndex = 5
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(6, 46)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(57, 13)
        Me.Label20.TabIndex = 2
        Me.Label20.Text = "Birth Date:"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(134, 88)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(79, 13)
        Me.Label35.TabIndex = 8
        Me.Label35.Text = "County of Birth:"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(6, 88)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(63, 13)
        Me.Label34.TabIndex = 4
        Me.Label34.Text = "City of Birth:"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(216, 4)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(61, 13)
        Me.Label47.TabIndex = 32
        Me.Label47.Text = "Last Name:"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(111, 4)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(72, 13)
        Me.Label42.TabIndex = 30
        Me.Label42.Text = "Middle Name:"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(6, 4)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(60, 13)
        Me.Label19.TabIndex = 0
        Me.Label19.Text = "First Name:"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(321, 4)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(36, 13)
        Me.Label56.TabIndex = 34
        Me.Label56.Text = "Suffix:"
        '
        'tabDeath
        '
        Me.tabDeath.Appearance.PageClient.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.tabDeath.Appearance.PageClient.Options.UseFont = True
        Me.tabDeath.Controls.Add(Me.TextBoxDeathSuffix)
        Me.tabDeath.Controls.Add(Me.DeathBookPageLayoutPanel)
        Me.tabDeath.Controls.Add(Me.DeathBirthDatePicker)
        Me.tabDeath.Controls.Add(Me.DeathInformantTextBox)
        Me.tabDeath.Controls.Add(Me.DeathPlotTextBox)
        Me.tabDeath.Controls.Add(Me.Label40)
        Me.tabDeath.Controls.Add(Me.Label54)
        Me.tabDeath.Controls.Add(Me.Label55)
        Me.tabDeath.Controls.Add(Me.DeathCemeteryTextBox)
        Me.tabDeath.Controls.Add(Me.DeathPlaceOfDeathTextBox)
        Me.tabDeath.Controls.Add(Me.Label52)
        Me.tabDeath.Controls.Add(Me.Label53)
        Me.tabDeath.Controls.Add(Me.DeathFathersNameTextBox)
        Me.tabDeath.Controls.Add(Me.DeathLastNameTextBox)
        Me.tabDeath.Controls.Add(Me.DeathMiddleNameTextBox)
        Me.tabDeath.Controls.Add(Me.DeathFirstNameTextBox)
        Me.tabDeath.Controls.Add(Me.Label44)
        Me.tabDeath.Controls.Add(Me.Label48)
        Me.tabDeath.Controls.Add(Me.Label49)
        Me.tabDeath.Controls.Add(Me.Panel3)
        Me.tabDeath.Controls.Add(Me.DeathNotesTextBox)
        Me.tabDeath.Controls.Add(Me.Label11)
        Me.tabDeath.Controls.Add(Me.DeathSSNTextBox)
        Me.tabDeath.Controls.Add(Me.DeathMothersNameTextBox)
        Me.tabDeath.Controls.Add(Me.DeathDeathDatePicker)
        Me.tabDeath.Controls.Add(Me.Label46)
        Me.tabDeath.Controls.Add(Me.GroupBox4)
        Me.tabDeath.Controls.Add(Me.Label45)
        Me.tabDeath.Controls.Add(Me.Label38)
        Me.tabDeath.Controls.Add(Me.Label39)
        Me.tabDeath.Controls.Add(Me.Label43)
        Me.tabDeath.Controls.Add(Me.Label57)
        Me.tabDeath.Name = "tabDeath"
        Me.tabDeath.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.tabDeath.PageVisible = False
        Me.tabDeath.Size = New System.Drawing.Size(378, 462)
        Me.tabDeath.TabStop = True
        Me.tabDeath.Text = "Death"
        '
        'TextBoxDeathSuffix
        '
        Me.TextBoxDeathSuffix.Location = New System.Drawing.Point(321, 20)
        Me.TextBoxDeathSuffix.MaxLength = 25
        Me.TextBoxDeathSuffix.Name = "TextBoxDeathSuffix"
        Me.TextBoxDeathSuffix.Size = New System.Drawing.Size(42, 21)
        Me.TextBoxDeathSuffix.TabIndex = 3
        '
        'DeathBookPageLayoutPanel
        '
        Me.DeathBookPageLayoutPanel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.DeathBookPageLayoutPanel.ColumnCount = 3
        Me.DeathBookPageLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.DeathBookPageLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.DeathBookPageLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.DeathBookPageLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.DeathBookPageLayoutPanel.Controls.Add(Me.DeathVolCertLabel, 0, 0)
        Me.DeathBookPageLayoutPanel.Controls.Add(Me.DeathVolCertTextBox, 0, 1)
        Me.DeathBookPageLayoutPanel.Controls.Add(Me.DeathPageTextBox, 2, 1)
        Me.DeathBookPageLayoutPanel.Controls.Add(Me.DeathPageLabel, 2, 0)
        Me.DeathBookPageLayoutPanel.Controls.Add(Me.DeathBookLabel, 1, 0)
        Me.DeathBookPageLayoutPanel.Controls.Add(Me.DeathBookTextBox, 1, 1)
        Me.DeathBookPageLayoutPanel.Location = New System.Drawing.Point(6, 219)
        Me.DeathBookPageLayoutPanel.Name = "DeathBookPageLayoutPanel"
        Me.DeathBookPageLayoutPanel.RowCount = 3
        Me.DeathBookPageLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 16.0!))
        Me.DeathBookPageLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.DeathBookPageLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.DeathBookPageLayoutPanel.Size = New System.Drawing.Size(363, 40)
        Me.DeathBookPageLayoutPanel.TabIndex = 14
        '
        'DeathVolCertLabel
        '
        Me.DeathVolCertLabel.AutoSize = True
        Me.DeathVolCertLabel.Location = New System.Drawing.Point(0, 0)
        Me.DeathVolCertLabel.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.DeathVolCertLabel.Name = "DeathVolCertLabel"
        Me.DeathVolCertLabel.Size = New System.Drawing.Size(45, 13)
        Me.DeathVolCertLabel.TabIndex = 24
        Me.DeathVolCertLabel.Text = "Volume:"
        '
        'DeathVolCertTextBox
        '
        Me.DeathVolCertTextBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.DeathVolCertTextBox.Location = New System.Drawing.Point(3, 16)
        Me.DeathVolCertTextBox.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.DeathVolCertTextBox.MaxLength = 10
        Me.DeathVolCertTextBox.Name = "DeathVolCertTextBox"
        Me.DeathVolCertTextBox.Size = New System.Drawing.Size(115, 21)
        Me.DeathVolCertTextBox.TabIndex = 4
        '
        'DeathPageTextBox
        '
        Me.DeathPageTextBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.DeathPageTextBox.Location = New System.Drawing.Point(245, 16)
        Me.DeathPageTextBox.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.DeathPageTextBox.MaxLength = 10
        Me.DeathPageTextBox.Name = "DeathPageTextBox"
        Me.DeathPageTextBox.Size = New System.Drawing.Size(118, 21)
        Me.DeathPageTextBox.TabIndex = 7
        '
        'DeathPageLabel
        '
        Me.DeathPageLabel.AutoSize = True
        Me.DeathPageLabel.Location = New System.Drawing.Point(242, 0)
        Me.DeathPageLabel.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.DeathPageLabel.Name = "DeathPageLabel"
        Me.DeathPageLabel.Size = New System.Drawing.Size(35, 13)
        Me.DeathPageLabel.TabIndex = 6
        Me.DeathPageLabel.Text = "Page:"
        '
        'DeathBookLabel
        '
        Me.DeathBookLabel.AutoSize = True
        Me.DeathBookLabel.Location = New System.Drawing.Point(121, 0)
        Me.DeathBookLabel.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.DeathBookLabel.Name = "DeathBookLabel"
        Me.DeathBookLabel.Size = New System.Drawing.Size(35, 13)
        Me.DeathBookLabel.TabIndex = 4
        Me.DeathBookLabel.Text = "Book:"
        '
        'DeathBookTextBox
        '
        Me.DeathBookTextBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.DeathBookTextBox.Location = New System.Drawing.Point(124, 16)
        Me.DeathBookTextBox.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.DeathBookTextBox.MaxLength = 30
        Me.DeathBookTextBox.Name = "DeathBookTextBox"
        Me.DeathBookTextBox.Size = New System.Drawing.Size(115, 21)
        Me.DeathBookTextBox.TabIndex = 5
        '
        'DeathBirthDatePicker
        '
        Me.DeathBirthDatePicker.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.DeathBirthDatePicker.Date = Nothing
        Me.DeathBirthDatePicker.DefaultDate = Nothing
        Me.DeathBirthDatePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DeathBirthDatePicker.Location = New System.Drawing.Point(252, 62)
        Me.DeathBirthDatePicker.Name = "DeathBirthDatePicker"
        Me.DeathBirthDatePicker.Size = New System.Drawing.Size(115, 20)
        Me.DeathBirthDatePicker.TabIndex = 6
        '
        'DeathInformantTextBox
        '
        Me.DeathInformantTextBox.Location = New System.Drawing.Point(195, 150)
        Me.DeathInformantTextBox.MaxLength = 125
        Me.DeathInformantTextBox.Name = "DeathInformantTextBox"
        Me.DeathInformantTextBox.Size = New System.Drawing.Size(172, 21)
        Me.DeathInformantTextBox.TabIndex = 11
        '
        'DeathPlotTextBox
        '
        Me.DeathPlotTextBox.Location = New System.Drawing.Point(195, 193)
        Me.DeathPlotTextBox.MaxLength = 200
        Me.DeathPlotTextBox.Name = "DeathPlotTextBox"
        Me.DeathPlotTextBox.Size = New System.Drawing.Size(172, 21)
        Me.DeathPlotTextBox.TabIndex = 13
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(129, 46)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(28, 13)
        Me.Label40.TabIndex = 20
        Me.Label40.Text = "Sex:"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(195, 134)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(54, 13)
        Me.Label54.TabIndex = 46
        Me.Label54.Text = "Informant:"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(195, 177)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(28, 13)
        Me.Label55.TabIndex = 43
        Me.Label55.Text = "Plot:"
        '
        'DeathCemeteryTextBox
        '
        Me.DeathCemeteryTextBox.Location = New System.Drawing.Point(6, 193)
        Me.DeathCemeteryTextBox.MaxLength = 100
        Me.DeathCemeteryTextBox.Name = "DeathCemeteryTextBox"
        Me.DeathCemeteryTextBox.Size = New System.Drawing.Size(183, 21)
        Me.DeathCemeteryTextBox.TabIndex = 12
        '
        'DeathPlaceOfDeathTextBox
        '
        Me.DeathPlaceOfDeathTextBox.Location = New System.Drawing.Point(6, 150)
        Me.DeathPlaceOfDeathTextBox.MaxLength = 200
        Me.DeathPlaceOfDeathTextBox.Name = "DeathPlaceOfDeathTextBox"
        Me.DeathPlaceOfDeathTextBox.Size = New System.Drawing.Size(183, 21)
        Me.DeathPlaceOfDeathTextBox.TabIndex = 10
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(6, 177)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(54, 13)
        Me.Label52.TabIndex = 42
        Me.Label52.Text = "Cemetery:"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(6, 134)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(81, 13)
        Me.Label53.TabIndex = 39
        Me.Label53.Text = "Place of Death:"
        '
        'DeathFathersNameTextBox
        '
        Me.DeathFathersNameTextBox.Location = New System.Drawing.Point(234, 105)
        Me.DeathFathersNameTextBox.MaxLength = 100
        Me.DeathFathersNameTextBox.Name = "DeathFathersNameTextBox"
        Me.DeathFathersNameTextBox.Size = New System.Drawing.Size(133, 21)
        Me.DeathFathersNameTextBox.TabIndex = 9
        '
        'DeathLastNameTextBox
        '
        Me.DeathLastNameTextBox.Location = New System.Drawing.Point(216, 20)
        Me.DeathLastNameTextBox.MaxLength = 50
        Me.DeathLastNameTextBox.Name = "DeathLastNameTextBox"
        Me.DeathLastNameTextBox.Size = New System.Drawing.Size(100, 21)
        Me.DeathLastNameTextBox.TabIndex = 2
        '
        'DeathMiddleNameTextBox
        '
        Me.DeathMiddleNameTextBox.Location = New System.Drawing.Point(111, 20)
        Me.DeathMiddleNameTextBox.MaxLength = 50
        Me.DeathMiddleNameTextBox.Name = "DeathMiddleNameTextBox"
        Me.DeathMiddleNameTextBox.Size = New System.Drawing.Size(100, 21)
        Me.DeathMiddleNameTextBox.TabIndex = 1
        '
        'DeathFirstNameTextBox
        '
        Me.DeathFirstNameTextBox.Location = New System.Drawing.Point(6, 20)
        Me.DeathFirstNameTextBox.MaxLength = 50
        Me.DeathFirstNameTextBox.Name = "DeathFirstNameTextBox"
        Me.DeathFirstNameTextBox.Size = New System.Drawing.Size(100, 21)
        Me.DeathFirstNameTextBox.TabIndex = 0
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(216, 4)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(61, 13)
        Me.Label44.TabIndex = 38
        Me.Label44.Text = "Last Name:"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(111, 4)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(72, 13)
        Me.Label48.TabIndex = 36
        Me.Label48.Text = "Middle Name:"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(6, 4)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(60, 13)
        Me.Label49.TabIndex = 34
        Me.Label49.Text = "First Name:"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.DeathMaleRadioButton)
        Me.Panel3.Controls.Add(Me.DeathFemaleRadioButton)
        Me.Panel3.Location = New System.Drawing.Point(122, 53)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(124, 33)
        Me.Panel3.TabIndex = 5
        Me.Panel3.TabStop = True
        '
        'DeathMaleRadioButton
        '
        Me.DeathMaleRadioButton.AutoSize = True
        Me.DeathMaleRadioButton.Location = New System.Drawing.Point(11, 10)
        Me.DeathMaleRadioButton.Name = "DeathMaleRadioButton"
        Me.DeathMaleRadioButton.Size = New System.Drawing.Size(48, 17)
        Me.DeathMaleRadioButton.TabIndex = 0
        Me.DeathMaleRadioButton.Text = "Male"
        Me.DeathMaleRadioButton.UseVisualStyleBackColor = True
        '
        'DeathFemaleRadioButton
        '
        Me.DeathFemaleRadioButton.AutoSize = True
        Me.DeathFemaleRadioButton.Location = New System.Drawing.Point(62, 10)
        Me.DeathFemaleRadioButton.Name = "DeathFemaleRadioButton"
        Me.DeathFemaleRadioButton.Size = New System.Drawing.Size(59, 17)
        Me.DeathFemaleRadioButton.TabIndex = 1
        Me.DeathFemaleRadioButton.Text = "Female"
        Me.DeathFemaleRadioButton.UseVisualStyleBackColor = True
        '
        'DeathNotesTextBox
        '
        Me.DeathNotesTextBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DeathNotesTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.DeathNotesTextBox.Location = New System.Drawing.Point(9, 278)
        Me.DeathNotesTextBox.MaxLength = 4096
        Me.DeathNotesTextBox.Multiline = True
        Me.DeathNotesTextBox.Name = "DeathNotesTextBox"
        Me.DeathNotesTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DeathNotesTextBox.Size = New System.Drawing.Size(360, 57)
        Me.DeathNotesTextBox.TabIndex = 15
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 262)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(89, 13)
        Me.Label11.TabIndex = 28
        Me.Label11.Text = "Notes or Notices:"
        '
        'DeathSSNTextBox
        '
        Me.DeathSSNTextBox.Location = New System.Drawing.Point(6, 105)
        Me.DeathSSNTextBox.Mask = "000-00-0000"
        Me.DeathSSNTextBox.Name = "DeathSSNTextBox"
        Me.DeathSSNTextBox.Size = New System.Drawing.Size(78, 21)
        Me.DeathSSNTextBox.TabIndex = 7
        Me.DeathSSNTextBox.Tag = "lock"
        '
        'DeathMothersNameTextBox
        '
        Me.DeathMothersNameTextBox.Location = New System.Drawing.Point(90, 105)
        Me.DeathMothersNameTextBox.MaxLength = 100
        Me.DeathMothersNameTextBox.Name = "DeathMothersNameTextBox"
        Me.DeathMothersNameTextBox.Size = New System.Drawing.Size(138, 21)
        Me.DeathMothersNameTextBox.TabIndex = 8
        '
        'DeathDeathDatePicker
        '
        Me.DeathDeathDatePicker.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.DeathDeathDatePicker.Date = Nothing
    End Sub

#End Region

End Class
End Namespace
