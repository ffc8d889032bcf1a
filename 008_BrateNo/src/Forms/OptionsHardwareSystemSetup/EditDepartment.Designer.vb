Namespace BrateNo.Forms.OptionsHardwareSystemSetup
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditDepartment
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LabelName = New System.Windows.Forms.Label()
        Me.TextBoxName = New System.Windows.Forms.TextBox()
        Me.LabelCode = New System.Windows.Forms.Label()
        Me.TextBoxCode = New System.Windows.Forms.TextBox()
        Me.CheckBoxExportToiDoc = New System.Windows.Forms.CheckBox()
        Me.CheckBoxExportToDALDADEX = New System.Windows.Forms.CheckBox()
        Me.CheckBoxUseAutoNumbering = New System.Windows.Forms.CheckBox()
        Me.CheckBoxUseAutoNumberingForDirectIndexing = New System.Windows.Forms.CheckBox()
        Me.LabelFormat = New System.Windows.Forms.Label()
        Me.TextBoxFormat = New System.Windows.Forms.TextBox()
        Me.LabelNextIncremental = New System.Windows.Forms.Label()
        Me.TextBoxNextIncremental = New System.Windows.Forms.TextBox()
        Me.CheckBoxResetIncrementalAtStartOfYear = New System.Windows.Forms.CheckBox()
        Me.LabelInstruments = New System.Windows.Forms.Label()
        Me.CheckedListBoxInstruments = New System.Windows.Forms.CheckedListBox()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LabelName
        '
        Me.LabelName.AutoSize = True
        Me.LabelName.Location = New System.Drawing.Point(12, 15)
        Me.LabelName.Name = "LabelName"
        Me.LabelName.Text = "Name:"
        '
        'TextBoxName
        '
        Me.TextBoxName.Location = New System.Drawing.Point(130, 12)
        Me.TextBoxName.Name = "TextBoxName"
        Me.TextBoxName.Size = New System.Drawing.Size(250, 20)
        Me.TextBoxName.TabIndex = 0
        '
        'LabelCode
        '
        Me.LabelCode.AutoSize = True
        Me.LabelCode.Location = New System.Drawing.Point(12, 41)
        Me.LabelCode.Name = "LabelCode"
        Me.LabelCode.Text = "Code:"
        '
        'TextBoxCode
        '
        Me.TextBoxCode.Location = New System.Drawing.Point(130, 38)
        Me.TextBoxCode.Name = "TextBoxCode"
        Me.TextBoxCode.Size = New System.Drawing.Size(80, 20)
        Me.TextBoxCode.TabIndex = 1
        '
        'CheckBoxExportToiDoc
        '
        Me.CheckBoxExportToiDoc.AutoSize = True
        Me.CheckBoxExportToiDoc.Location = New System.Drawing.Point(130, 64)
        Me.CheckBoxExportToiDoc.Name = "CheckBoxExportToiDoc"
        Me.CheckBoxExportToiDoc.TabIndex = 2
        Me.CheckBoxExportToiDoc.Text = "Export to iDoc"
        '
        'CheckBoxExportToDALDADEX
        '
        Me.CheckBoxExportToDALDADEX.AutoSize = True
        Me.CheckBoxExportToDALDADEX.Location = New System.Drawing.Point(130, 87)
        Me.CheckBoxExportToDALDADEX.Name = "CheckBoxExportToDALDADEX"
        Me.CheckBoxExportToDALDADEX.TabIndex = 3
        Me.CheckBoxExportToDALDADEX.Text = "Export to DALDADEX"
        '
        'CheckBoxUseAutoNumbering
        '
        Me.CheckBoxUseAutoNumbering.AutoSize = True
        Me.CheckBoxUseAutoNumbering.Location = New System.Drawing.Point(130, 110)
        Me.CheckBoxUseAutoNumbering.Name = "CheckBoxUseAutoNumbering"
        Me.CheckBoxUseAutoNumbering.TabIndex = 4
        Me.CheckBoxUseAutoNumbering.Text = "Use auto numbering"
        '
        'CheckBoxUseAutoNumberingForDirectIndexing
        '
        Me.CheckBoxUseAutoNumberingForDirectIndexing.AutoSize = True
        Me.CheckBoxUseAutoNumberingForDirectIndexing.Location = New System.Drawing.Point(130, 133)
        Me.CheckBoxUseAutoNumberingForDirectIndexing.Name = "CheckBoxUseAutoNumberingForDirectIndexing"
        Me.CheckBoxUseAutoNumberingForDirectIndexing.TabIndex = 5
        Me.CheckBoxUseAutoNumberingForDirectIndexing.Text = "Use auto numbering for direct indexing"
        '
        'LabelFormat
        '
        Me.LabelFormat.AutoSize = True
        Me.LabelFormat.Location = New System.Drawing.Point(12, 159)
        Me.LabelFormat.Name = "LabelFormat"
        Me.LabelFormat.Text = "Document # format:"
        '
        'TextBoxFormat
        '
        Me.TextBoxFormat.Location = New System.Drawing.Point(130, 156)
        Me.TextBoxFormat.Name = "TextBoxFormat"
        Me.TextBoxFormat.Size = New System.Drawing.Size(250, 20)
        Me.TextBoxFormat.TabIndex = 6
        '
        'LabelNextIncremental
        '
        Me.LabelNextIncremental.AutoSize = True
        Me.LabelNextIncremental.Location = New System.Drawing.Point(12, 185)
        Me.LabelNextIncremental.Name = "LabelNextIncremental"
        Me.LabelNextIncremental.Text = "Next incremental:"
        '
        'TextBoxNextIncremental
        '
        Me.TextBoxNextIncremental.Location = New System.Drawing.Point(130, 182)
        Me.TextBoxNextIncremental.Name = "TextBoxNextIncremental"
        Me.TextBoxNextIncremental.Size = New System.Drawing.Size(80, 20)
        Me.TextBoxNextIncremental.TabIndex = 7
        '
        'CheckBoxResetIncrementalAtStartOfYear
        '
        Me.CheckBoxResetIncrementalAtStartOfYear.AutoSize = True
        Me.CheckBoxResetIncrementalAtStartOfYear.Location = New System.Drawing.Point(130, 208)
        Me.CheckBoxResetIncrementalAtStartOfYear.Name = "CheckBoxResetIncrementalAtStartOfYear"
        Me.CheckBoxResetIncrementalAtStartOfYear.TabIndex = 8
        Me.CheckBoxResetIncrementalAtStartOfYear.Text = "Reset incremental at the start of the year"
        '
        'LabelInstruments
        '
        Me.LabelInstruments.AutoSize = True
        Me.LabelInstruments.Location = New System.Drawing.Point(12, 234)
        Me.LabelInstruments.Name = "LabelInstruments"
        Me.LabelInstruments.Text = "Instruments:"
        '
        'CheckedListBoxInstruments
        '
        Me.CheckedListBoxInstruments.CheckOnClick = True
        Me.CheckedListBoxInstruments.Location = New System.Drawing.Point(130, 234)
        Me.CheckedListBoxInstruments.Name = "CheckedListBoxInstruments"
        Me.CheckedListBoxInstruments.Size = New System.Drawing.Size(250, 154)
        Me.CheckedListBoxInstruments.TabIndex = 9
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(224, 400)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.TabIndex = 10
        Me.ButtonOK.Text = "OK"
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(305, 400)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 11
        Me.ButtonCancel.Text = "Cancel"
        '
        'EditDepartment
        '
        Me.AcceptButton = Me.ButtonOK
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(394, 435)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.LabelName, Me.TextBoxName, Me.LabelCode, Me.TextBoxCode, Me.CheckBoxExportToiDoc, Me.CheckBoxExportToDALDADEX, Me.CheckBoxUseAutoNumbering, Me.CheckBoxUseAutoNumberingForDirectIndexing, Me.LabelFormat, Me.TextBoxFormat, Me.LabelNextIncremental, Me.TextBoxNextIncremental, Me.CheckBoxResetIncrementalAtStartOfYear, Me.LabelInstruments, Me.CheckedListBoxInstruments, Me.ButtonOK, Me.ButtonCancel})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EditDepartment"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelName As System.Windows.Forms.Label
    Friend WithEvents TextBoxName As System.Windows.Forms.TextBox
    Friend WithEvents LabelCode As System.Windows.Forms.Label
    Friend WithEvents TextBoxCode As System.Windows.Forms.TextBox
    Friend WithEvents CheckBoxExportToiDoc As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxExportToDALDADEX As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxUseAutoNumbering As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxUseAutoNumberingForDirectIndexing As System.Windows.Forms.CheckBox
    Friend WithEvents LabelFormat As System.Windows.Forms.Label
    Friend WithEvents TextBoxFormat As System.Windows.Forms.TextBox
    Friend WithEvents LabelNextIncremental As System.Windows.Forms.Label
    Friend WithEvents TextBoxNextIncremental As System.Windows.Forms.TextBox
    Friend WithEvents CheckBoxResetIncrementalAtStartOfYear As System.Windows.Forms.CheckBox
    Friend WithEvents LabelInstruments As System.Windows.Forms.Label
    Friend WithEvents CheckedListBoxInstruments As System.Windows.Forms.CheckedListBox
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
End Class
End Namespace
