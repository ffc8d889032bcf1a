Namespace BrateNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInstruments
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
        Me.ListViewInstruments = New System.Windows.Forms.ListView()
        Me.ButtonAdd = New System.Windows.Forms.Button()
        Me.ButtonEdit = New System.Windows.Forms.Button()
        Me.CheckBoxShowInactive = New System.Windows.Forms.CheckBox()
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.ColumnName = New System.Windows.Forms.ColumnHeader()
        Me.ColumnCode = New System.Windows.Forms.ColumnHeader()
        Me.SuspendLayout()
        '
        'ListViewInstruments
        '
        Me.ListViewInstruments.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnName, Me.ColumnCode})
        Me.ListViewInstruments.FullRowSelect = True
        Me.ListViewInstruments.HideSelection = False
        Me.ListViewInstruments.MultiSelect = False
        Me.ListViewInstruments.View = System.Windows.Forms.View.Details
        Me.ListViewInstruments.Location = New System.Drawing.Point(12, 12)
        Me.ListViewInstruments.Name = "ListViewInstruments"
        Me.ListViewInstruments.Size = New System.Drawing.Size(420, 340)
        Me.ListViewInstruments.TabIndex = 0
        '
        'ButtonAdd
        '
        Me.ButtonAdd.Location = New System.Drawing.Point(444, 12)
        Me.ButtonAdd.Name = "ButtonAdd"
        Me.ButtonAdd.Size = New System.Drawing.Size(75, 23)
        Me.ButtonAdd.TabIndex = 1
        Me.ButtonAdd.Text = "&Add"
        '
        'ButtonEdit
        '
        Me.ButtonEdit.Location = New System.Drawing.Point(444, 41)
        Me.ButtonEdit.Name = "ButtonEdit"
        Me.ButtonEdit.Size = New System.Drawing.Size(75, 23)
        Me.ButtonEdit.TabIndex = 2
        Me.ButtonEdit.Text = "&Edit"
        '
        'CheckBoxShowInactive
        '
        Me.CheckBoxShowInactive.AutoSize = True
        Me.CheckBoxShowInactive.Location = New System.Drawing.Point(12, 362)
        Me.CheckBoxShowInactive.Name = "CheckBoxShowInactive"
        Me.CheckBoxShowInactive.TabIndex = 3
        Me.CheckBoxShowInactive.Text = "Show inactive instrument types"
        '
        'ButtonClose
        '
        Me.ButtonClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonClose.Location = New System.Drawing.Point(444, 358)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(75, 23)
        Me.ButtonClose.TabIndex = 4
        Me.ButtonClose.Text = "Close"
        '
        'ColumnName
        '
        Me.ColumnName.Text = "Instrument Type"
        Me.ColumnName.Width = 300
        '
        'ColumnCode
        '
        Me.ColumnCode.Text = "Code"
        Me.ColumnCode.Width = 100
        '
        'frmInstruments
        '
        Me.CancelButton = Me.ButtonClose
        Me.ClientSize = New System.Drawing.Size(531, 393)
        Me.Controls.Add(Me.ListViewInstruments)
        Me.Controls.Add(Me.ButtonAdd)
        Me.Controls.Add(Me.ButtonEdit)
        Me.Controls.Add(Me.CheckBoxShowInactive)
        Me.Controls.Add(Me.ButtonClose)
        Me.Name = "frmInstruments"
        Me.Text = "Instrument Types"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ListViewInstruments As System.Windows.Forms.ListView
    Friend WithEvents ButtonAdd As System.Windows.Forms.Button
    Friend WithEvents ButtonEdit As System.Windows.Forms.Button
    Friend WithEvents CheckBoxShowInactive As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents ColumnName As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnCode As System.Windows.Forms.ColumnHeader
End Class
End Namespace
