Namespace BrateNo.Forms.ImportExportEmail
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DADSExportForm
    Inherits BrateNo.BratenoFormTemplate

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
        Me.GridControlExport = New DevExpress.XtraGrid.GridControl()
        Me.GridViewExport = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ButtonExport = New System.Windows.Forms.Button()
        Me.GroupBoxNameSource = New System.Windows.Forms.GroupBox()
        Me.RadioButtonGrantor = New System.Windows.Forms.RadioButton()
        Me.RadioButtonGrantee = New System.Windows.Forms.RadioButton()
        Me.LabelRecordCount = New System.Windows.Forms.Label()
        Me.PictureBoxLoading = New System.Windows.Forms.PictureBox()
        CType(Me.GridControlExport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewExport, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxNameSource.SuspendLayout()
        CType(Me.PictureBoxLoading, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GridControlExport
        '
        Me.GridControlExport.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridControlExport.Location = New System.Drawing.Point(12, 55)
        Me.GridControlExport.MainView = Me.GridViewExport
        Me.GridControlExport.Name = "GridControlExport"
        Me.GridControlExport.Size = New System.Drawing.Size(962, 379)
        Me.GridControlExport.TabIndex = 0
        Me.GridControlExport.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewExport})
        '
        'GridViewExport
        '
        Me.GridViewExport.GridControl = Me.GridControlExport
        Me.GridViewExport.Name = "GridViewExport"
        Me.GridViewExport.OptionsPrint.PrintFooter = False
        Me.GridViewExport.OptionsPrint.PrintGroupFooter = False
        Me.GridViewExport.OptionsPrint.PrintHeader = False
        Me.GridViewExport.OptionsView.ShowGroupPanel = False
        Me.GridViewExport.OptionsView.ShowIndicator = False
        '
        'ButtonExport
        '
        Me.ButtonExport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonExport.Location = New System.Drawing.Point(858, 445)
        Me.ButtonExport.Name = "ButtonExport"
        Me.ButtonExport.Size = New System.Drawing.Size(116, 23)
        Me.ButtonExport.TabIndex = 1
        Me.ButtonExport.Text = "Create CSV"
        Me.ButtonExport.UseVisualStyleBackColor = True
        '
        'GroupBoxNameSource
        '
        Me.GroupBoxNameSource.Controls.Add(Me.RadioButtonGrantor)
        Me.GroupBoxNameSource.Controls.Add(Me.RadioButtonGrantee)
        Me.GroupBoxNameSource.Location = New System.Drawing.Point(13, 9)
        Me.GroupBoxNameSource.Name = "GroupBoxNameSource"
        Me.GroupBoxNameSource.Size = New System.Drawing.Size(164, 40)
        Me.GroupBoxNameSource.TabIndex = 3
        Me.GroupBoxNameSource.TabStop = False
        Me.GroupBoxNameSource.Text = "Vet Name Source"
        '
        'RadioButtonGrantor
        '
        Me.RadioButtonGrantor.AutoSize = True
        Me.RadioButtonGrantor.Location = New System.Drawing.Point(12, 17)
        Me.RadioButtonGrantor.Name = "RadioButtonGrantor"
        Me.RadioButtonGrantor.Size = New System.Drawing.Size(60, 17)
        Me.RadioButtonGrantor.TabIndex = 1
        Me.RadioButtonGrantor.TabStop = True
        Me.RadioButtonGrantor.Text = "Grantor"
        Me.RadioButtonGrantor.UseVisualStyleBackColor = True
        '
        'RadioButtonGrantee
        '
        Me.RadioButtonGrantee.AutoSize = True
        Me.RadioButtonGrantee.Location = New System.Drawing.Point(76, 17)
        Me.RadioButtonGrantee.Name = "RadioButtonGrantee"
        Me.RadioButtonGrantee.Size = New System.Drawing.Size(63, 17)
        Me.RadioButtonGrantee.TabIndex = 0
        Me.RadioButtonGrantee.TabStop = True
        Me.RadioButtonGrantee.Text = "Grantee"
        Me.RadioButtonGrantee.UseVisualStyleBackColor = True
        '
        'LabelRecordCount
        '
        Me.LabelRecordCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelRecordCount.AutoSize = True
        Me.LabelRecordCount.Location = New System.Drawing.Point(10, 440)
        Me.LabelRecordCount.Name = "LabelRecordCount"
        Me.LabelRecordCount.Size = New System.Drawing.Size(76, 13)
        Me.LabelRecordCount.TabIndex = 4
        Me.LabelRecordCount.Text = "Record Count:"
        '
        'PictureBoxLoading
        '
        Me.PictureBoxLoading.BackColor = System.Drawing.Color.White
        Me.PictureBoxLoading.Image = My.Resources.Resources.loadingcirclests
        Me.PictureBoxLoading.Location = New System.Drawing.Point(423, 169)
        Me.PictureBoxLoading.Name = "PictureBoxLoading"
        Me.PictureBoxLoading.Size = New System.Drawing.Size(141, 141)
        Me.PictureBoxLoading.TabIndex = 5
        Me.PictureBoxLoading.TabStop = False
        Me.PictureBoxLoading.Visible = False
        '
        'DADSExportForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(986, 478)
        Me.Controls.Add(Me.LabelRecordCount)
        Me.Controls.Add(Me.PictureBoxLoading)
        Me.Controls.Add(Me.GroupBoxNameSource)
        Me.Controls.Add(Me.ButtonExport)
        Me.Controls.Add(Me.GridControlExport)
        Me.Name = "DADSExportForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "DADS Export"
        CType(Me.GridControlExport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewExport, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxNameSource.ResumeLayout(False)
        Me.GroupBoxNameSource.PerformLayout()
        CType(Me.PictureBoxLoading, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GridControlExport As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewExport As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ButtonExport As Button
    Friend WithEvents GroupBoxNameSource As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButtonGrantee As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonGrantor As System.Windows.Forms.RadioButton
    Friend WithEvents LabelRecordCount As System.Windows.Forms.Label
    Friend WithEvents PictureBoxLoading As System.Windows.Forms.PictureBox
End Class
End Namespace
