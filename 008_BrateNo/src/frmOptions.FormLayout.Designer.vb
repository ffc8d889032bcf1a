Namespace BrateNo
Partial Class frmOptions
    Inherits BrateNo.BratenoFormTemplate

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOptions))
        Dim NavigatorsFlag25 As PureComponents.ActionSet.Common.NavigatorsFlag = New PureComponents.ActionSet.Common.NavigatorsFlag
        Dim ActionScreenTip25 As PureComponents.ActionSet.Controls.ActionScreenTip = New PureComponents.ActionSet.Controls.ActionScreenTip
        Dim NavigatorsFlag26 As PureComponents.ActionSet.Common.NavigatorsFlag = New PureComponents.ActionSet.Common.NavigatorsFlag
        Dim ActionScreenTip26 As PureComponents.ActionSet.Controls.ActionScreenTip = New PureComponents.ActionSet.Controls.ActionScreenTip
        Dim NavigatorsFlag27 As PureComponents.ActionSet.Common.NavigatorsFlag = New PureComponents.ActionSet.Common.NavigatorsFlag
        Dim ActionScreenTip27 As PureComponents.ActionSet.Controls.ActionScreenTip = New PureComponents.ActionSet.Controls.ActionScreenTip
        Me.navPT55.Flag = Nothing
        Me.navPT55.Image = Nothing
        Me.navPT55.ScreenTip = Nothing
        Me.navPT55.ShowPlusMinus = False
        Me.navPT55.Text = "PT-55"
        Me.navDeedClasses.Expanded = False
        Me.navDeedClasses.Flag = Nothing
        Me.navDeedClasses.Image = Nothing
        Me.navDeedClasses.ScreenTip = Nothing
        Me.navDeedClasses.ShowPlusMinus = False
        Me.navDeedClasses.Text = "Deed Classes"
        Me.navLabelsAndReports.Expanded = False
        Me.navLabelsAndReports.Flag = Nothing
        Me.navLabelsAndReports.Image = Nothing
        Me.navLabelsAndReports.ScreenTip = Nothing
        Me.navLabelsAndReports.ShowPlusMinus = False
        Me.navLabelsAndReports.Text = "Report Options"
        Me.navMortgageRegistration.Expanded = False
        Me.navMortgageRegistration.Flag = Nothing
        Me.navMortgageRegistration.Image = Nothing
        Me.navMortgageRegistration.ScreenTip = Nothing
        Me.navMortgageRegistration.ShowPlusMinus = False
        Me.navMortgageRegistration.Text = "Mortgage Registration"
        Me.naveRecording.Expanded = False
        Me.naveRecording.Flag = Nothing
        Me.naveRecording.Image = Nothing
        Me.naveRecording.ScreenTip = Nothing
        Me.naveRecording.ShowPlusMinus = False
        Me.naveRecording.Text = "eRecording"
        Me.navAutoIndex.Expanded = False
        Me.navAutoIndex.Flag = Nothing
        Me.navAutoIndex.Image = Nothing
        Me.navAutoIndex.ScreenTip = Nothing
        Me.navAutoIndex.ShowPlusMinus = False
        Me.navAutoIndex.Text = "Auto-Indexing"
        Me.navTitles.Expanded = False
        Me.navTitles.Flag = Nothing
        Me.navTitles.Image = CType(resources.GetObject("navTitles.Image"), System.Drawing.Image)
        Me.navTitles.ScreenTip = Nothing
        Me.navTitles.ShowPlusMinus = False
        Me.navTitles.Text = "Titles"
        Me.navBirthDeath.Expanded = False
        Me.navBirthDeath.Flag = Nothing
        Me.navBirthDeath.Image = CType(resources.GetObject("navBirthDeath.Image"), System.Drawing.Image)
        Me.navBirthDeath.ScreenTip = Nothing
        Me.navBirthDeath.ShowPlusMinus = False
        Me.navBirthDeath.Text = "Birth && Death"
        Me.navPastRecorders.Expanded = False
        Me.navPastRecorders.Flag = NavigatorsFlag25
        Me.navPastRecorders.Image = CType(resources.GetObject("navPastRecorders.Image"), System.Drawing.Image)
        Me.navPastRecorders.ScreenTip = ActionScreenTip25
        Me.navPastRecorders.Text = "Past Recorders"
        Me.navConcealedLicenses.Expanded = False
        Me.navConcealedLicenses.Flag = NavigatorsFlag26
        Me.navConcealedLicenses.Image = CType(resources.GetObject("navConcealedLicenses.Image"), System.Drawing.Image)
        Me.navConcealedLicenses.ScreenTip = ActionScreenTip26
        Me.navConcealedLicenses.Text = "Pistol Licenses"
        Me.navBusinessRegistrations.Expanded = False
        Me.navBusinessRegistrations.Flag = NavigatorsFlag27
        Me.navBusinessRegistrations.Image = CType(resources.GetObject("navBusinessRegistrations.Image"), System.Drawing.Image)
        Me.navBusinessRegistrations.ScreenTip = ActionScreenTip27
        Me.navBusinessRegistrations.Text = "Business Registrations"
        Me.eRecordingDepartmentLookupRadioButton.AutoSize = True
        Me.eRecordingDepartmentLookupRadioButton.Location = New System.Drawing.Point(93, 3)
        Me.eRecordingDepartmentLookupRadioButton.Name = "eRecordingDepartmentLookupRadioButton"
        Me.eRecordingDepartmentLookupRadioButton.Size = New System.Drawing.Size(174, 17)
        Me.eRecordingDepartmentLookupRadioButton.TabIndex = 6
        Me.eRecordingDepartmentLookupRadioButton.Text = "Use Department From Package"
        Me.eRecordingDepartmentLookupRadioButton.UseVisualStyleBackColor = True
        Me.CheckBoxRevenueSummaryShowCertification.AutoSize = True
        Me.CheckBoxRevenueSummaryShowCertification.Location = New System.Drawing.Point(519, 695)
        Me.CheckBoxRevenueSummaryShowCertification.Name = "CheckBoxRevenueSummaryShowCertification"
        Me.CheckBoxRevenueSummaryShowCertification.Size = New System.Drawing.Size(111, 17)
        Me.CheckBoxRevenueSummaryShowCertification.TabIndex = 12
        Me.CheckBoxRevenueSummaryShowCertification.Text = "Show Certification"
        Me.CheckBoxRevenueSummaryShowCertification.UseVisualStyleBackColor = True
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(836, 490)
        Me.Controls.Add(Me.Navigator)
        Me.Controls.Add(Me.tabOptions)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOptions"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Global Options"
        CType(Me.tabOptions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabOptions.ResumeLayout(False)
        Me.tpGeneral.ResumeLayout(False)
        Me.tpGeneral.PerformLayout()
        Me.GroupBoxIncludeImages.ResumeLayout(False)
        Me.GroupBoxIncludeImages.PerformLayout()
        Me.GroupBoxAssessorChoices.ResumeLayout(False)
        Me.GroupBoxAssessorChoices.PerformLayout()
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        CType(Me.iDocDatesGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.txtResourcePath.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.spinMaxDocs.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpReceipting.ResumeLayout(False)
        Me.tpReceipting.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.tpRecording.ResumeLayout(False)
        Me.tpRecording.PerformLayout()
        Me.GroupBox19.ResumeLayout(False)
        CType(Me.FieldOptionsTabStopCheckedListBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        CType(Me.BookLabelTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PageLabelTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VolCertDisplayTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.txtCustom3Label.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCustom2Label.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCustom1Label.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        Me.GroupControl2.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.txtAssessorNumberMaskTest.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAssessorNumberMask.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPagePublicPrinting.ResumeLayout(False)
        Me.tpHolidays.ResumeLayout(False)
        Me.tpPT55.ResumeLayout(False)
        Me.tpPT55.PerformLayout()
        Me.gbHeadings.ResumeLayout(False)
        Me.gbHeadings.PerformLayout()
        Me.gbLegal.ResumeLayout(False)
        Me.gbLegal.PerformLayout()
        Me.tpDeedClasses.ResumeLayout(False)
        Me.tpDeedClasses.PerformLayout()
        Me.gbBxHeadings.ResumeLayout(False)
        Me.gbBxHeadings.PerformLayout()
        Me.gbBxLegal.ResumeLayout(False)
        Me.gbBxLegal.PerformLayout()
        Me.tpReports.ResumeLayout(False)
        Me.tpReports.PerformLayout()
        Me.GroupBoxRevenueSummaryCustomization.ResumeLayout(False)
        Me.GroupBoxRevenueSummaryCustomization.PerformLayout()
        Me.GroupBoxRevenueSummaryAccountGroupTags.ResumeLayout(False)
        Me.GroupBoxRevenueSummaryAccountGroupTags.PerformLayout()
        Me.GroupBoxRevenueSummaryCalculations.ResumeLayout(False)
        Me.GroupBoxRevenueSummaryCalculations.PerformLayout()
        Me.tpMortgageReg.ResumeLayout(False)
        Me.tpeRecording.ResumeLayout(False)
        Me.tpAutoIndexing.ResumeLayout(False)
        Me.tpTitles.ResumeLayout(False)
        Me.BirthDeathTabPage.ResumeLayout(False)
        Me.PastRecordersTabPage.ResumeLayout(False)
        Me.ConcealedLicensesTabPage.ResumeLayout(False)
        Me.BusinessRegistrationTabPage.ResumeLayout(False)
        CType(Me.Navigator, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
