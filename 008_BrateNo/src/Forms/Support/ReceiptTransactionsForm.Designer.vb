Namespace BrateNo.Forms.Support
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReceiptTransactionsForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReceiptTransactionsForm))
        Me.GridControlTransactions = New DevExpress.XtraGrid.GridControl()
        Me.GridViewTransactions = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridControlReceiptItems = New DevExpress.XtraGrid.GridControl()
        Me.GridViewReceiptItems = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridControlReceiptDetails = New DevExpress.XtraGrid.GridControl()
        Me.GridViewReceiptDetails = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LabelReceiptItemCount = New System.Windows.Forms.Label()
        Me.LabelTransactionCount = New System.Windows.Forms.Label()
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        CType(Me.GridControlTransactions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewTransactions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControlReceiptItems, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewReceiptItems, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControlReceiptDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewReceiptDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GridControlTransactions
        '
        Me.GridControlTransactions.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridControlTransactions.Location = New System.Drawing.Point(0, 19)
        Me.GridControlTransactions.MainView = Me.GridViewTransactions
        Me.GridControlTransactions.Name = "GridControlTransactions"
        Me.GridControlTransactions.Size = New System.Drawing.Size(697, 225)
        Me.GridControlTransactions.TabIndex = 0
        Me.GridControlTransactions.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewTransactions})
        '
        'GridViewTransactions
        '
        Me.GridViewTransactions.GridControl = Me.GridControlTransactions
        Me.GridViewTransactions.Name = "GridViewTransactions"
        Me.GridViewTransactions.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridViewTransactions.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridViewTransactions.OptionsBehavior.Editable = False
        Me.GridViewTransactions.OptionsBehavior.ReadOnly = True
        Me.GridViewTransactions.OptionsFind.AlwaysVisible = True
        Me.GridViewTransactions.OptionsFind.FindMode = DevExpress.XtraEditors.FindMode.Always
        Me.GridViewTransactions.OptionsFind.ShowCloseButton = False
        Me.GridViewTransactions.OptionsFind.ShowFindButton = False
        Me.GridViewTransactions.OptionsView.ColumnAutoWidth = False
        Me.GridViewTransactions.OptionsView.ShowGroupExpandCollapseButtons = False
        Me.GridViewTransactions.OptionsView.ShowGroupPanel = False
        Me.GridViewTransactions.OptionsView.ShowIndicator = False
        '
        'GridControlReceiptItems
        '
        Me.GridControlReceiptItems.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridControlReceiptItems.Location = New System.Drawing.Point(0, 20)
        Me.GridControlReceiptItems.MainView = Me.GridViewReceiptItems
        Me.GridControlReceiptItems.Name = "GridControlReceiptItems"
        Me.GridControlReceiptItems.Size = New System.Drawing.Size(697, 151)
        Me.GridControlReceiptItems.TabIndex = 1
        Me.GridControlReceiptItems.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewReceiptItems})
        '
        'GridViewReceiptItems
        '
        Me.GridViewReceiptItems.GridControl = Me.GridControlReceiptItems
        Me.GridViewReceiptItems.Name = "GridViewReceiptItems"
        Me.GridViewReceiptItems.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridViewReceiptItems.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridViewReceiptItems.OptionsBehavior.Editable = False
        Me.GridViewReceiptItems.OptionsBehavior.ReadOnly = True
        Me.GridViewReceiptItems.OptionsFind.AlwaysVisible = True
        Me.GridViewReceiptItems.OptionsFind.FindMode = DevExpress.XtraEditors.FindMode.Always
        Me.GridViewReceiptItems.OptionsFind.ShowFindButton = False
        Me.GridViewReceiptItems.OptionsView.ColumnAutoWidth = False
        Me.GridViewReceiptItems.OptionsView.ShowGroupExpandCollapseButtons = False
        Me.GridViewReceiptItems.OptionsView.ShowGroupPanel = False
        Me.GridViewReceiptItems.OptionsView.ShowIndicator = False
        '
        'GridControlReceiptDetails
        '
        Me.GridControlReceiptDetails.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridControlReceiptDetails.Location = New System.Drawing.Point(12, 32)
        Me.GridControlReceiptDetails.MainView = Me.GridViewReceiptDetails
        Me.GridControlReceiptDetails.Name = "GridControlReceiptDetails"
        Me.GridControlReceiptDetails.Size = New System.Drawing.Size(697, 63)
        Me.GridControlReceiptDetails.TabIndex = 2
        Me.GridControlReceiptDetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewReceiptDetails})
        '
        'GridViewReceiptDetails
        '
        Me.GridViewReceiptDetails.GridControl = Me.GridControlReceiptDetails
        Me.GridViewReceiptDetails.Name = "GridViewReceiptDetails"
        Me.GridViewReceiptDetails.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridViewReceiptDetails.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridViewReceiptDetails.OptionsBehavior.Editable = False
        Me.GridViewReceiptDetails.OptionsBehavior.ReadOnly = True
        Me.GridViewReceiptDetails.OptionsView.ColumnAutoWidth = False
        Me.GridViewReceiptDetails.OptionsView.ShowGroupExpandCollapseButtons = False
        Me.GridViewReceiptDetails.OptionsView.ShowGroupPanel = False
        Me.GridViewReceiptDetails.OptionsView.ShowIndicator = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(118, 17)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Receipt Details"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(106, 17)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Receipt Items"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(0, -2)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(102, 17)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Transactions"
        '
        'LabelReceiptItemCount
        '
        Me.LabelReceiptItemCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelReceiptItemCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelReceiptItemCount.ForeColor = System.Drawing.Color.Black
        Me.LabelReceiptItemCount.Location = New System.Drawing.Point(552, -1)
        Me.LabelReceiptItemCount.Name = "LabelReceiptItemCount"
        Me.LabelReceiptItemCount.Size = New System.Drawing.Size(145, 17)
        Me.LabelReceiptItemCount.TabIndex = 6
        Me.LabelReceiptItemCount.Text = "Receipt Item Count"
        Me.LabelReceiptItemCount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelTransactionCount
        '
        Me.LabelTransactionCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelTransactionCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTransactionCount.ForeColor = System.Drawing.Color.Black
        Me.LabelTransactionCount.Location = New System.Drawing.Point(552, -2)
        Me.LabelTransactionCount.Name = "LabelTransactionCount"
        Me.LabelTransactionCount.Size = New System.Drawing.Size(141, 17)
        Me.LabelTransactionCount.TabIndex = 7
        Me.LabelTransactionCount.Text = "Transaction Count"
        Me.LabelTransactionCount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainerControl1.Horizontal = False
        Me.SplitContainerControl1.Location = New System.Drawing.Point(12, 108)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.GridControlReceiptItems)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.Label2)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.LabelReceiptItemCount)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.LabelTransactionCount)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.GridControlTransactions)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.Label3)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(697, 435)
        Me.SplitContainerControl1.SplitterPosition = 184
        Me.SplitContainerControl1.TabIndex = 8
        Me.SplitContainerControl1.Text = "SplitContainerControl1"
        '
        'ReceiptTransactionsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(721, 559)
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GridControlReceiptDetails)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ReceiptTransactionsForm"
        Me.Text = "Receipt Transactions"
        CType(Me.GridControlTransactions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewTransactions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControlReceiptItems, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewReceiptItems, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControlReceiptDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewReceiptDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GridControlTransactions As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewTransactions As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridControlReceiptItems As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewReceiptItems As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridControlReceiptDetails As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewReceiptDetails As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LabelReceiptItemCount As System.Windows.Forms.Label
    Friend WithEvents LabelTransactionCount As System.Windows.Forms.Label
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
End Class
End Namespace
