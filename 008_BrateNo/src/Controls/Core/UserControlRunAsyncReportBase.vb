' Builds a report preview form around a progress indicator and shows it as an MDI child of a given
' owner form. Both entry points take the same steps: wrap the report builder in a
' ProcessIndicatorControl, let _InitializePreviewForm pick the preview class from the generic type
' argument, set the tab title, then marshal _SetParentInThread onto this control's UI thread with
' Invoke. Callers must call from a thread where this control's handle already exists.
Imports BrateNo.Controls.Core
Imports BrateNo.Interfaces
Imports BrateNo.Interfaces.Implementations
Imports BrateNo.Interfaces.Forms
Imports BrateNo.Interfaces.ReportDialogs
Imports BrateNo.Forms.ReportDialogs
Imports GrapeCity.ActiveReports

Namespace BrateNo.Controls.Core
	Public Class UserControlRunAsyncReportBase
		Inherits System.Windows.Forms.UserControl

		''' <summary>
		''' Signature matches _SetParentInThread so Invoke can pass the form and the owner, in that
		''' order, as an object array.
		''' </summary>
		Private Delegate Sub SetMDIParent(ByVal childForm As Form,
		                                  ByVal owner As Form)

		' ReSharper disable once UnusedMember.Global
		Friend Sub _RunReportAsynchronously(Of T)(ByVal reportBuilder As IProgressable,
		                                          ByVal report As SectionReport,
		                                          ByVal criteriaForm As Form,
		                                          ByVal owner As Form,
		                                          ByVal getDataProgressMessage As String,
		                                          ByVal renderReportProgressMessage As String,
		                                          ByVal previewFormTabText As String)

			' The indicator is built around reportBuilder and handed to the preview form's
			' constructor rather than shown by this control.
			Dim vProcessIndicator As New ProcessIndicatorControl(reportBuilder)
			' T is never instantiated; it only selects which preview form class
			' _InitializePreviewForm creates.
			Dim tReturnType As Type = GetType(T)
			' If T matches neither known preview type, this plain Form is returned unchanged and
			' is what gets titled and shown.
			Dim formPreview As New Form()

			formPreview = _InitializePreviewForm(tReturnType,
			                                     vProcessIndicator,
			                                     criteriaForm,
			                                     getDataProgressMessage,
			                                     renderReportProgressMessage,
			                                     formPreview)
			' Null, empty or whitespace-only tab text falls back to "Preview".
			formPreview.Text = If(String.IsNullOrWhiteSpace(previewFormTabText),
			                      "Preview",
			                      previewFormTabText)

			' Setting MdiParent and showing the form must run on this control's UI thread, and
			' Invoke waits until that is done. This control's handle must already exist.
			Invoke(New SetMDIParent(AddressOf _SetParentInThread), New Object() {formPreview, owner})

		End Sub


		''' <summary>
		''' Takes the same steps as _RunReportAsynchronously, but its signature has no SectionReport
		''' parameter.
		''' </summary>
		Friend Sub _RunAndAppendReportsAsynchronously(Of T)(ByVal reportBuilder As IProgressable,
		                                                    ByVal criteriaForm As Form,
		                                                    ByVal owner As Form,
		                                                    ByVal getDataProgressMessage As String,
		                                                    ByVal renderReportProgressMessage As String,
		                                                    ByVal previewFormTabText As String)

			Dim vProcessIndicator As New ProcessIndicatorControl(reportBuilder)
			Dim tReturnType As Type = GetType(T)
			Dim formPreview As New Form()

			formPreview = _InitializePreviewForm(tReturnType,
			                                     vProcessIndicator,
			                                     criteriaForm,
			                                     getDataProgressMessage,
			                                     renderReportProgressMessage,
			                                     formPreview)
			formPreview.Text = If(String.IsNullOrWhiteSpace(previewFormTabText),
			                      "Preview",
			                      previewFormTabText)

			' Blocks the caller until the form has been parented and shown on the UI thread.
			Invoke(New SetMDIParent(AddressOf _SetParentInThread), New Object() {formPreview, owner})

		End Sub

		''' <summary>
		''' Matches T by exact type identity with Is, so a subclass of either preview type gets no
		''' match and the passed-in formPreview comes back.
		''' </summary>
		Private Function _InitializePreviewForm(ByVal tReturnType As Type,
		                                        ByVal processIndicator As ProcessIndicatorControl,
		                                        ByVal criteriaForm As Form,
		                                        ByVal getDataProgressMessage As String,
		                                        ByVal renderReportProgressMessage As String,
		                                        ByVal formPreview As Form) As Form

			If tReturnType Is GetType(CPLRenewalNoticesPreview) Then

				formPreview = New CPLRenewalNoticesPreview(processIndicator,
				                                           criteriaForm,
				                                           getDataProgressMessage,
				                                           renderReportProgressMessage)

			ElseIf tReturnType Is GetType(BusinessRegistrationRenewalNoticesPreview) Then

				formPreview = New BusinessRegistrationRenewalNoticesPreview(processIndicator,
				                                                            criteriaForm,
				                                                            getDataProgressMessage,
				                                                            renderReportProgressMessage)
			End If

			' Either the newly constructed preview or, with no match, the caller's original form.
			Return formPreview

		End Function

		''' <summary>
		''' Runs on the UI thread through Invoke. MdiParent is set before Show so the form opens
		''' inside the owner's MDI area, and WinForms throws if owner is not an MDI container.
		''' </summary>
		Private Sub _SetParentInThread(ByVal form As Form,
		                               ByVal owner As Form)

			form.MdiParent = owner
			form.Show()

		End Sub

	End Class
End Namespace
