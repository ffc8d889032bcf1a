Namespace BrateNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class DocImageControl
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal disposing As Boolean)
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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.tsImage = New System.Windows.Forms.ToolStrip()
        Me.tsbPreviousImage = New System.Windows.Forms.ToolStripButton()
        Me.tstCurrentImage = New System.Windows.Forms.ToolStripTextBox()
        Me.tsbNextImage = New System.Windows.Forms.ToolStripButton()
        Me.tscZoom = New System.Windows.Forms.ToolStripComboBox()
        Me.ZoomToolSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbHand = New System.Windows.Forms.ToolStripButton()
        Me.tsbSelect = New System.Windows.Forms.ToolStripButton()
        Me.tsbRubberband = New System.Windows.Forms.ToolStripButton()
        Me.RotateToolSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbRotateLeft = New System.Windows.Forms.ToolStripButton()
        Me.tsbRotateRight = New System.Windows.Forms.ToolStripButton()
        Me.CorrectionToolSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbDeskew = New System.Windows.Forms.ToolStripButton()
        Me.tsbDespeckle = New System.Windows.Forms.ToolStripButton()
        Me.tsbRemoveBorders = New System.Windows.Forms.ToolStripButton()
        Me.ErodeToolstripButton = New System.Windows.Forms.ToolStripButton()
        Me.DilateToolstripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonCropImage = New System.Windows.Forms.ToolStripButton()
        Me.ImageAdditionToolSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbTextAnn = New System.Windows.Forms.ToolStripButton()
        Me.tsbRedact = New System.Windows.Forms.ToolStripButton()
        Me.TypeToolSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbCopyText = New System.Windows.Forms.ToolStripButton()
        Me.tsbCopySelection = New System.Windows.Forms.ToolStripButton()
        Me.cmsImagePop = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.miImagePopInsertBefore = New System.Windows.Forms.ToolStripMenuItem()
        Me.miImagePopInsertAfter = New System.Windows.Forms.ToolStripMenuItem()
        Me.miImagePopReplace = New System.Windows.Forms.ToolStripMenuItem()
        Me.miImagePopDeleteImage = New System.Windows.Forms.ToolStripMenuItem()
        Me.miImagePopDeskew = New System.Windows.Forms.ToolStripMenuItem()
        Me.miImagePopDespeckle = New System.Windows.Forms.ToolStripMenuItem()
        Me.miImagePopSetType = New System.Windows.Forms.ToolStripMenuItem()
        Me.imgMain = New Atalasoft.Annotate.UI.AnnotateViewer()
        Me.tsImage.SuspendLayout()
        Me.cmsImagePop.SuspendLayout()
        Me.SuspendLayout()
        '
        'tsImage
        '
        Me.tsImage.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsImage.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbPreviousImage, Me.tstCurrentImage, Me.tsbNextImage, Me.tscZoom, Me.ZoomToolSeparator, Me.tsbHand, Me.tsbSelect, Me.tsbRubberband, Me.RotateToolSeparator, Me.tsbRotateLeft, Me.tsbRotateRight, Me.CorrectionToolSeparator, Me.tsbDeskew, Me.tsbDespeckle, Me.tsbRemoveBorders, Me.ErodeToolstripButton, Me.DilateToolstripButton, Me.ToolStripButtonCropImage, Me.ImageAdditionToolSeparator, Me.tsbTextAnn, Me.tsbRedact, Me.TypeToolSeparator, Me.tsbCopyText, Me.tsbCopySelection})
        Me.tsImage.Location = New System.Drawing.Point(0, 0)
        Me.tsImage.Name = "tsImage"
        Me.tsImage.Size = New System.Drawing.Size(600, 25)
        Me.tsImage.TabIndex = 0
        '
        'tsbPreviousImage
        '
        Me.tsbPreviousImage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbPreviousImage.Name = "tsbPreviousImage"
        Me.tsbPreviousImage.Text = "Previous image"
        Me.tsbPreviousImage.ToolTipText = "Previous image"
        '
        'tstCurrentImage
        '
        Me.tstCurrentImage.Name = "tstCurrentImage"
        Me.tstCurrentImage.Size = New System.Drawing.Size(60, 25)
        Me.tstCurrentImage.TextBox.MinimumSize = New System.Drawing.Size(60, 0)
        Me.tstCurrentImage.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tsbNextImage
        '
        Me.tsbNextImage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbNextImage.Name = "tsbNextImage"
        Me.tsbNextImage.Text = "Next image"
        Me.tsbNextImage.ToolTipText = "Next image"
        '
        'tscZoom
        '
        Me.tscZoom.Name = "tscZoom"
        Me.tscZoom.Size = New System.Drawing.Size(90, 25)
        '
        'ZoomToolSeparator
        '
        Me.ZoomToolSeparator.Name = "ZoomToolSeparator"
        '
        'tsbHand
        '
        Me.tsbHand.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbHand.CheckOnClick = True
        Me.tsbHand.Name = "tsbHand"
        Me.tsbHand.Text = "Pan"
        Me.tsbHand.ToolTipText = "Pan"
        '
        'tsbSelect
        '
        Me.tsbSelect.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbSelect.CheckOnClick = True
        Me.tsbSelect.Name = "tsbSelect"
        Me.tsbSelect.Text = "Select"
        Me.tsbSelect.ToolTipText = "Select"
        '
        'tsbRubberband
        '
        Me.tsbRubberband.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbRubberband.CheckOnClick = True
        Me.tsbRubberband.Name = "tsbRubberband"
        Me.tsbRubberband.Text = "Zoom to area"
        Me.tsbRubberband.ToolTipText = "Zoom to area"
        '
        'RotateToolSeparator
        '
        Me.RotateToolSeparator.Name = "RotateToolSeparator"
        '
        'tsbRotateLeft
        '
        Me.tsbRotateLeft.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbRotateLeft.Name = "tsbRotateLeft"
        Me.tsbRotateLeft.Text = "Rotate left"
        Me.tsbRotateLeft.ToolTipText = "Rotate left"
        '
        'tsbRotateRight
        '
        Me.tsbRotateRight.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbRotateRight.Name = "tsbRotateRight"
        Me.tsbRotateRight.Text = "Rotate right"
        Me.tsbRotateRight.ToolTipText = "Rotate right"
        '
        'CorrectionToolSeparator
        '
        Me.CorrectionToolSeparator.Name = "CorrectionToolSeparator"
        '
        'tsbDeskew
        '
        Me.tsbDeskew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbDeskew.Name = "tsbDeskew"
        Me.tsbDeskew.Text = "Deskew"
        Me.tsbDeskew.ToolTipText = "Deskew"
        '
        'tsbDespeckle
        '
        Me.tsbDespeckle.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbDespeckle.Name = "tsbDespeckle"
        Me.tsbDespeckle.Text = "Despeckle"
        Me.tsbDespeckle.ToolTipText = "Despeckle"
        '
        'tsbRemoveBorders
        '
        Me.tsbRemoveBorders.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbRemoveBorders.Name = "tsbRemoveBorders"
        Me.tsbRemoveBorders.Text = "Remove borders"
        Me.tsbRemoveBorders.ToolTipText = "Remove borders"
        '
        'ErodeToolstripButton
        '
        Me.ErodeToolstripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ErodeToolstripButton.Name = "ErodeToolstripButton"
        Me.ErodeToolstripButton.Text = "Erode"
        Me.ErodeToolstripButton.ToolTipText = "Erode"
        '
        'DilateToolstripButton
        '
        Me.DilateToolstripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.DilateToolstripButton.Name = "DilateToolstripButton"
        Me.DilateToolstripButton.Text = "Dilate"
        Me.DilateToolstripButton.ToolTipText = "Dilate"
        '
        'ToolStripButtonCropImage
        '
        Me.ToolStripButtonCropImage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonCropImage.Name = "ToolStripButtonCropImage"
        Me.ToolStripButtonCropImage.Text = "Crop"
        Me.ToolStripButtonCropImage.ToolTipText = "Crop"
        '
        'ImageAdditionToolSeparator
        '
        Me.ImageAdditionToolSeparator.Name = "ImageAdditionToolSeparator"
        '
        'tsbTextAnn
        '
        Me.tsbTextAnn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbTextAnn.Name = "tsbTextAnn"
        Me.tsbTextAnn.Text = "Text note"
        Me.tsbTextAnn.ToolTipText = "Text note"
        '
        'tsbRedact
        '
        Me.tsbRedact.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbRedact.Name = "tsbRedact"
        Me.tsbRedact.Text = "Redact"
        Me.tsbRedact.ToolTipText = "Redact"
        '
        'TypeToolSeparator
        '
        Me.TypeToolSeparator.Name = "TypeToolSeparator"
        '
        'tsbCopyText
        '
        Me.tsbCopyText.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbCopyText.Name = "tsbCopyText"
        Me.tsbCopyText.Text = "Copy text"
        Me.tsbCopyText.ToolTipText = "Copy text"
        '
        'tsbCopySelection
        '
        Me.tsbCopySelection.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbCopySelection.Name = "tsbCopySelection"
        Me.tsbCopySelection.Text = "Copy selection"
        Me.tsbCopySelection.ToolTipText = "Copy selection"
        '
        'cmsImagePop
        '
        Me.cmsImagePop.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miImagePopInsertBefore, Me.miImagePopInsertAfter, Me.miImagePopReplace, Me.miImagePopDeleteImage, Me.miImagePopDeskew, Me.miImagePopDespeckle, Me.miImagePopSetType})
        Me.cmsImagePop.Name = "cmsImagePop"
        '
        'miImagePopInsertBefore
        '
        Me.miImagePopInsertBefore.Name = "miImagePopInsertBefore"
        Me.miImagePopInsertBefore.Text = "Insert before"
        '
        'miImagePopInsertAfter
        '
        Me.miImagePopInsertAfter.Name = "miImagePopInsertAfter"
        Me.miImagePopInsertAfter.Text = "Insert after"
        '
        'miImagePopReplace
        '
        Me.miImagePopReplace.Name = "miImagePopReplace"
        Me.miImagePopReplace.Text = "Replace"
        '
        'miImagePopDeleteImage
        '
        Me.miImagePopDeleteImage.Name = "miImagePopDeleteImage"
        Me.miImagePopDeleteImage.Text = "Delete image"
        '
        'miImagePopDeskew
        '
        Me.miImagePopDeskew.Name = "miImagePopDeskew"
        Me.miImagePopDeskew.Text = "Deskew"
        '
        'miImagePopDespeckle
        '
        Me.miImagePopDespeckle.Name = "miImagePopDespeckle"
        Me.miImagePopDespeckle.Text = "Despeckle"
        '
        'miImagePopSetType
        '
        Me.miImagePopSetType.Name = "miImagePopSetType"
        Me.miImagePopSetType.Text = "Set type"
        '
        'imgMain
        '
        Me.imgMain.ContextMenuStrip = Me.cmsImagePop
        Me.imgMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.imgMain.Location = New System.Drawing.Point(0, 25)
        Me.imgMain.Name = "imgMain"
        Me.imgMain.Size = New System.Drawing.Size(600, 575)
        Me.imgMain.TabIndex = 1
        '
        'DocImageControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.imgMain)
        Me.Controls.Add(Me.tsImage)
        Me.Name = "DocImageControl"
        Me.Size = New System.Drawing.Size(600, 600)
        Me.tsImage.ResumeLayout(False)
        Me.tsImage.PerformLayout()
        Me.cmsImagePop.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tsImage As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbPreviousImage As System.Windows.Forms.ToolStripButton
    Friend WithEvents tstCurrentImage As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents tsbNextImage As System.Windows.Forms.ToolStripButton
    Friend WithEvents tscZoom As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ZoomToolSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbHand As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSelect As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbRubberband As System.Windows.Forms.ToolStripButton
    Friend WithEvents RotateToolSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbRotateLeft As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbRotateRight As System.Windows.Forms.ToolStripButton
    Friend WithEvents CorrectionToolSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbDeskew As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDespeckle As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbRemoveBorders As System.Windows.Forms.ToolStripButton
    Friend WithEvents ErodeToolstripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DilateToolstripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonCropImage As System.Windows.Forms.ToolStripButton
    Friend WithEvents ImageAdditionToolSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbTextAnn As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbRedact As System.Windows.Forms.ToolStripButton
    Friend WithEvents TypeToolSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbCopyText As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCopySelection As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmsImagePop As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents miImagePopInsertBefore As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miImagePopInsertAfter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miImagePopReplace As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miImagePopDeleteImage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miImagePopDeskew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miImagePopDespeckle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miImagePopSetType As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents imgMain As Atalasoft.Annotate.UI.AnnotateViewer

End Class
End Namespace
