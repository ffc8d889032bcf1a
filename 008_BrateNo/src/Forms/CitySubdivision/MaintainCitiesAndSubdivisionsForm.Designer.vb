Namespace BrateNo.Forms.CitySubdivision
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MaintainCitiesAndSubdivisionsForm
	Inherits BratenoFormTemplate


	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MaintainCitiesAndSubdivisionsForm))
		Me.components = New System.ComponentModel.Container()
		Me.TreeViewCitiesAndSubdivisions = New System.Windows.Forms.TreeView()
		Me.imlIcons = New System.Windows.Forms.ImageList(Me.components)
		Me.btnAddCity = New System.Windows.Forms.Button()
		Me.btnAddSubdiv = New System.Windows.Forms.Button()
		Me.btnOK = New System.Windows.Forms.Button()
		Me.btnCancel = New System.Windows.Forms.Button()
		Me.btnDelete = New System.Windows.Forms.Button()
		Me.btnMerge = New System.Windows.Forms.Button()
		Me.ButtonSubdivisionUnits = New System.Windows.Forms.Button()
		Me.ButtonSubdivisionAlias = New System.Windows.Forms.Button()
		Me.ButtonEditSubdivision = New System.Windows.Forms.Button()
		Me.SuspendLayout()
		'
		'TreeViewCitiesAndSubdivisions
		'
		Me.TreeViewCitiesAndSubdivisions.HideSelection = False
		Me.TreeViewCitiesAndSubdivisions.ImageIndex = 0
		Me.TreeViewCitiesAndSubdivisions.ImageList = Me.imlIcons
		Me.TreeViewCitiesAndSubdivisions.LabelEdit = True
		Me.TreeViewCitiesAndSubdivisions.Location = New System.Drawing.Point(12, 12)
		Me.TreeViewCitiesAndSubdivisions.Name = "TreeViewCitiesAndSubdivisions"
		Me.TreeViewCitiesAndSubdivisions.SelectedImageIndex = 0
		Me.TreeViewCitiesAndSubdivisions.Size = New System.Drawing.Size(397, 386)
		Me.TreeViewCitiesAndSubdivisions.TabIndex = 0
		'
		'imlIcons
		'
		Me.imlIcons.ImageStream = CType(resources.GetObject("imlIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
		Me.imlIcons.TransparentColor = System.Drawing.Color.Fuchsia
		Me.imlIcons.Images.SetKeyName(0, "city")
		Me.imlIcons.Images.SetKeyName(1, "subdiv")
		'
		'btnAddCity
		'
		Me.btnAddCity.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnAddCity.Location = New System.Drawing.Point(422, 12)
		Me.btnAddCity.Name = "btnAddCity"
		Me.btnAddCity.Size = New System.Drawing.Size(105, 23)
		Me.btnAddCity.TabIndex = 1
		Me.btnAddCity.Text = "Add City"
		Me.btnAddCity.UseVisualStyleBackColor = True
		'
		'btnAddSubdiv
		'
		Me.btnAddSubdiv.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnAddSubdiv.Location = New System.Drawing.Point(422, 41)
		Me.btnAddSubdiv.Name = "btnAddSubdiv"
		Me.btnAddSubdiv.Size = New System.Drawing.Size(105, 23)
		Me.btnAddSubdiv.TabIndex = 2
		Me.btnAddSubdiv.Text = "Add Subdivision"
		Me.btnAddSubdiv.UseVisualStyleBackColor = True
		'
		'btnOK
		'
		Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnOK.Location = New System.Drawing.Point(422, 346)
		Me.btnOK.Name = "btnOK"
		Me.btnOK.Size = New System.Drawing.Size(105, 23)
		Me.btnOK.TabIndex = 4
		Me.btnOK.Text = "OK"
		Me.btnOK.UseVisualStyleBackColor = True
		'
		'btnCancel
		'
		Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnCancel.Location = New System.Drawing.Point(422, 375)
		Me.btnCancel.Name = "btnCancel"
		Me.btnCancel.Size = New System.Drawing.Size(105, 23)
		Me.btnCancel.TabIndex = 5
		Me.btnCancel.Text = "Cancel"
		Me.btnCancel.UseVisualStyleBackColor = True
		'
		'btnDelete
		'
		Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnDelete.Location = New System.Drawing.Point(422, 70)
		Me.btnDelete.Name = "btnDelete"
		Me.btnDelete.Size = New System.Drawing.Size(105, 23)
		Me.btnDelete.TabIndex = 3
		Me.btnDelete.Text = "Delete"
		Me.btnDelete.UseVisualStyleBackColor = True
		'
		'btnMerge
		'
		Me.btnMerge.Location = New System.Drawing.Point(422, 99)
		Me.btnMerge.Name = "btnMerge"
		Me.btnMerge.Size = New System.Drawing.Size(105, 23)
		Me.btnMerge.TabIndex = 6
		Me.btnMerge.Text = "Merge Utility..."
		Me.btnMerge.UseVisualStyleBackColor = True
		'
		'ButtonSubdivisionUnits
		'
		Me.ButtonSubdivisionUnits.Enabled = False
		Me.ButtonSubdivisionUnits.Location = New System.Drawing.Point(422, 128)
		Me.ButtonSubdivisionUnits.Name = "ButtonSubdivisionUnits"
		Me.ButtonSubdivisionUnits.Size = New System.Drawing.Size(105, 23)
		Me.ButtonSubdivisionUnits.TabIndex = 7
		Me.ButtonSubdivisionUnits.Text = "Subdivision Units..."
		Me.ButtonSubdivisionUnits.UseVisualStyleBackColor = True
		'
		'ButtonSubdivisionAlias
		'
		Me.ButtonSubdivisionAlias.Enabled = False
		Me.ButtonSubdivisionAlias.Location = New System.Drawing.Point(422, 157)
		Me.ButtonSubdivisionAlias.Name = "ButtonSubdivisionAlias"
		Me.ButtonSubdivisionAlias.Size = New System.Drawing.Size(105, 23)
		Me.ButtonSubdivisionAlias.TabIndex = 8
		Me.ButtonSubdivisionAlias.Text = "Subdivision Alias..."
		Me.ButtonSubdivisionAlias.UseVisualStyleBackColor = True
		'
		'ButtonEditSubdivision
		'
		Me.ButtonEditSubdivision.Enabled = False
		Me.ButtonEditSubdivision.Location = New System.Drawing.Point(422, 186)
		Me.ButtonEditSubdivision.Name = "ButtonEditSubdivision"
		Me.ButtonEditSubdivision.Size = New System.Drawing.Size(105, 23)
		Me.ButtonEditSubdivision.TabIndex = 9
		Me.ButtonEditSubdivision.Text = "Edit Subdivision..."
		Me.ButtonEditSubdivision.UseVisualStyleBackColor = True
		'
		'MaintainCitiesAndSubdivisionsForm
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(539, 410)
		Me.Controls.Add(Me.ButtonEditSubdivision)
		Me.Controls.Add(Me.ButtonSubdivisionAlias)
		Me.Controls.Add(Me.ButtonSubdivisionUnits)
		Me.Controls.Add(Me.btnMerge)
		Me.Controls.Add(Me.btnDelete)
		Me.Controls.Add(Me.btnCancel)
		Me.Controls.Add(Me.btnOK)
		Me.Controls.Add(Me.btnAddSubdiv)
		Me.Controls.Add(Me.btnAddCity)
		Me.Controls.Add(Me.TreeViewCitiesAndSubdivisions)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "MaintainCitiesAndSubdivisionsForm"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "City & Subdivision Management"
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents TreeViewCitiesAndSubdivisions As System.Windows.Forms.TreeView
	Friend WithEvents btnAddCity As System.Windows.Forms.Button
	Friend WithEvents btnAddSubdiv As System.Windows.Forms.Button
	Friend WithEvents btnOK As System.Windows.Forms.Button
	Friend WithEvents btnCancel As System.Windows.Forms.Button
	Friend WithEvents imlIcons As System.Windows.Forms.ImageList
	Friend WithEvents btnDelete As System.Windows.Forms.Button
	Friend WithEvents btnMerge As System.Windows.Forms.Button
	Friend WithEvents ButtonSubdivisionUnits As System.Windows.Forms.Button
	Friend WithEvents ButtonSubdivisionAlias As System.Windows.Forms.Button
	Friend WithEvents ButtonEditSubdivision As System.Windows.Forms.Button
End Class
End Namespace
