Namespace BrateNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MortgageRegistrationsOptionControl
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
        Me.txtMortgageDisclaimer = New System.Windows.Forms.TextBox
        Me.Label99 = New System.Windows.Forms.Label
        Me.chkExcludeOptionalMortgagesFromReport = New System.Windows.Forms.CheckBox
        Me.lstInstruments = New System.Windows.Forms.ListBox
        Me.linkEditMortgageReg = New System.Windows.Forms.LinkLabel
        Me.btnEditMortgageReg = New System.Windows.Forms.Button
        Me.txtMortgageRegEmail = New System.Windows.Forms.TextBox
        Me.cboHeritageTrustFeeCode = New System.Windows.Forms.ComboBox
        Me.cboMortgageRegFeeCode = New System.Windows.Forms.ComboBox
        Me.Label80 = New System.Windows.Forms.Label
        Me.Label79 = New System.Windows.Forms.Label
        Me.cboMortgageFeeInput = New System.Windows.Forms.ComboBox
        Me.cboMortgageRegInst = New System.Windows.Forms.ComboBox
        Me.Label78 = New System.Windows.Forms.Label
        Me.Label77 = New System.Windows.Forms.Label
        Me.Label76 = New System.Windows.Forms.Label
        Me.OptionHeader14 = New BrateNo.OptionHeader
        Me.SuspendLayout()
        '
        'txtMortgageDisclaimer
        '
        Me.txtMortgageDisclaimer.Location = New System.Drawing.Point(335, 292)
        Me.txtMortgageDisclaimer.Multiline = True
        Me.txtMortgageDisclaimer.Name = "txtMortgageDisclaimer"
        Me.txtMortgageDisclaimer.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMortgageDisclaimer.Size = New System.Drawing.Size(285, 77)
        Me.txtMortgageDisclaimer.TabIndex = 94
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.Location = New System.Drawing.Point(334, 276)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(200, 13)
        Me.Label99.TabIndex = 93
        Me.Label99.Text = "Mortgage Registration Report Disclaimer:"
        '
        'chkExcludeOptionalMortgagesFromReport
        '
        Me.chkExcludeOptionalMortgagesFromReport.AutoSize = True
        Me.chkExcludeOptionalMortgagesFromReport.Location = New System.Drawing.Point(335, 251)
        Me.chkExcludeOptionalMortgagesFromReport.Name = "chkExcludeOptionalMortgagesFromReport"
        Me.chkExcludeOptionalMortgagesFromReport.Size = New System.Drawing.Size(206, 17)
        Me.chkExcludeOptionalMortgagesFromReport.TabIndex = 92
        Me.chkExcludeOptionalMortgagesFromReport.Text = "Report only instruments requiring a fee"
        Me.chkExcludeOptionalMortgagesFromReport.UseVisualStyleBackColor = True
        '
        'lstInstruments
        '
        Me.lstInstruments.FormattingEnabled = True
        Me.lstInstruments.Location = New System.Drawing.Point(20, 77)
        Me.lstInstruments.Name = "lstInstruments"
        Me.lstInstruments.SelectionMode = System.Windows.Forms.SelectionMode.None
        Me.lstInstruments.Size = New System.Drawing.Size(227, 225)
        Me.lstInstruments.TabIndex = 83
        '
        'linkEditMortgageReg
        '
        Me.linkEditMortgageReg.AutoSize = True
        Me.linkEditMortgageReg.Location = New System.Drawing.Point(182, 61)
        Me.linkEditMortgageReg.Name = "linkEditMortgageReg"
        Me.linkEditMortgageReg.Size = New System.Drawing.Size(34, 13)
        Me.linkEditMortgageReg.TabIndex = 81
        Me.linkEditMortgageReg.TabStop = True
        Me.linkEditMortgageReg.Text = "Edit..."
        '
        'btnEditMortgageReg
        '
        Me.btnEditMortgageReg.Location = New System.Drawing.Point(249, 77)
        Me.btnEditMortgageReg.Name = "btnEditMortgageReg"
        Me.btnEditMortgageReg.Size = New System.Drawing.Size(52, 23)
        Me.btnEditMortgageReg.TabIndex = 95
        Me.btnEditMortgageReg.Text = "Edit..."
        Me.btnEditMortgageReg.UseVisualStyleBackColor = True
        Me.btnEditMortgageReg.Visible = False
        '
        'txtMortgageRegEmail
        '
        Me.txtMortgageRegEmail.Location = New System.Drawing.Point(335, 212)
        Me.txtMortgageRegEmail.Name = "txtMortgageRegEmail"
        Me.txtMortgageRegEmail.Size = New System.Drawing.Size(285, 20)
        Me.txtMortgageRegEmail.TabIndex = 91
        '
        'cboHeritageTrustFeeCode
        '
        Me.cboHeritageTrustFeeCode.FormattingEnabled = True
        Me.cboHeritageTrustFeeCode.Location = New System.Drawing.Point(335, 167)
        Me.cboHeritageTrustFeeCode.Name = "cboHeritageTrustFeeCode"
        Me.cboHeritageTrustFeeCode.Size = New System.Drawing.Size(285, 21)
        Me.cboHeritageTrustFeeCode.TabIndex = 89
        '
        'cboMortgageRegFeeCode
        '
        Me.cboMortgageRegFeeCode.FormattingEnabled = True
        Me.cboMortgageRegFeeCode.Location = New System.Drawing.Point(335, 122)
        Me.cboMortgageRegFeeCode.Name = "cboMortgageRegFeeCode"
        Me.cboMortgageRegFeeCode.Size = New System.Drawing.Size(285, 21)
        Me.cboMortgageRegFeeCode.TabIndex = 87
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(332, 151)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(122, 13)
        Me.Label80.TabIndex = 88
        Me.Label80.Text = "Heritage Trust fee code:"
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(332, 106)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(159, 13)
        Me.Label79.TabIndex = 86
        Me.Label79.Text = "Mortgage Registration fee code:"
        '
        'cboMortgageFeeInput
        '
        Me.cboMortgageFeeInput.FormattingEnabled = True
        Me.cboMortgageFeeInput.Location = New System.Drawing.Point(335, 77)
        Me.cboMortgageFeeInput.Name = "cboMortgageFeeInput"
        Me.cboMortgageFeeInput.Size = New System.Drawing.Size(285, 21)
        Me.cboMortgageFeeInput.TabIndex = 85
        '
        'cboMortgageRegInst
        '
        Me.cboMortgageRegInst.FormattingEnabled = True
        Me.cboMortgageRegInst.Location = New System.Drawing.Point(253, 106)
        Me.cboMortgageRegInst.Name = "cboMortgageRegInst"
        Me.cboMortgageRegInst.Size = New System.Drawing.Size(29, 21)
        Me.cboMortgageRegInst.TabIndex = 82
        Me.cboMortgageRegInst.Visible = False
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(332, 61)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(137, 13)
        Me.Label78.TabIndex = 84
        Me.Label78.Text = "Mortgage amount fee input:"
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(17, 61)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(134, 13)
        Me.Label77.TabIndex = 80
        Me.Label77.Text = "Mortgages instrument type:"
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(332, 196)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(141, 13)
        Me.Label76.TabIndex = 90
        Me.Label76.Text = "Mortgage Registration email:"
        '
        'OptionHeader14
        '
        Me.OptionHeader14.Caption = "Mortgage Registration options"
        Me.OptionHeader14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionHeader14.Location = New System.Drawing.Point(9, 19)
        Me.OptionHeader14.Name = "OptionHeader14"
        Me.OptionHeader14.Size = New System.Drawing.Size(642, 24)
        Me.OptionHeader14.TabIndex = 96
        '
        'MortgageRegistrationsOptionControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.txtMortgageDisclaimer)
        Me.Controls.Add(Me.Label99)
        Me.Controls.Add(Me.OptionHeader14)
        Me.Controls.Add(Me.chkExcludeOptionalMortgagesFromReport)
        Me.Controls.Add(Me.lstInstruments)
        Me.Controls.Add(Me.linkEditMortgageReg)
        Me.Controls.Add(Me.btnEditMortgageReg)
        Me.Controls.Add(Me.txtMortgageRegEmail)
        Me.Controls.Add(Me.cboHeritageTrustFeeCode)
        Me.Controls.Add(Me.cboMortgageRegFeeCode)
        Me.Controls.Add(Me.Label80)
        Me.Controls.Add(Me.Label79)
        Me.Controls.Add(Me.cboMortgageFeeInput)
        Me.Controls.Add(Me.cboMortgageRegInst)
        Me.Controls.Add(Me.Label78)
        Me.Controls.Add(Me.Label77)
        Me.Controls.Add(Me.Label76)
        Me.Name = "MortgageRegistrationsOptionControl"
        Me.Size = New System.Drawing.Size(666, 381)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtMortgageDisclaimer As System.Windows.Forms.TextBox
    Friend WithEvents Label99 As System.Windows.Forms.Label
    Friend WithEvents OptionHeader14 As BrateNo.OptionHeader
    Friend WithEvents chkExcludeOptionalMortgagesFromReport As System.Windows.Forms.CheckBox
    Friend WithEvents lstInstruments As System.Windows.Forms.ListBox
    Friend WithEvents linkEditMortgageReg As System.Windows.Forms.LinkLabel
    Friend WithEvents btnEditMortgageReg As System.Windows.Forms.Button
    Friend WithEvents txtMortgageRegEmail As System.Windows.Forms.TextBox
    Friend WithEvents cboHeritageTrustFeeCode As System.Windows.Forms.ComboBox
    Friend WithEvents cboMortgageRegFeeCode As System.Windows.Forms.ComboBox
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents cboMortgageFeeInput As System.Windows.Forms.ComboBox
    Friend WithEvents cboMortgageRegInst As System.Windows.Forms.ComboBox
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents Label76 As System.Windows.Forms.Label

End Class
End Namespace
