Namespace BrateNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class eRecordingDetachedViewerForm
    Inherits System.Windows.Forms.Form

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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(eRecordingDetachedViewerForm))
        Me.ImageViewerElementHost = New System.Windows.Forms.Integration.ElementHost()
        Me.ERecDetatchedImageShell1 = New BrateNo.eRecDetatchedImageShell()
        Me.MyWindowSaver = New BrateNo.WindowSaver(Me.components)
        Me.SuspendLayout()
        '
        'ImageViewerElementHost
        '
        Me.ImageViewerElementHost.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ImageViewerElementHost.Location = New System.Drawing.Point(0, 0)
        Me.ImageViewerElementHost.Name = "ImageViewerElementHost"
        Me.ImageViewerElementHost.Size = New System.Drawing.Size(637, 561)
        Me.ImageViewerElementHost.TabIndex = 0
        Me.ImageViewerElementHost.TabStop = False
        Me.ImageViewerElementHost.Child = Me.ERecDetatchedImageShell1
        '
        'MyWindowSaver
        '
        Me.MyWindowSaver.TrackPosition = True
        Me.MyWindowSaver.TrackSize = True
        Me.MyWindowSaver.TrackState = True
        '
        'eRecordingDetachedViewerForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(637, 561)
        Me.Controls.Add(Me.ImageViewerElementHost)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "eRecordingDetachedViewerForm"
        Me.Text = "Image Viewer"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MyWindowSaver As BrateNo.WindowSaver
    Friend WithEvents ImageViewerElementHost As System.Windows.Forms.Integration.ElementHost
    Friend ERecDetatchedImageShell1 As BrateNo.eRecDetatchedImageShell
End Class
End Namespace
