Namespace BrateNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class eRecordingLookupEditorControl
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(eRecordingLookupEditorControl))
    Me.Panel1 = New System.Windows.Forms.Panel()
    Me.btnMoveUp = New System.Windows.Forms.Button()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.Panel2 = New System.Windows.Forms.Panel()
    Me.btnDisable = New System.Windows.Forms.Button()
    Me.btnEdit = New System.Windows.Forms.Button()
    Me.btnAdd = New System.Windows.Forms.Button()
    Me.lvwLookupValues = New System.Windows.Forms.ListView()
    Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
    Me.btnMoveDown = New System.Windows.Forms.Button()
    Me.RejectionBindingSource = New System.Windows.Forms.BindingSource(Me.components)
    Me.Panel1.SuspendLayout()
    Me.Panel2.SuspendLayout()
    CType(Me.RejectionBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'Panel1
    '
    Me.Panel1.Controls.Add(Me.btnMoveDown)
    Me.Panel1.Controls.Add(Me.btnMoveUp)
    Me.Panel1.Controls.Add(Me.Label1)
    Me.Panel1.Location = New System.Drawing.Point(3, 5)
    Me.Panel1.Name = "Panel1"
    Me.Panel1.Size = New System.Drawing.Size(438, 21)
    Me.Panel1.TabIndex = 0
    '
    'btnMoveUp
    '
    Me.btnMoveUp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.btnMoveUp.Image = CType(resources.GetObject("btnMoveUp.Image"), System.Drawing.Image)
    Me.btnMoveUp.Location = New System.Drawing.Point(382, 2)
    Me.btnMoveUp.Name = "btnMoveUp"
    Me.btnMoveUp.Size = New System.Drawing.Size(22, 18)
    Me.btnMoveUp.TabIndex = 3
    Me.btnMoveUp.UseVisualStyleBackColor = True
    Me.btnMoveUp.Visible = False
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Location = New System.Drawing.Point(1, 3)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(188, 13)
    Me.Label1.TabIndex = 0
    Me.Label1.Text = "Manage lookup values for eRecording"
    '
    'Panel2
    '
    Me.Panel2.Controls.Add(Me.btnDisable)
    Me.Panel2.Controls.Add(Me.btnEdit)
    Me.Panel2.Controls.Add(Me.btnAdd)
    Me.Panel2.Location = New System.Drawing.Point(3, 140)
    Me.Panel2.Name = "Panel2"
    Me.Panel2.Size = New System.Drawing.Size(441, 28)
    Me.Panel2.TabIndex = 1
    '
    'btnDisable
    '
    Me.btnDisable.Enabled = False
    Me.btnDisable.Location = New System.Drawing.Point(363, 2)
    Me.btnDisable.Name = "btnDisable"
    Me.btnDisable.Size = New System.Drawing.Size(75, 23)
    Me.btnDisable.TabIndex = 2
    Me.btnDisable.Text = "Disable"
    Me.btnDisable.UseVisualStyleBackColor = True
    '
    'btnEdit
    '
    Me.btnEdit.Enabled = False
    Me.btnEdit.Location = New System.Drawing.Point(87, 3)
    Me.btnEdit.Name = "btnEdit"
    Me.btnEdit.Size = New System.Drawing.Size(75, 23)
    Me.btnEdit.TabIndex = 1
    Me.btnEdit.Text = "Edit..."
    Me.btnEdit.UseVisualStyleBackColor = True
    Me.btnEdit.Visible = False
    '
    'btnAdd
    '
    Me.btnAdd.Location = New System.Drawing.Point(282, 2)
    Me.btnAdd.Name = "btnAdd"
    Me.btnAdd.Size = New System.Drawing.Size(75, 23)
    Me.btnAdd.TabIndex = 0
    Me.btnAdd.Text = "Add..."
    Me.btnAdd.UseVisualStyleBackColor = True
    '
    'lvwLookupValues
    '
    Me.lvwLookupValues.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
    Me.lvwLookupValues.FullRowSelect = True
    Me.lvwLookupValues.HideSelection = False
    Me.lvwLookupValues.Location = New System.Drawing.Point(5, 27)
    Me.lvwLookupValues.Name = "lvwLookupValues"
    Me.lvwLookupValues.ShowGroups = False
    Me.lvwLookupValues.Size = New System.Drawing.Size(439, 110)
    Me.lvwLookupValues.TabIndex = 2
    Me.lvwLookupValues.UseCompatibleStateImageBehavior = False
    Me.lvwLookupValues.View = System.Windows.Forms.View.Details
    '
    'ColumnHeader1
    '
    Me.ColumnHeader1.Text = "Reason"
    Me.ColumnHeader1.Width = 404
    '
    'btnMoveDown
    '
    Me.btnMoveDown.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.btnMoveDown.Image = CType(resources.GetObject("btnMoveDown.Image"), System.Drawing.Image)
    Me.btnMoveDown.Location = New System.Drawing.Point(410, 2)
    Me.btnMoveDown.Name = "btnMoveDown"
    Me.btnMoveDown.Size = New System.Drawing.Size(22, 18)
    Me.btnMoveDown.TabIndex = 3
    Me.btnMoveDown.UseVisualStyleBackColor = True
    Me.btnMoveDown.Visible = False
    '
    'RejectionBindingSource
    '
    Me.RejectionBindingSource.DataSource = GetType(ERecordingModule.IRecordingError)
    '
    'eRecordingLookupEditorControl
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.Color.Transparent
    Me.Controls.Add(Me.lvwLookupValues)
    Me.Controls.Add(Me.Panel2)
    Me.Controls.Add(Me.Panel1)
    Me.Name = "eRecordingLookupEditorControl"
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
  Friend WithEvents lvwLookupValues As System.Windows.Forms.ListView
  Friend WithEvents btnAdd As System.Windows.Forms.Button
  Friend WithEvents btnDisable As System.Windows.Forms.Button
  Friend WithEvents btnEdit As System.Windows.Forms.Button
  Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
  Friend WithEvents RejectionBindingSource As System.Windows.Forms.BindingSource
  Friend WithEvents btnMoveUp As System.Windows.Forms.Button
  Friend WithEvents btnMoveDown As System.Windows.Forms.Button
End Class
End Namespace
