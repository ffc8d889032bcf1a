Namespace BrateNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PartyListEdit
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
        Me.CaptionLabel = New System.Windows.Forms.Label()
        Me.NewPartyTextBox = New System.Windows.Forms.TextBox()
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.gcPartyName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcRekeyValid = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CaptionLabel
        '
        Me.CaptionLabel.Dock = System.Windows.Forms.DockStyle.Top
        Me.CaptionLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CaptionLabel.Location = New System.Drawing.Point(0, 0)
        Me.CaptionLabel.Name = "CaptionLabel"
        Me.CaptionLabel.Size = New System.Drawing.Size(366, 16)
        Me.CaptionLabel.TabIndex = 0
        '
        'NewPartyTextBox
        '
        Me.NewPartyTextBox.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.NewPartyTextBox.Location = New System.Drawing.Point(0, 81)
        Me.NewPartyTextBox.Name = "NewPartyTextBox"
        Me.NewPartyTextBox.Size = New System.Drawing.Size(366, 20)
        Me.NewPartyTextBox.TabIndex = 2
        '
        'GridControl1
        '
        Me.GridControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl1.Location = New System.Drawing.Point(0, 16)
        Me.GridControl1.MainView = Me.GridView1
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.Size = New System.Drawing.Size(366, 65)
        Me.GridControl1.TabIndex = 1
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.gcPartyName, Me.gcRekeyValid})
        Me.GridView1.GridControl = Me.GridControl1
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsView.ShowGroupPanel = False
        '
        'gcPartyName
        '
        Me.gcPartyName.Caption = "Name"
        Me.gcPartyName.FieldName = "PartyName"
        Me.gcPartyName.Name = "gcPartyName"
        Me.gcPartyName.Visible = True
        Me.gcPartyName.VisibleIndex = 0
        '
        'gcRekeyValid
        '
        Me.gcRekeyValid.Caption = "RekeyValid"
        Me.gcRekeyValid.FieldName = "RekeyValid"
        Me.gcRekeyValid.Name = "gcRekeyValid"
        '
        'PartyListEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GridControl1)
        Me.Controls.Add(Me.NewPartyTextBox)
        Me.Controls.Add(Me.CaptionLabel)
        Me.Name = "PartyListEdit"
        Me.Size = New System.Drawing.Size(366, 101)
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CaptionLabel As System.Windows.Forms.Label
    Friend WithEvents NewPartyTextBox As System.Windows.Forms.TextBox
    Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcPartyName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcRekeyValid As DevExpress.XtraGrid.Columns.GridColumn

End Class
End Namespace
