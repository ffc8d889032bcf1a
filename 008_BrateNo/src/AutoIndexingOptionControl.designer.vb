Namespace BrateNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AutoIndexingOptionControl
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
        Me.AutoValidateCheckBox = New System.Windows.Forms.CheckBox()
        Me.AutoIndexLegalDescriptionCheckBox = New System.Windows.Forms.CheckBox()
        Me.OptionHeader27 = New BrateNo.OptionHeader()
        Me.OptionHeader18 = New BrateNo.OptionHeader()
        Me.OptionHeader17 = New BrateNo.OptionHeader()
        Me.btnAIPathBrowse = New System.Windows.Forms.Button()
        Me.lblAIPartyRelation = New System.Windows.Forms.Label()
        Me.lblAIPartySuffix = New System.Windows.Forms.Label()
        Me.lblAIPartyTitle = New System.Windows.Forms.Label()
        Me.lblAIPartyLast = New System.Windows.Forms.Label()
        Me.lblAIPartyMiddle = New System.Windows.Forms.Label()
        Me.lblAIPartyFirst = New System.Windows.Forms.Label()
        Me.txtAIPartyNameFormat = New System.Windows.Forms.TextBox()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.radAIUpperCase = New System.Windows.Forms.RadioButton()
        Me.radAIPreserveCase = New System.Windows.Forms.RadioButton()
        Me.txtAutoIndexImagePath = New System.Windows.Forms.TextBox()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'AutoValidateCheckBox
        '
        Me.AutoValidateCheckBox.AutoSize = True
        Me.AutoValidateCheckBox.Location = New System.Drawing.Point(33, 166)
        Me.AutoValidateCheckBox.Name = "AutoValidateCheckBox"
        Me.AutoValidateCheckBox.Size = New System.Drawing.Size(424, 17)
        Me.AutoValidateCheckBox.TabIndex = 39
        Me.AutoValidateCheckBox.Text = "Automatically move documents to the Validation Queue if required fields are provi" & _
    "ded"
        Me.AutoValidateCheckBox.UseVisualStyleBackColor = True
        '
        'AutoIndexLegalDescriptionCheckBox
        '
        Me.AutoIndexLegalDescriptionCheckBox.AutoSize = True
        Me.AutoIndexLegalDescriptionCheckBox.Location = New System.Drawing.Point(33, 143)
        Me.AutoIndexLegalDescriptionCheckBox.Name = "AutoIndexLegalDescriptionCheckBox"
        Me.AutoIndexLegalDescriptionCheckBox.Size = New System.Drawing.Size(259, 17)
        Me.AutoIndexLegalDescriptionCheckBox.TabIndex = 38
        Me.AutoIndexLegalDescriptionCheckBox.Text = "Index full text of Legal Description as Legal Notes"
        Me.AutoIndexLegalDescriptionCheckBox.UseVisualStyleBackColor = True
        '
        'OptionHeader27
        '
        Me.OptionHeader27.Caption = "Auto-Indexing Options"
        Me.OptionHeader27.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionHeader27.Location = New System.Drawing.Point(9, 103)
        Me.OptionHeader27.Name = "OptionHeader27"
        Me.OptionHeader27.Size = New System.Drawing.Size(642, 24)
        Me.OptionHeader27.TabIndex = 37
        '
        'OptionHeader18
        '
        Me.OptionHeader18.Caption = "Index data formatting"
        Me.OptionHeader18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionHeader18.Location = New System.Drawing.Point(9, 201)
        Me.OptionHeader18.Name = "OptionHeader18"
        Me.OptionHeader18.Size = New System.Drawing.Size(642, 24)
        Me.OptionHeader18.TabIndex = 36
        '
        'OptionHeader17
        '
        Me.OptionHeader17.Caption = "Auto-index setup"
        Me.OptionHeader17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionHeader17.Location = New System.Drawing.Point(9, 19)
        Me.OptionHeader17.Name = "OptionHeader17"
        Me.OptionHeader17.Size = New System.Drawing.Size(642, 24)
        Me.OptionHeader17.TabIndex = 35
        '
        'btnAIPathBrowse
        '
        Me.btnAIPathBrowse.Location = New System.Drawing.Point(450, 55)
        Me.btnAIPathBrowse.Name = "btnAIPathBrowse"
        Me.btnAIPathBrowse.Size = New System.Drawing.Size(26, 22)
        Me.btnAIPathBrowse.TabIndex = 23
        Me.btnAIPathBrowse.Text = "..."
        Me.btnAIPathBrowse.UseVisualStyleBackColor = True
        '
        'lblAIPartyRelation
        '
        Me.lblAIPartyRelation.AutoSize = True
        Me.lblAIPartyRelation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAIPartyRelation.Location = New System.Drawing.Point(338, 342)
        Me.lblAIPartyRelation.Name = "lblAIPartyRelation"
        Me.lblAIPartyRelation.Size = New System.Drawing.Size(49, 15)
        Me.lblAIPartyRelation.TabIndex = 34
        Me.lblAIPartyRelation.Text = "[relation]"
        Me.lblAIPartyRelation.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblAIPartyRelation.Visible = False
        '
        'lblAIPartySuffix
        '
        Me.lblAIPartySuffix.AutoSize = True
        Me.lblAIPartySuffix.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAIPartySuffix.Location = New System.Drawing.Point(293, 342)
        Me.lblAIPartySuffix.Name = "lblAIPartySuffix"
        Me.lblAIPartySuffix.Size = New System.Drawing.Size(39, 15)
        Me.lblAIPartySuffix.TabIndex = 33
        Me.lblAIPartySuffix.Text = "[suffix]"
        Me.lblAIPartySuffix.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblAIPartySuffix.Visible = False
        '
        'lblAIPartyTitle
        '
        Me.lblAIPartyTitle.AutoSize = True
        Me.lblAIPartyTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAIPartyTitle.Location = New System.Drawing.Point(256, 342)
        Me.lblAIPartyTitle.Name = "lblAIPartyTitle"
        Me.lblAIPartyTitle.Size = New System.Drawing.Size(31, 15)
        Me.lblAIPartyTitle.TabIndex = 32
        Me.lblAIPartyTitle.Text = "[title]"
        Me.lblAIPartyTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblAIPartyTitle.Visible = False
        '
        'lblAIPartyLast
        '
        Me.lblAIPartyLast.AutoSize = True
        Me.lblAIPartyLast.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAIPartyLast.Location = New System.Drawing.Point(219, 342)
        Me.lblAIPartyLast.Name = "lblAIPartyLast"
        Me.lblAIPartyLast.Size = New System.Drawing.Size(31, 15)
        Me.lblAIPartyLast.TabIndex = 31
        Me.lblAIPartyLast.Text = "[last]"
        Me.lblAIPartyLast.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblAIPartyLast.Visible = False
        '
        'lblAIPartyMiddle
        '
        Me.lblAIPartyMiddle.AutoSize = True
        Me.lblAIPartyMiddle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAIPartyMiddle.Location = New System.Drawing.Point(168, 342)
        Me.lblAIPartyMiddle.Name = "lblAIPartyMiddle"
        Me.lblAIPartyMiddle.Size = New System.Drawing.Size(45, 15)
        Me.lblAIPartyMiddle.TabIndex = 30
        Me.lblAIPartyMiddle.Text = "[middle]"
        Me.lblAIPartyMiddle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblAIPartyMiddle.Visible = False
        '
        'lblAIPartyFirst
        '
        Me.lblAIPartyFirst.AutoSize = True
        Me.lblAIPartyFirst.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAIPartyFirst.Location = New System.Drawing.Point(131, 342)
        Me.lblAIPartyFirst.Name = "lblAIPartyFirst"
        Me.lblAIPartyFirst.Size = New System.Drawing.Size(31, 15)
        Me.lblAIPartyFirst.TabIndex = 29
        Me.lblAIPartyFirst.Text = "[first]"
        Me.lblAIPartyFirst.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblAIPartyFirst.Visible = False
        '
        'txtAIPartyNameFormat
        '
        Me.txtAIPartyNameFormat.Location = New System.Drawing.Point(131, 319)
        Me.txtAIPartyNameFormat.Name = "txtAIPartyNameFormat"
        Me.txtAIPartyNameFormat.Size = New System.Drawing.Size(309, 20)
        Me.txtAIPartyNameFormat.TabIndex = 28
        Me.txtAIPartyNameFormat.Visible = False
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Location = New System.Drawing.Point(30, 322)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(95, 13)
        Me.Label87.TabIndex = 27
        Me.Label87.Text = "Party name format:"
        Me.Label87.Visible = False
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Location = New System.Drawing.Point(30, 238)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(160, 13)
        Me.Label86.TabIndex = 24
        Me.Label86.Text = "When auto-indexing documents:"
        '
        'radAIUpperCase
        '
        Me.radAIUpperCase.AutoSize = True
        Me.radAIUpperCase.Checked = True
        Me.radAIUpperCase.Location = New System.Drawing.Point(54, 277)
        Me.radAIUpperCase.Name = "radAIUpperCase"
        Me.radAIUpperCase.Size = New System.Drawing.Size(130, 17)
        Me.radAIUpperCase.TabIndex = 26
        Me.radAIUpperCase.TabStop = True
        Me.radAIUpperCase.Text = "Convert to upper case"
        Me.radAIUpperCase.UseVisualStyleBackColor = True
        '
        'radAIPreserveCase
        '
        Me.radAIPreserveCase.AutoSize = True
        Me.radAIPreserveCase.Location = New System.Drawing.Point(54, 254)
        Me.radAIPreserveCase.Name = "radAIPreserveCase"
        Me.radAIPreserveCase.Size = New System.Drawing.Size(183, 17)
        Me.radAIPreserveCase.TabIndex = 25
        Me.radAIPreserveCase.Text = "Preserve case as found on image"
        Me.radAIPreserveCase.UseVisualStyleBackColor = True
        '
        'txtAutoIndexImagePath
        '
        Me.txtAutoIndexImagePath.Location = New System.Drawing.Point(140, 56)
        Me.txtAutoIndexImagePath.Name = "txtAutoIndexImagePath"
        Me.txtAutoIndexImagePath.Size = New System.Drawing.Size(309, 20)
        Me.txtAutoIndexImagePath.TabIndex = 22
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Location = New System.Drawing.Point(30, 59)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(95, 13)
        Me.Label85.TabIndex = 21
        Me.Label85.Text = "Image export path:"
        '
        'AutoIndexingOptionControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.AutoValidateCheckBox)
        Me.Controls.Add(Me.AutoIndexLegalDescriptionCheckBox)
        Me.Controls.Add(Me.OptionHeader27)
        Me.Controls.Add(Me.OptionHeader18)
        Me.Controls.Add(Me.OptionHeader17)
        Me.Controls.Add(Me.btnAIPathBrowse)
        Me.Controls.Add(Me.lblAIPartyRelation)
        Me.Controls.Add(Me.lblAIPartySuffix)
        Me.Controls.Add(Me.lblAIPartyTitle)
        Me.Controls.Add(Me.lblAIPartyLast)
        Me.Controls.Add(Me.lblAIPartyMiddle)
        Me.Controls.Add(Me.lblAIPartyFirst)
        Me.Controls.Add(Me.txtAIPartyNameFormat)
        Me.Controls.Add(Me.Label87)
        Me.Controls.Add(Me.Label86)
        Me.Controls.Add(Me.radAIUpperCase)
        Me.Controls.Add(Me.radAIPreserveCase)
        Me.Controls.Add(Me.txtAutoIndexImagePath)
        Me.Controls.Add(Me.Label85)
        Me.Name = "AutoIndexingOptionControl"
        Me.Size = New System.Drawing.Size(666, 381)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents AutoValidateCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents AutoIndexLegalDescriptionCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents OptionHeader27 As BrateNo.OptionHeader
    Friend WithEvents OptionHeader18 As BrateNo.OptionHeader
    Friend WithEvents OptionHeader17 As BrateNo.OptionHeader
    Friend WithEvents btnAIPathBrowse As System.Windows.Forms.Button
    Friend WithEvents lblAIPartyRelation As System.Windows.Forms.Label
    Friend WithEvents lblAIPartySuffix As System.Windows.Forms.Label
    Friend WithEvents lblAIPartyTitle As System.Windows.Forms.Label
    Friend WithEvents lblAIPartyLast As System.Windows.Forms.Label
    Friend WithEvents lblAIPartyMiddle As System.Windows.Forms.Label
    Friend WithEvents lblAIPartyFirst As System.Windows.Forms.Label
    Friend WithEvents txtAIPartyNameFormat As System.Windows.Forms.TextBox
    Friend WithEvents Label87 As System.Windows.Forms.Label
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents radAIUpperCase As System.Windows.Forms.RadioButton
    Friend WithEvents radAIPreserveCase As System.Windows.Forms.RadioButton
    Friend WithEvents txtAutoIndexImagePath As System.Windows.Forms.TextBox
    Friend WithEvents Label85 As System.Windows.Forms.Label

End Class
End Namespace
